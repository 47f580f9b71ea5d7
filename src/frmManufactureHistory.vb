' Lets the user list the pipes made at the current device location on a chosen date and remove
' one. Search needs gCurrentLocationGUID to be set and binds the resulting DataTable to gridPipe.
' Remove relies on that binding: it deletes the database record first, then the grid row, then
' adds the ID to gManufactoryRemovedList.
Option Strict Off
Option Explicit On

Imports SteelTrackingSystem.mdlDeclaration

Public Class frmManufactureHistory
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' With no location set, the settings dialog opens, but the search does not run afterwards.
        If gCurrentLocationGUID = Guid.Empty Then
            MessageBox.Show("You have not set the location for this device. Please set location?", "Location", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Dim frmL As New frmLocationSetting
            frmL.ShowDialog()
        Else
            ' The time part is dropped, so only the calendar day is passed.
            Dim dtProdDate As Date = Me.dtpDate.Value.Date
            Dim dt As DataTable = clsDBPipe.GetPipes(gCurrentLocationGUID, dtProdDate)
            gridPipe.DataSource = dt

        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If gridPipe.CurrentRowIndex < 0 Then
            Exit Sub
        Else
            Try
                If MessageBox.Show("Are you sure you want to remove this item?", "Removing Item", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor


                    ' Column 0 must hold a GUID string; any other text throws, and the Catch below
                    ' shows the message.
                    Dim pipeID As Guid = New Guid(gridPipe.Item(gridPipe.CurrentRowIndex, 0).ToString)
                    clsDBPipe.DeleteRecord(pipeID)
                    Dim dt As DataTable = DirectCast(gridPipe.DataSource, DataTable)
                    ' This indexes DefaultView rather than Rows, so the row deleted is the one at
                    ' the grid's shown position.
                    dt.DefaultView(gridPipe.CurrentRowIndex).Delete()
                    ' Without AcceptChanges the deleted row stays in Rows, and the next Remove
                    ' would delete it again instead of the row shown.
                    dt.AcceptChanges()
                    gridPipe.Refresh()
                    MessageBox.Show("Removed successfully")
                    ' Reached only if every step above succeeded.
                    gManufactoryRemovedList.Add(pipeID)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub
End Class
