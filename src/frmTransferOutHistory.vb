' Shows the pipe transactions fetched for the device's current location and gTransferOut in a
' grid, loading them when the form opens and on Reload, and lets the user delete the selected one.
' Loading needs gCurrentLocationGUID set first; otherwise the location settings dialog opens
' instead. A removal deletes the database record, then the grid row, and adds its GUID to the
' shared gTransferOutRemovedList.
Imports System.Data
Public Class frmTransferOutHistory


    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        ' A negative index means no row is selected, so there is nothing to remove.
        If gridPipe.CurrentRowIndex < 0 Then
            Exit Sub
        End If
        Try
            If MessageBox.Show("Are you sure you want to remove this item?", "Removing Item", _
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then


                Cursor.Current = Cursors.WaitCursor
                ' Column 0 of the selected row must hold a GUID string; a malformed value throws
                ' here and is reported by the Catch below.
                Dim guidTransaction As New Guid(gridPipe(gridPipe.CurrentRowIndex, 0).ToString)
                clsDBPipeTransaction.DeleteRecord(guidTransaction)
                Dim dtData As DataTable = gridPipe.DataSource
                ' The row is deleted through DefaultView at the grid index so it matches the
                ' displayed order; AcceptChanges then drops it so Rows.Count excludes it.
                dtData.DefaultView(gridPipe.CurrentRowIndex).Delete()
                dtData.AcceptChanges()
                gridPipe.Refresh()

                'Add to Deleted List
                mdlDeclaration.gTransferOutRemovedList.Add(guidTransaction)
                'Total pipe
                lblTotal.Text = dtData.Rows.Count
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTransferOutHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHistory()
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        LoadHistory()
    End Sub

    Private Sub LoadHistory()
        Try
            'Reset
            lblTotal.Text = "0"
            'Load history on the device
            If gCurrentLocationGUID = Guid.Empty Then
                'Warning to set the location
                MessageBox.Show("You have not set the location for this device. Please set location?", "Location", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                'Manually set the location

                Dim frm As frmLocationSetting = New frmLocationSetting()
                frm.ShowDialog()
                frm.Dispose()

                ' The grid keeps whatever it showed before, so after setting a location the user
                ' must press Reload.
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor

            Dim dtData As DataTable = clsDBPipeTransaction.GetPipeTransaction(gCurrentLocationGUID, gTransferOut)
            gridPipe.DataSource = dtData
            'Total pipe

            lblTotal.Text = dtData.Rows.Count
          
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        Finally
            Cursor.Current = Cursors.Default

        End Try
    End Sub

End Class
