''' <summary>
''' Shows the transfer-in pipe transactions recorded for the device's current location and lets the
''' user delete them one at a time. Opening the form and pressing Reload both run LoadHistory, which
''' binds a DataTable from clsDBPipeTransaction to the grid and shows its row count. Removing
''' deletes the database record first, then the grid row, and appends its Guid to the shared
''' gTransferInRemovedList. Without a location Guid, LoadHistory opens the location settings dialog
''' instead of querying.
''' </summary>
Public Class frmTransferInHistory

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' CurrentRowIndex is -1 when no row is selected, so there is nothing to remove.
        If Me.gridPipe.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        Try
            If MessageBox.Show("Are you sure you want to remove item from this delivery?", "Removing Item", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' Column 0 of the selected row holds the transaction Guid as text.
                Dim guidTransaction As Guid = New Guid(Me.gridPipe.Item(Me.gridPipe.CurrentRowIndex, 0).ToString)
                Dim dtData As DataTable
                clsDBPipeTransaction.DeleteRecord(guidTransaction)
                dtData = Me.gridPipe.DataSource
                ' The grid shows the table's DefaultView, so the selected index is looked up in
                ' the view rather than in Rows.
                dtData.DefaultView(Me.gridPipe.CurrentRowIndex).Delete()
                ' Committing drops the deleted row from Rows, so the count shown next falls by
                ' one.
                dtData.AcceptChanges()
                gTransferInRemovedList.Add(guidTransaction)
                Me.lblTotal.Text = dtData.Rows.Count
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTransferInHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHistory()
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        LoadHistory()
    End Sub

    Private Sub LoadHistory()
        Try
            ' Reset first so the label reads 0 when no location is set or the query throws.
            Me.lblTotal.Text = "0"
            If gCurrentLocationGUID = Guid.Empty Then
                MessageBox.Show("You have not set the location for this device. Please set location?", "Location", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Dim dlg As New frmLocationSetting
                dlg.ShowDialog()
                dlg.Dispose()
            Else
                Dim dtData As DataTable
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                dtData = clsDBPipeTransaction.GetPipeTransaction(gCurrentLocationGUID, gTransferIn)
                Me.gridPipe.DataSource = dtData
                Me.lblTotal.Text = dtData.Rows.Count
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
