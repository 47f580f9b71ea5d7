Imports System.Data.SqlServerCe


Public Class clsDBUsers

    ''' <summary>
    ''' Returns the UserID of the user whose UserName and Password both equal the given strings, or
    ''' Guid.Empty when none match, so callers can treat Guid.Empty as a failed check. The
    ''' comparison is done in SQL by plain equality on the stored Password column.
    ''' </summary>
    Public Shared Function UserCheck(ByVal strUserName As String, ByVal strPassword As String) As Guid
        Dim GuidResult As Guid
        GuidResult = Nothing
        Try
            Dim strSQL As String
            strSQL = "SELECT UserID FROM Users WHERE (UserName = @Name) AND (Password = @Password)"

            Using cn As New SqlCeConnection(gConnectionString)
                Dim cmd As New SqlCeCommand(strSQL, cn)
                cn.Open()
                With cmd
                    .Parameters.AddWithValue("@Name", strUserName)
                    .Parameters.AddWithValue("@Password", strPassword)
                End With
                Dim reader As SqlCeDataReader
                reader = cmd.ExecuteReader
                While reader.Read
                    ' Each row read overwrites GuidResult, so if several rows match, the last one
                    ' returned wins.
                    GuidResult = If(reader(0) Is Nothing, Nothing, CType(reader(0), Guid))
                End While
                reader.Close()
                cn.Close()
            End Using
        Catch ex As Exception
            GuidResult = Nothing
            Throw New Exception("clsDBUsers - UserCheck: " & ex.Message)
        End Try
        Return (GuidResult)
    End Function
End Class
