Imports System.Data.SqlServerCe

Public Class clsDBPipeCondition

    ''' <summary>
    ''' Returns every pipe condition as ID and name pairs, sorted by ConditionOrder ascending rather
    ''' than by name; the ordering column itself is not returned. An empty table gives an empty
    ''' DataTable named "PipeCondition".
    ''' </summary>
    Public Shared Function GetPipeConditionList() As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String
            strSQL = "SELECT [PipeConditionID], [ConditionName] FROM [PipeCondition] ORDER BY [ConditionOrder] ASC"

            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    Using da As New SqlCeDataAdapter(cmd)
                        dt = New DataTable("PipeCondition")
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBPipeCondition.GetPipeConditionList: Error retrieving data from table ""PipeCondition"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

End Class
