' Seed data in place of the company's central server, which sends the handheld its users, store
' locations, pipe conditions and the pipes made at a manufactory. Run it in the program's folder:
' the program's own CreateDatabase makes the database and its tables, then each row goes in once,
' so running it again adds nothing twice.
Imports System.Data.SqlServerCe
Imports SteelTrackingSystem

Module Seed

    Sub Main()
        CreateDatabase()
        AddUser("admin", "admin123", "Site", "Manager")
        AddUser("operator", "pipe123", "Yard", "Operator")
        AddLocation("Steel Manufactory", "MF01", True)
        AddLocation("North Yard", "NY01", False)
        AddLocation("South Depot", "SD01", False)
        AddCondition(gGoodCondition, 1)
        AddCondition(gDamagedCondition, 2)
        For Each daysAgo As Integer In New Integer() {2, 9, 30, 90}
            AddPipe("P" & (1000 + daysAgo), "MF01", Today.AddDays(-daysAgo))
        Next
        Console.WriteLine("Seed data is in " & IO.Path.GetFullPath(gDatabaseFile))
    End Sub

    Private Sub AddUser(ByVal userName As String, ByVal password As String, ByVal firstName As String, ByVal lastName As String)
        Execute("INSERT INTO [Users] ([UserName], [Password], [FirstName], [LastName]) " &
                "SELECT @UserName, @Password, @FirstName, @LastName WHERE NOT EXISTS (SELECT 1 FROM [Users] WHERE [UserName] = @UserName)",
                New SqlCeParameter("@UserName", userName), New SqlCeParameter("@Password", password),
                New SqlCeParameter("@FirstName", firstName), New SqlCeParameter("@LastName", lastName))
    End Sub

    Private Sub AddLocation(ByVal storeName As String, ByVal storeCode As String, ByVal isManufactory As Boolean)
        Execute("INSERT INTO [StoreLocation] ([StoreName], [StoreCode], [IsManufactory]) " &
                "SELECT @StoreName, @StoreCode, @IsManufactory WHERE NOT EXISTS (SELECT 1 FROM [StoreLocation] WHERE [StoreCode] = @StoreCode)",
                New SqlCeParameter("@StoreName", storeName), New SqlCeParameter("@StoreCode", storeCode),
                New SqlCeParameter("@IsManufactory", isManufactory))
    End Sub

    Private Sub AddCondition(ByVal conditionName As String, ByVal conditionOrder As Integer)
        Execute("INSERT INTO [PipeCondition] ([ConditionName], [ConditionOrder]) " &
                "SELECT @ConditionName, @ConditionOrder WHERE NOT EXISTS (SELECT 1 FROM [PipeCondition] WHERE [ConditionName] = @ConditionName)",
                New SqlCeParameter("@ConditionName", conditionName), New SqlCeParameter("@ConditionOrder", conditionOrder))
    End Sub

    Private Sub AddPipe(ByVal pipeNumber As String, ByVal storeCode As String, ByVal made As DateTime)
        Execute("INSERT INTO [Pipe] ([PipeNumber], [ManufactoryID], [ManufactoryDate], [Grade], [CreatedDate]) " &
                "SELECT @PipeNumber, [LocationID], @Made, @Grade, @Made FROM [StoreLocation] " &
                "WHERE [StoreCode] = @StoreCode AND NOT EXISTS (SELECT 1 FROM [Pipe] WHERE [PipeNumber] = @PipeNumber)",
                New SqlCeParameter("@PipeNumber", pipeNumber), New SqlCeParameter("@Made", made),
                New SqlCeParameter("@Grade", "X52"), New SqlCeParameter("@StoreCode", storeCode))
    End Sub

    Private Sub Execute(ByVal strSQL As String, ByVal ParamArray parameters() As SqlCeParameter)
        Using cn As New SqlCeConnection(gConnectionString)
            cn.Open()
            Using cmd As New SqlCeCommand(strSQL, cn)
                For Each parameter As SqlCeParameter In parameters
                    cmd.Parameters.Add(parameter)
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module
