Imports System.Data.SqlServerCe

' The tests share the program's globals, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Points the program's database settings at a new file and fills it with test rows.</summary>
Friend Module TestDatabase

    ''' <summary>
    ''' A new temporary database made by the program's own CreateDatabase, or with no tables by
    ''' its SQLCECreateDatabase.
    ''' </summary>
    Sub NewDatabase(Optional ByVal withTables As Boolean = True)
        gDatabaseDirectory = Path.Combine(Path.GetTempPath(), "stst-" & Guid.NewGuid().ToString("N"))
        gDatabaseFile = Path.Combine(gDatabaseDirectory, "RSTS.sdf")
        gConnectionString = "Data Source = " & gDatabaseFile
        If withTables Then
            CreateDatabase()
        Else
            SQLCECreateDatabase(gDatabaseDirectory, gDatabaseFile, gConnectionString)
        End If
    End Sub

    Sub Execute(ByVal strSQL As String, ByVal ParamArray parameters() As SqlCeParameter)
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

    Function AddLocation(ByVal storeName As String, ByVal storeCode As String, ByVal isManufactory As Boolean) As Guid
        Dim locationID As Guid = Guid.NewGuid()
        Execute("INSERT INTO [StoreLocation] ([LocationID], [StoreName], [StoreCode], [IsManufactory]) VALUES (@LocationID, @StoreName, @StoreCode, @IsManufactory)",
                New SqlCeParameter("@LocationID", locationID), New SqlCeParameter("@StoreName", storeName),
                New SqlCeParameter("@StoreCode", storeCode), New SqlCeParameter("@IsManufactory", isManufactory))
        Return locationID
    End Function

End Module
