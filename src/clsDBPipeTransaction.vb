Imports System.Data.SqlServerCe

''' <summary>
''' Each method opens its own connection, runs one statement on PipeTransaction and closes it.
''' Transfers out and in share this table and differ in TransactionType and in which location
''' columns are set.
''' </summary>
Public Class clsDBPipeTransaction

    ''' <summary>
    ''' Returns the IDs of transactions for this pipe number whose destination is the current
    ''' location and whose TransactionType equals the fixed literal '300'. The type is written into
    ''' the SQL as a quoted literal, not passed as a parameter, so changing it means editing this
    ''' string.
    ''' </summary>
    Friend Shared Function GetPipeTransferIn(ByVal guidCurrentLocation As Guid, ByVal strPipeNumber As String) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String
            strSQL = "SELECT [PipeTransactionID] FROM [PipeTransaction] WHERE PipeNumber=@PipeNumber AND DestinationLocationID = @DestinationLocationID AND TransactionType='300'"

            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    cmd.Parameters.Add(New SqlCeParameter("@PipeNumber", strPipeNumber))
                    cmd.Parameters.Add(New SqlCeParameter("@DestinationLocationID", guidCurrentLocation))
                    Using da As New SqlCeDataAdapter(cmd)
                        dt = New DataTable("PipeTransaction")
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetPipeTransferIn: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the IDs of transactions for this pipe number between one source and one destination
    ''' location. Unlike GetPipeTransferIn it does not filter on TransactionType, so any row with
    ''' that pipe and those two locations is returned.
    ''' </summary>
    Friend Shared Function GetPipeTransferOut(ByVal guidSrcLocation As Guid, ByVal guidDestLocation As Guid, ByVal strPipeNumber As String) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String
            strSQL = "SELECT [PipeTransactionID] FROM [PipeTransaction] WHERE PipeNumber=@PipeNumber AND SourceLocationID=@SourceLocationID AND DestinationLocationID = @DestinationLocationID"

            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    cmd.Parameters.Add(New SqlCeParameter("@PipeNumber", strPipeNumber))
                    cmd.Parameters.Add(New SqlCeParameter("@SourceLocationID", guidSrcLocation))
                    cmd.Parameters.Add(New SqlCeParameter("@DestinationLocationID", guidDestLocation))
                    Using da As New SqlCeDataAdapter(cmd)
                        dt = New DataTable("PipeTransaction")
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetPipeTransferOut: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the transactions of one type at the current location, newest TransactionDate first.
    ''' The same test on gTransferOut picks both the SQL and the location parameter, so the two If
    ''' blocks must stay in step; a mismatch would leave a placeholder without a value.
    ''' </summary>
    Friend Shared Function GetPipeTransaction(ByVal guidCurrentLocation As Guid, ByVal transType As Integer) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String
            If transType = gTransferOut Then 'transfer out
                ' For transfers out the location is matched as source, and OUTER APPLY looks up
                ' the destination store name. A transaction whose destination has no StoreLocation
                ' row still appears, with a null To Location; a LocationID with several
                ' StoreLocation rows makes the transaction appear once per row.
                strSQL = "SELECT pt.PipeTransactionID, pt.PipeNumber, pt.PipeCondition, pt.ModeOfFailure, DestLocation.StoreName as [To Location], pt.TransactionDate as [Trans Date] " & _
                        "FROM [PipeTransaction] as pt " & _
                        " OUTER APPLY (select StoreName from StoreLocation where LocationID =pt.DestinationLocationID) as DestLocation " & _
                        "WHERE pt.SourceLocationID = @SourceLocationID AND pt.[TransactionType]=@TransactionType ORDER BY pt.TransactionDate DESC"
            Else
                ' For any other type the location is matched as destination and no location name
                ' column is returned, so the two result shapes differ and callers must not assume
                ' a To Location column.
                strSQL = "SELECT pt.PipeTransactionID, pt.PipeNumber, pt.PipeCondition, pt.ModeOfFailure, pt.TransactionDate as [Trans Date] " & _
                        "FROM [PipeTransaction] as pt  " & _
                        "WHERE pt.DestinationLocationID = @DestinationLocationID AND pt.[TransactionType]=@TransactionType ORDER BY pt.TransactionDate DESC"
            End If


            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    If transType = gTransferOut Then
                        cmd.Parameters.Add(New SqlCeParameter("@SourceLocationID", guidCurrentLocation))
                    Else
                        cmd.Parameters.Add(New SqlCeParameter("@DestinationLocationID", guidCurrentLocation))
                    End If
                    ' transType goes to the query unchanged, so it must equal the value stored in
                    ' TransactionType for the rows wanted.
                    cmd.Parameters.Add(New SqlCeParameter("@TransactionType", transType))
                    Using da As New SqlCeDataAdapter(cmd)
                        dt = New DataTable("PipeTransaction")
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.GetPipeTrackingDataTable: Error retrieving data from table ""PipeTransaction"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Records a transfer out with both source and destination locations; the caller supplies the
    ''' new PipeTransactionID and the UTC timestamp. TransactionDate is not written here, though
    ''' GetPipeTransaction sorts by it.
    ''' </summary>
    Public Shared Sub InsertRecordTransferOut(ByVal guidPipeTransaction As Guid, ByVal strConnoteNo As String, ByVal strPipeNo As String, ByVal transactionType As Integer, ByVal guidSrcLocation As Guid, ByVal guidDestLocation As Guid, ByVal PipeCondition As String, ByVal strDescription As String, ByVal strModeOfFailure As String, ByVal guidUserID As Guid, ByVal transUTCDate As DateTime)
        Try
            Dim strSQL As String
            strSQL = "INSERT INTO [PipeTransaction] " & _
                     "([PipeTransactionID] ,[ConnoteNo] ,[PipeNumber] ,[TransactionType] ,[SourceLocationID] ,[DestinationLocationID] ,[PipeCondition] ,[TransactionDescription] ,[ModeOfFailure] ,[UserID] ,[TransactionUTCDate]) " & _
                     "VALUES " & _
                     "( " & _
                     " @PipeTransactionID ,@ConnoteNo ,@PipeNumber ,@TransactionType ,@SourceLocationID ,@DestinationLocationID ,@PipeCondition ,@TransactionDescription ,@ModeOfFailure ,@UserID ,@TransactionUTCDate" & _
                     "); "


            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    With cmd
                        .Parameters.Add(New SqlCeParameter("@PipeTransactionID", guidPipeTransaction))
                        .Parameters.Add(New SqlCeParameter("@ConnoteNo", strConnoteNo))
                        .Parameters.Add(New SqlCeParameter("@PipeNumber", strPipeNo))
                        .Parameters.Add(New SqlCeParameter("@TransactionType", transactionType))
                        .Parameters.Add(New SqlCeParameter("@SourceLocationID", guidSrcLocation))
                        .Parameters.Add(New SqlCeParameter("@DestinationLocationID", guidDestLocation))
                        .Parameters.Add(New SqlCeParameter("@PipeCondition", PipeCondition))
                        .Parameters.Add(New SqlCeParameter("@TransactionDescription", strDescription))
                        .Parameters.Add(New SqlCeParameter("@ModeOfFailure", strModeOfFailure))
                        .Parameters.Add(New SqlCeParameter("@UserID", guidUserID))
                        .Parameters.Add(New SqlCeParameter("@TransactionUTCDate", transUTCDate))
                    End With
                    cmd.ExecuteNonQuery()
                End Using

                cn.Close()
            End Using
        Catch ex As Exception
            ' Only the message text is carried on; the original exception type and stack trace are
            ' not kept.
            Throw New Exception("clsDBPipeTransaction - InsertRecordTransferOut: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records a transfer in the same way as InsertRecordTransferOut, except that the current
    ''' location is stored as the destination and no SourceLocationID is written.
    ''' </summary>
    Public Shared Sub InsertRecordTransferIn(ByVal guidPipeTransaction As Guid, ByVal strConnoteNo As String, ByVal strPipeNo As String, ByVal transactionType As Integer, ByVal guidCurrentLocation As Guid, ByVal PipeCondition As String, ByVal strDescription As String, ByVal strModeOfFailure As String, ByVal guidUserID As Guid, ByVal transUTCDate As DateTime)
        Try
            Dim strSQL As String
            strSQL = "INSERT INTO [PipeTransaction] " & _
                     "([PipeTransactionID] ,[ConnoteNo] ,[PipeNumber] ,[TransactionType] ,[DestinationLocationID] ,[PipeCondition] ,[TransactionDescription] ,[ModeOfFailure] ,[UserID] ,[TransactionUTCDate]) " & _
                     "VALUES " & _
                     "( " & _
                     " @PipeTransactionID ,@ConnoteNo ,@PipeNumber ,@TransactionType ,@DestinationLocationID ,@PipeCondition ,@TransactionDescription ,@ModeOfFailure ,@UserID ,@TransactionUTCDate" & _
                     "); "

            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    With cmd
                        .Parameters.Add(New SqlCeParameter("@PipeTransactionID", guidPipeTransaction))
                        .Parameters.Add(New SqlCeParameter("@ConnoteNo", strConnoteNo))
                        .Parameters.Add(New SqlCeParameter("@PipeNumber", strPipeNo))
                        .Parameters.Add(New SqlCeParameter("@TransactionType", transactionType))
                        ' DestinationLocationID is the column that GetPipeTransferIn and the
                        ' non-out branch of GetPipeTransaction match on.
                        .Parameters.Add(New SqlCeParameter("@DestinationLocationID", guidCurrentLocation))
                        .Parameters.Add(New SqlCeParameter("@PipeCondition", PipeCondition))
                        .Parameters.Add(New SqlCeParameter("@TransactionDescription", strDescription))
                        .Parameters.Add(New SqlCeParameter("@ModeOfFailure", strModeOfFailure))
                        .Parameters.Add(New SqlCeParameter("@UserID", guidUserID))
                        .Parameters.Add(New SqlCeParameter("@TransactionUTCDate", transUTCDate))
                    End With
                    cmd.ExecuteNonQuery()
                End Using

                cn.Close()
            End Using
        Catch ex As Exception
            Throw New Exception("clsDBPipeTransaction - InsertRecordTransferIn: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one transaction by ID; an unknown ID removes nothing and raises no error, since the
    ''' affected row count is not checked.
    ''' </summary>
    Public Shared Sub DeleteRecord(ByVal guidPipeTransaction As Guid)
        Try
            Dim strSQL As String
            strSQL = "Delete FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            Using cn As New SqlCeConnection(gConnectionString)
                Dim cmd As New SqlCeCommand(strSQL, cn)
                cn.Open()
                With cmd
                    .Parameters.Add(New SqlCeParameter("@PipeTransactionID", guidPipeTransaction))
                End With
                cmd.ExecuteNonQuery()
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New Exception("clsDBPipeTransaction - DeleteRecord: " & ex.Message)
        End Try
    End Sub

    Public Shared Sub Update(ByVal guidPipeTransactionID As Guid, ByVal ParamArray aspParams() As SqlCeParameter)
        Try
            Dim param As SqlCeParameter
            Dim strSQL As String
            ' Every column a caller may change must be listed here, and PipeTransactionID must
            ' remain so the command builder can generate an UPDATE that targets this row.
            strSQL = "SELECT [PipeTransactionID], [ConnoteNo], [PipeNumber], [TransactionType], [SourceLocationID], [DestinationLocationID], [PipeCondition], [TransactionDescription], [ModeOfFailure], [UserID], [TransactionDate], [TransactionUTCDate], [SyncedUTCDate] FROM [PipeTransaction] WHERE [PipeTransactionID] = @PipeTransactionID"

            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    cmd.Parameters.AddWithValue("@PipeTransactionID", guidPipeTransactionID)
                    Using da As New SqlCeDataAdapter(cmd)
                        ' Creating cb binds it to da; without it da.Update would have no UPDATE
                        ' command to run.
                        Using cb As New SqlCeCommandBuilder(da)
                            Dim dt As DataTable = New DataTable("PipeTransaction")
                            da.Fill(dt)
                            ' A missing ID raises the not-found error, which the outer Catch wraps
                            ' a second time, so the final message starts with the Update prefix.
                            If dt.Rows.Count > 0 Then
                                For Each param In aspParams
                                    If param.Value Is Nothing Then
                                        dt.Rows(0)(param.ParameterName.Trim("@"c)) = DBNull.Value
                                    Else
                                        dt.Rows(0)(param.ParameterName.Trim("@"c)) = param.Value
                                    End If
                                Next
                                ' Update writes back the single modified row; with no parameters
                                ' the row stays unchanged and nothing is written.
                                da.Update(dt)
                            Else
                                Throw New ApplicationException("Record not found in table ""PipeTransaction"".")
                            End If
                        End Using
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeTransaction.Update: Error updating record in table ""PipeTransaction"": " & ex.Message, ex)
        End Try
    End Sub

End Class
