Imports System.Data.SqlServerCe

Public Class clsDBStoreLocation

    ''' <summary>
    ''' Returns all store locations under display aliases such as "Location Name" and "Location ID",
    ''' so callers must read columns by these aliases rather than by the table's own column names.
    ''' No filter or ORDER BY is applied, so every row, including manufactories, comes back in
    ''' whatever order the database yields.
    ''' </summary>
    Public Shared Function GetLocationList() As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String
            strSQL = "SELECT [StoreName] as [Location Name], [StoreCode] as [Location Code], [LocationID] as [Location ID], [Address], [Phone], [Country], [IsManufactory] FROM [StoreLocation]"

            Using cn As New SqlCeConnection(gConnectionString)
                cn.Open()
                Using cmd As New SqlCeCommand(strSQL, cn)
                    Using da As New SqlCeDataAdapter(cmd)
                        dt = New DataTable("StoreLocation")
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDBStoreLocation.GetLocationList: Error retrieving data from table ""StoreLocation"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

End Class
