''' <summary>
''' The list of store locations. Select copies the current row to the gPicked values and closes;
''' Close leaves them as they were.
''' </summary>
Public Class frmLocation

    Private Sub frmLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            gridLocation.DataSource = clsDBStoreLocation.GetLocationList()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' CurrentRowIndex is -1 when the grid has no current row.
        If gridLocation.CurrentRowIndex < 0 Then
            Exit Sub
        End If
        ' The grid shows the table's default view, which a click on a column header sorts.
        Dim row As DataRowView = DirectCast(gridLocation.DataSource, DataTable).DefaultView(gridLocation.CurrentRowIndex)
        gPickedLocationGUID = CType(row("Location ID"), Guid)
        gPickedLocationName = row("Location Name").ToString
        gPickedLocationCode = row("Location Code").ToString
        gPickedIsManufactory = CBool(row("IsManufactory"))
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
