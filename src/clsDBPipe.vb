Imports System.Data.SqlServerCe

''' <summary>
''' Every member is a Shared method that opens its own connection from gConnectionString, runs one
''' statement against the Pipe table and closes the connection again, so no connection or
''' transaction is held between calls.
''' </summary>
Public Class clsDBPipe

    ''' <summary>
    ''' Looks up a pipe by its number and returns its PipeID, or Guid.Empty when no row matches,
    ''' because ExecuteScalar yields Nothing for an empty result. If several pipes share a number,
    ''' ExecuteScalar reads only the first column of the first row returned.
    ''' </summary>
    Public Shared Function GetPipeID(ByVal strPipeNumber As String) As Guid
        Dim GuidResult As Guid
        ' Assigning Nothing to a Guid gives Guid.Empty, which is the value callers get for "not
        ' found".
        GuidResult = Nothing

        Try

            Dim strSQL As String
            strSQL = "SELECT [PipeID] FROM [Pipe] WHERE [PipeNumber] = @PipeNumber"
         
            Using cn As New SqlCeConnection(gConnectionString)
                Dim cmd As New SqlCeCommand(strSQL, cn)
                cn.Open()
                With cmd
                    .Parameters.Add(New SqlCeParameter("@PipeNumber", strPipeNumber))
                End With
                Dim oGuid As Object = cmd.ExecuteScalar
                GuidResult = If(oGuid Is Nothing, Nothing, CType(oGuid, Guid))
                cn.Close()
            End Using
        Catch ex As Exception
            GuidResult = Nothing
            ' The rethrown exception carries only the message text, so the original exception type
            ' and stack trace are not passed on.
            Throw New Exception("clsDBPipe - GetPipeID: " & ex.Message)
        End Try

        Return GuidResult
    End Function

    ''' <summary>
    ''' Returns every listed column of the pipes made by one manufactory whose CreatedDate is
    ''' strictly later than createdDate, so a pipe created at exactly that moment is left out. When
    ''' no row matches, the result is an empty DataTable named "Pipe", not Nothing.
    ''' </summary>
    Public Shared Function GetPipes(ByVal guidManufactory As Guid, ByVal createdDate As DateTime) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String

            ' The filter compares CreatedDate, which InsertRecord does not supply; it writes
            ' CreatedUTCDate instead.
            strSQL = "SELECT [PipeID], [PipeNumber], [PipeDescription], [ManufactoryID], [ManufactoryDate], [Grade], [InspectionDate], [InspectedBy], [CreatedDate] FROM [Pipe] WHERE [ManufactoryID] = @ManufactoryID AND CreatedDate > @CreatedDate"

            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    With cmd
                        .Parameters.Add(New SqlCeParameter("@ManufactoryID", guidManufactory))
                        .Parameters.Add(New SqlCeParameter("@CreatedDate", createdDate))
                    End With

                    Using da As New SqlCeDataAdapter(cmd)
                        dt = New DataTable("Pipe")
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            ' Unlike GetPipeID, this keeps the original exception as InnerException.
            Throw New ApplicationException("clsDBPipe.GetPipes: Error retrieving data from table ""Pipe"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Inserts one pipe row whose key PipeID is chosen by the caller rather than generated here,
    ''' together with a caller-supplied UTC creation time.
    ''' </summary>
    Public Shared Sub InsertRecord(ByVal PipeID As Guid, ByVal strPipeNumber As String, ByVal strPipeDescription As String, ByVal manufactureID As Guid, ByVal manufactureDate As DateTime, ByVal strGrade As String, ByVal inspectionDate As DateTime, ByVal inspectedBy As String, ByVal createdUTCDate As DateTime)
        Try
            Dim strSQL As String
            strSQL = "INSERT INTO [Pipe] " & _
                     "([PipeID] ,[PipeNumber] ,[PipeDescription] ,[ManufactoryID] ,[ManufactoryDate] ,[Grade] ,[InspectionDate] ,[InspectedBy] ,[CreatedUTCDate]) " & _
                     "VALUES " & _
                     "( " & _
                     " @PipeID ,@PipeNumber ,@PipeDescription ,@ManufactoryID ,@ManufactoryDate ,@Grade ,@InspectionDate ,@InspectedBy ,@CreatedUTCDate" & _
                     "); "

            Using cn As New SqlCeConnection(gConnectionString)
                Dim cmd As New SqlCeCommand(strSQL, cn)
                cn.Open()
                With cmd
                    ' Each parameter name must match its placeholder in strSQL.
                    .Parameters.Add(New SqlCeParameter("@PipeID", PipeID))
                    .Parameters.Add(New SqlCeParameter("@PipeNumber", strPipeNumber))
                    .Parameters.Add(New SqlCeParameter("@PipeDescription", strPipeDescription))
                    .Parameters.Add(New SqlCeParameter("@ManufactoryID", manufactureID))
                    .Parameters.Add(New SqlCeParameter("@ManufactoryDate", manufactureDate))
                    .Parameters.Add(New SqlCeParameter("@Grade", strGrade))
                    .Parameters.Add(New SqlCeParameter("@InspectionDate", inspectionDate))
                    .Parameters.Add(New SqlCeParameter("@InspectedBy", inspectedBy))
                    .Parameters.Add(New SqlCeParameter("@CreatedUTCDate", createdUTCDate))
                End With
                cmd.ExecuteNonQuery()
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New Exception("clsDBPipe - InsertRecord: " & ex.Message)
        End Try
    End Sub


    Friend Shared Sub Update(ByVal guidPipe As Guid, ByVal ParamArray aspParams() As SqlCeParameter)
        Try
            Dim param As SqlCeParameter
            Dim strSql As String
            ' The command builder derives the UPDATE statement from this SELECT, so any column a
            ' caller passes must appear in this list, and PipeID must stay here to identify the
            ' row.
            strSql = "SELECT [PipeID], [PipeNumber], [PipeDescription], [ManufactoryID], [ManufactoryDate], [Grade], [InspectionDate], [InspectedBy], [CreatedDate], [CreatedUTCDate], [SyncedUTCDate] FROM [Pipe] WHERE [PipeID] = @PipeID"
            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSql, cn)
                    cmd.Parameters.AddWithValue("@PipeID", guidPipe)
                    Using da As New SqlCeDataAdapter(cmd)
                        ' cb is not referenced again, but creating it binds it to da so that
                        ' da.Update can generate the UPDATE command.
                        Using cb As New SqlCeCommandBuilder(da)
                            Dim dt As DataTable = New DataTable("Pipe")
                            da.Fill(dt)
                            ' Only the first row is edited; a PipeID with no row raises the
                            ' not-found error, which the outer Catch wraps again.
                            If dt.Rows.Count > 0 Then
                                For Each param In aspParams
                                    If param.Value Is Nothing Then
                                        ' Trim("@"c) strips leading and trailing @ characters; a
                                        ' name that matches no selected column makes the row
                                        ' indexer throw.
                                        dt.Rows(0)(param.ParameterName.Trim("@"c)) = DBNull.Value
                                    Else
                                        dt.Rows(0)(param.ParameterName.Trim("@"c)) = param.Value
                                    End If
                                Next
                                ' With an empty parameter list the row stays unchanged and Update
                                ' writes nothing.
                                da.Update(dt)
                            Else
                                Throw New ApplicationException("Record not found in table ""Pipe"".")
                            End If
                        End Using
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipe.Update: Error updating record in table ""Pipe"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the pipe with this PipeID; the row count from ExecuteNonQuery is not checked, so an
    ''' unknown ID removes nothing and raises no error.
    ''' </summary>
    Public Shared Sub DeleteRecord(ByVal guidPipe As Guid)
        Try
            Dim strSQL As String
            strSQL = "Delete FROM [Pipe] WHERE [PipeID] = @PipeID"

            Using cn As New SqlCeConnection(gConnectionString)
                Dim cmd As New SqlCeCommand(strSQL, cn)
                cn.Open()
                With cmd
                    .Parameters.Add(New SqlCeParameter("@PipeID", guidPipe))
                End With
                cmd.ExecuteNonQuery()
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New Exception("clsDBPipe - DeleteRecord: " & ex.Message)
        End Try
    End Sub

End Class
