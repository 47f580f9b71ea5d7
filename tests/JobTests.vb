Imports System.Data.SqlServerCe

''' <summary>One test a job, through the program's own classes and forms.</summary>
Public Class JobTests

    <Fact>
    Public Sub StartCreatesAllTablesAndKeepsRowsOnTheNextStart()
        ' NewDatabase has already run CreateDatabase once, so the loop checks that the first run
        ' made all five tables.
        NewDatabase()
        For Each table As String In New String() {"Users", "PipeTransaction", "StoreLocation", "Pipe", "PipeCondition"}
            Assert.True(SQLCECheckTableExists(table), table)
        Next
        AddLocation("Yard", "Y1", False)

        ' The second run must find the tables and leave them as they are. One row afterwards means
        ' the Yard row survived and nothing was added.
        CreateDatabase()

        Assert.Equal(1, clsDBStoreLocation.GetLocationList().Rows.Count)
    End Sub

    <Fact>
    Public Sub LogonChecksNameAndPassword()
        NewDatabase()
        Dim userID As Guid = Guid.NewGuid()
        ' The UserID is set here so that the Guid UserCheck returns can be compared. A wrong
        ' password and an unknown name both give Guid.Empty.
        Execute("INSERT INTO [Users] ([UserID], [UserName], [Password]) VALUES (@UserID, @UserName, @Password)",
                New SqlCeParameter("@UserID", userID), New SqlCeParameter("@UserName", "ann"), New SqlCeParameter("@Password", "secret"))

        Assert.Equal(userID, clsDBUsers.UserCheck("ann", "secret"))
        Assert.Equal(Guid.Empty, clsDBUsers.UserCheck("ann", "wrong"))
        Assert.Equal(Guid.Empty, clsDBUsers.UserCheck("bob", "secret"))
    End Sub

    <Fact>
    Public Sub LocationIsListedPickedAndSaved()
        NewDatabase()
        AddLocation("Yard", "Y1", False)
        Dim mill As Guid = AddLocation("Mill", "M1", True)

        Dim list As DataTable = clsDBStoreLocation.GetLocationList()
        Dim row As DataRow = list.Select("[Location Code] = 'M1'")(0)
        Assert.Equal("Mill", row("Location Name"))
        Assert.Equal(mill, row("Location ID"))
        Assert.Equal(True, row("IsManufactory"))

        Using picker As New frmLocation
            ' Show raises Load, which fills the grid from a second GetLocationList call.
            picker.Show()
            ' The index comes from this test's own list, while btnSelect reads the grid table's
            ' DefaultView at that index. The two match only while both GetLocationList calls
            ' return rows in the same order and nothing has sorted the view.
            picker.gridLocation.CurrentRowIndex = list.Rows.IndexOf(row)
            picker.btnSelect.PerformClick()
        End Using
        Assert.Equal(mill, gPickedLocationGUID)
        Assert.Equal("Mill", gPickedLocationName)
        Assert.Equal("M1", gPickedLocationCode)
        Assert.True(gPickedIsManufactory)

        Try
            Using setting As New frmLocationSetting
                setting.Show()
                setting.txtLocation.Text = gPickedLocationName
                setting.txtLocationCode.Text = gPickedLocationCode
                setting.txtLocationGUID.Text = gPickedLocationGUID.ToString
                setting.chkIsManufactory.Checked = gPickedIsManufactory
                ' The asserts below expect the save to set the gCurrent globals and to write the
                ' settings file.
                setting.btnSave.PerformClick()
            End Using
            Assert.Equal(mill, gCurrentLocationGUID)
            Assert.Equal("Mill", gCurrentLocationName)
            Assert.True(gCurrentLocationIsManufactory)
            ' Loading from disk shows the values reached the file, not only the globals.
            Dim saved As clsSettings = clsSettings.LoadSettings()
            Assert.Equal(mill, saved.LocationGUID)
            Assert.Equal("Mill", saved.LocationName)
            Assert.Equal("M1", saved.LocationCode)
            Assert.True(saved.IsManufactory)
        Finally
            ' The file is deleted even when an assert fails, so later tests start without this
            ' test's settings.
            File.Delete(clsSettings.SettingsFile)
        End Try
    End Sub

    <Fact>
    Public Sub TransferInIsRecordedUpdatedListedAndRemoved()
        NewDatabase()
        Dim here As Guid = AddLocation("Yard", "Y1", False)
        Dim transactionID As Guid = Guid.NewGuid()
        clsDBPipeTransaction.InsertRecordTransferIn(transactionID, "", "P-1", gTransferIn, here, gGoodCondition, "", "", Guid.NewGuid(), Date.UtcNow)

        ' The lookup is by location as well as pipe number, so the same pipe asked for at a new
        ' location finds nothing.
        Assert.Equal(1, clsDBPipeTransaction.GetPipeTransferIn(here, "P-1").Rows.Count)
        Assert.Equal(0, clsDBPipeTransaction.GetPipeTransferIn(Guid.NewGuid(), "P-1").Rows.Count)

        ' The parameter list that frmTransferIn.btnSave_Click builds for a pipe already here.
        Dim List(5) As SqlCeParameter
        List(0) = New SqlCeParameter("@ConnoteNo", "")
        List(1) = New SqlCeParameter("@PipeCondition", gDamagedCondition)
        List(2) = New SqlCeParameter("@TransactionDescription", "dented")
        List(3) = New SqlCeParameter("@ModeOfFailure", "Coating Damage")
        List(4) = New SqlCeParameter("@TransactionDate", Now)
        ' Nothing is sent as NULL, so the update clears the synced date.
        List(5) = New SqlCeParameter("@SyncedUTCDate", Nothing)
        ' Setting a synced date first makes the DBNull check below show that Update wrote NULL
        ' over a value, not that the column was never filled.
        Execute("UPDATE [PipeTransaction] SET [SyncedUTCDate] = @Synced", New SqlCeParameter("@Synced", Date.UtcNow))
        clsDBPipeTransaction.Update(transactionID, List)

        Dim history As DataTable = clsDBPipeTransaction.GetPipeTransaction(here, gTransferIn)
        Assert.Equal(1, history.Rows.Count)
        Assert.Equal(transactionID, history.Rows(0)("PipeTransactionID"))
        Assert.Equal(gDamagedCondition, history.Rows(0)("PipeCondition"))
        Assert.Equal("Coating Damage", history.Rows(0)("ModeOfFailure"))
        Using cn As New SqlCeConnection(gConnectionString)
            cn.Open()
            Assert.Equal(DBNull.Value, New SqlCeCommand("SELECT [SyncedUTCDate] FROM [PipeTransaction]", cn).ExecuteScalar())
        End Using

        clsDBPipeTransaction.DeleteRecord(transactionID)
        Assert.Equal(0, clsDBPipeTransaction.GetPipeTransaction(here, gTransferIn).Rows.Count)
    End Sub

    <Fact>
    Public Sub TransferOutIsFoundAndListedWithItsDestinationNewestFirst()
        NewDatabase()
        Dim here As Guid = AddLocation("Yard", "Y1", False)
        Dim depot As Guid = AddLocation("Depot", "D1", False)
        Dim mill As Guid = AddLocation("Mill", "M1", True)
        clsDBPipeTransaction.InsertRecordTransferOut(Guid.NewGuid(), "TransferOut", "P-1", gTransferOut, here, depot, gGoodCondition, "", "", Guid.NewGuid(), Date.UtcNow)
        ' The pause keeps the two inserts from landing at the same instant, so the newest-first
        ' order checked below is not a tie.
        Threading.Thread.Sleep(20)
        clsDBPipeTransaction.InsertRecordTransferOut(Guid.NewGuid(), "TransferOut", "P-2", gTransferOut, here, mill, gGoodCondition, "", "", Guid.NewGuid(), Date.UtcNow)

        Assert.Equal(1, clsDBPipeTransaction.GetPipeTransferOut(here, depot, "P-1").Rows.Count)
        ' The lookup matches both the from and the to location. P-1 went to Depot, so asking for
        ' it bound for Mill finds nothing.
        Assert.Equal(0, clsDBPipeTransaction.GetPipeTransferOut(here, mill, "P-1").Rows.Count)

        Dim history As DataTable = clsDBPipeTransaction.GetPipeTransaction(here, gTransferOut)
        Assert.Equal(2, history.Rows.Count)
        ' P-2 was inserted last and comes first. To Location carries the destination's store name:
        ' Mill for P-2 and Depot for P-1.
        Assert.Equal("P-2", history.Rows(0)("PipeNumber"))
        Assert.Equal("Mill", history.Rows(0)("To Location"))
        Assert.Equal("Depot", history.Rows(1)("To Location"))
    End Sub

    <Fact>
    Public Sub ManufacturedPipesAreListedFromADateUpdatedAndRemoved()
        NewDatabase()
        Dim mill As Guid = AddLocation("Mill", "M1", True)
        Dim oldPipe As Guid = Guid.NewGuid()
        Dim newPipe As Guid = Guid.NewGuid()
        clsDBPipe.InsertRecord(oldPipe, "P-OLD", "", mill, Today, "X52", Today, "ann", Date.UtcNow)
        clsDBPipe.InsertRecord(newPipe, "P-NEW", "", mill, Today, "X52", Today, "ann", Date.UtcNow)
        ' Backdating P-OLD by ten days splits the pipes by date. A cutoff of yesterday keeps only
        ' P-NEW, made today, while twenty days back takes both, and a location with no pipes gives
        ' none.
        clsDBPipe.Update(oldPipe, New SqlCeParameter("@CreatedDate", Today.AddDays(-10)))

        Dim pipes As DataTable = clsDBPipe.GetPipes(mill, Today.AddDays(-1))
        Assert.Equal(1, pipes.Rows.Count)
        Assert.Equal("P-NEW", pipes.Rows(0)("PipeNumber"))
        Assert.Equal(2, clsDBPipe.GetPipes(mill, Today.AddDays(-20)).Rows.Count)
        Assert.Equal(0, clsDBPipe.GetPipes(Guid.NewGuid(), Today.AddDays(-20)).Rows.Count)

        Assert.Equal(newPipe, clsDBPipe.GetPipeID("P-NEW"))
        clsDBPipe.Update(newPipe, New SqlCeParameter("@Grade", "X70"))
        Assert.Equal("X70", clsDBPipe.GetPipes(mill, Today.AddDays(-1)).Rows(0)("Grade"))

        clsDBPipe.DeleteRecord(newPipe)
        ' Once deleted, the pipe number no longer resolves and GetPipeID returns Guid.Empty,
        ' leaving P-OLD as the one pipe in range.
        Assert.Equal(Guid.Empty, clsDBPipe.GetPipeID("P-NEW"))
        Assert.Equal(1, clsDBPipe.GetPipes(mill, Today.AddDays(-20)).Rows.Count)
    End Sub

    <Fact>
    Public Sub PipeConditionsComeInTheirOrder()
        NewDatabase()
        ' Damaged (order 2) goes in before Good (order 1), so a list that comes back Good first is
        ' sorted by ConditionOrder and not by insertion.
        For Each condition As Object() In New Object()() {New Object() {"Damaged", 2}, New Object() {"Good", 1}}
            Execute("INSERT INTO [PipeCondition] ([ConditionName], [ConditionOrder]) VALUES (@Name, @Order)",
                    New SqlCeParameter("@Name", condition(0)), New SqlCeParameter("@Order", condition(1)))
        Next

        Dim conditions As DataTable = clsDBPipeCondition.GetPipeConditionList()

        Assert.Equal("Good", conditions.Rows(0)("ConditionName"))
        Assert.Equal("Damaged", conditions.Rows(1)("ConditionName"))
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndLoadedAndDefaultWhenMissingOrBroken()
        ' A unique temp file keeps this test off the program's own settings file.
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "stst-" & Guid.NewGuid().ToString("N") & ".xml")
        Dim settings As New clsSettings
        settings.ConnectionString = "Data Source = here.sdf"
        settings.LocationGUID = Guid.NewGuid()
        settings.IsManufactory = True
        settings.SaveSettings(strPath)

        Dim loaded As clsSettings = clsSettings.LoadSettings(strPath)
        Assert.Equal("Data Source = here.sdf", loaded.ConnectionString)
        Assert.Equal(settings.LocationGUID, loaded.LocationGUID)
        Assert.True(loaded.IsManufactory)

        ' Cut-off XML cannot be read, so LoadSettings falls back to defaults and LocationGUID is
        ' Guid.Empty.
        File.WriteAllText(strPath, "<clsSettings><LocationGUID>broken")
        Assert.Equal(Guid.Empty, clsSettings.LoadSettings(strPath).LocationGUID)
        File.Delete(strPath)
        ' With the file gone, loading gives the same connection string as a new clsSettings.
        Assert.Equal(New clsSettings().ConnectionString, clsSettings.LoadSettings(strPath).ConnectionString)
    End Sub

    <Fact>
    Public Sub LogEntryIsAppendedToTheDaysFile()
        ' The test builds the day's file name itself, Log_ followed by the date as dd-MM-yy, in
        ' the start-up folder, so it can read what WriteToLogFile appended.
        Dim logFile As String = Path.Combine(clsUtility.GetStartUpPath(), "Log_" & Today.ToString("dd-MM-yy") & ".txt")
        Dim before As String = If(File.Exists(logFile), File.ReadAllText(logFile), "")

        clsUtility.WriteToLogFile("JobTests", "entry " & Guid.NewGuid().ToString())

        Dim after As String = File.ReadAllText(logFile)
        ' The old contents still stand as the prefix, so the entry was appended and nothing was
        ' written over. The new part holds the source and the message joined by a comma and a
        ' space.
        Assert.StartsWith(before, after)
        Assert.Contains("JobTests, entry ", after.Substring(before.Length))
    End Sub

End Class
