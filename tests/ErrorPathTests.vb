Imports System.Data.SqlServerCe

''' <summary>The error paths that the jobs rest on.</summary>
Public Class ErrorPathTests

    ''' <summary>
    ''' A fresh Guid matches no row in the new, empty tables, so each Update must take its not-found
    ''' path. Only the message text is checked, and the doubled quotes stand for one double quote
    ''' around the table name.
    ''' </summary>
    <Fact>
    Public Sub UpdateOfAMissingRecordSaysItIsNotFound()
        NewDatabase()

        Dim pipe As Exception = Assert.Throws(Of ApplicationException)(Sub() clsDBPipe.Update(Guid.NewGuid(), New SqlCeParameter("@Grade", "X70")))
        Dim transaction As Exception = Assert.Throws(Of ApplicationException)(Sub() clsDBPipeTransaction.Update(Guid.NewGuid(), New SqlCeParameter("@PipeCondition", "Good")))

        Assert.Contains("Record not found in table ""Pipe""", pipe.Message)
        Assert.Contains("Record not found in table ""PipeTransaction""", transaction.Message)
    End Sub

    <Fact>
    Public Sub DataCallsOnADatabaseWithoutTheirTableThrowTheirOwnMessage()
        ' withTables:=False makes only the file, so every call below fails in the engine on a
        ' missing table. Each assertion checks that the method rethrows with its own prefix, and
        ' ThrowsAny accepts any exception type.
        NewDatabase(withTables:=False)
        ' The file must exist, so the failures come from the missing tables and not from a missing
        ' file.
        Assert.True(File.Exists(gDatabaseFile))

        Assert.StartsWith("clsDBUsers - UserCheck: ", Assert.ThrowsAny(Of Exception)(Function() clsDBUsers.UserCheck("ann", "secret")).Message)
        Assert.StartsWith("clsDBStoreLocation.GetLocationList: ", Assert.ThrowsAny(Of Exception)(Function() clsDBStoreLocation.GetLocationList()).Message)
        Assert.StartsWith("clsDBPipeCondition.GetPipeConditionList: ", Assert.ThrowsAny(Of Exception)(Function() clsDBPipeCondition.GetPipeConditionList()).Message)
        Assert.StartsWith("clsDBPipe.GetPipes: ", Assert.ThrowsAny(Of Exception)(Function() clsDBPipe.GetPipes(Guid.NewGuid(), Today)).Message)
        Assert.StartsWith("clsDBPipe - InsertRecord: ", Assert.ThrowsAny(Of Exception)(Sub() clsDBPipe.InsertRecord(Guid.NewGuid(), "P-1", "", Guid.NewGuid(), Today, "", Today, "", Today)).Message)
        Assert.StartsWith("clsDBPipeTransaction.GetPipeTrackingDataTable: ", Assert.ThrowsAny(Of Exception)(Function() clsDBPipeTransaction.GetPipeTransaction(Guid.NewGuid(), gTransferOut)).Message)
        Assert.StartsWith("clsDBPipeTransaction - InsertRecordTransferIn: ", Assert.ThrowsAny(Of Exception)(Sub() clsDBPipeTransaction.InsertRecordTransferIn(Guid.NewGuid(), "", "P-1", gTransferIn, Guid.NewGuid(), "Good", "", "", Guid.NewGuid(), Today)).Message)
    End Sub

End Class
