' Runs a handheld transfer-out screen that records pipes moving from the current location to a
' chosen destination. A pipe code is typed or scanned, and btnSave_Click validates the locations
' and code. It then asks frmTransferDecision for a condition and updates or inserts the
' transaction through clsDBPipeTransaction. Finally it puts the pipe at the top of an in-memory
' grid table built in the Load handler. The screen and its dialogs pass values through shared
' mdlDeclaration globals: the picked location, condition, comment, failure mode, user GUID and the
' history form's removed list.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Public Class frmTransferOut
    Dim guidDelivery As New System.Guid
    Dim guidPipeTransaction As New System.Guid
    Dim guidPipe As New System.Guid
    ''' <summary>
    ''' Stays Guid.Empty until a destination is picked in btnShowToLocationList_Click; btnSave_Click
    ''' passes it to the lookup, insert and same-location check.
    ''' </summary>
    Dim guidToLocation As System.Guid = System.Guid.Empty

    'Intermec scanner
    Friend WithEvents intermecScanner As Intermec.DataCollection.BarcodeReader
    '============================ scanner methods =================================   
    Private Sub Scanner_Ini()
        ' Create a new instance of an Intermec reader.
        intermecScanner = New Intermec.DataCollection.BarcodeReader("AllScanners")
        ' Threaded reading makes the reader raise BarcodeRead as scans arrive; the handler below
        ' treats each scan like pressing Save.
        intermecScanner.ThreadedRead(True)
        '
        ' Enable the symbologies required
        '
        intermecScanner.symbology.Code39.Enable = True
        intermecScanner.symbology.Code128.Enable = True
        intermecScanner.symbology.Interleaved2Of5.Enable = True
        intermecScanner.symbology.Code39.Enable = True
    End Sub 'ScannerIni

    Private Sub intermecScanner_BarcodeRead(ByVal sender As Object, ByVal bre As Intermec.DataCollection.BarcodeReadEventArgs) Handles intermecScanner.BarcodeRead
        Dim strDataRead As String = ""
        Try
            strDataRead = bre.strDataBuffer
            ' A scan replaces the pipe code box contents, so the save that follows always uses the
            ' scanned value.
            txtPipeCode.Text = strDataRead.Trim
            ' A scan runs the whole save flow, including the required-field checks and the
            ' condition dialog.
            btnSave_Click(Nothing, Nothing)
        Catch exp As Exception
            MsgBox("ScannerRead() : " + exp.Message)
        End Try
    End Sub
    Private Sub btnShowContainerList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' CurrentRowIndex is -1 when the grid has no rows, so there is nothing to delete.
        If gridItem.CurrentRowIndex < 0 Then
            Exit Sub
        End If
        Try
            'Get the DataTable and DataRow to be deleted.
            If MessageBox.Show("Are you sure you want to remove item from this delivery?", "Removeing Item", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ' Column 0 is "Pipe Transaction ID", which btnSave_Click fills with the
                ' transaction GUID, so it can be parsed back into a Guid here.
                Dim guidTransaction As New System.Guid(gridItem.Item(gridItem.CurrentRowIndex, 0).ToString)

                ' The database record goes first; if this throws, the grid row stays, because the
                ' catch skips the view delete.
                clsDBPipeTransaction.DeleteRecord(guidTransaction)

                'remove row from datagrid, through the default view that the grid shows
                Dim tbDelivery As DataTable = gridItem.DataSource
                ' Deleting through DefaultView uses the same index the grid shows, so the removed
                ' row matches the selected one even when the view order differs from the table
                ' order.
                tbDelivery.DefaultView(gridItem.CurrentRowIndex).Delete()

                MessageBox.Show("Removed successfully")


            End If

        Catch exp As Exception
            MessageBox.Show(exp.Message)
        Finally
            Cursor.Current = Cursors.Default
            btnSave.Focus()
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click


        Dim strSourceLocation As String = txtFromLocation.Text.Trim
        Dim strToLocation As String = txtToLocation.Text.Trim
        Dim strPipeCode As String = txtPipeCode.Text.Trim
        Dim strConnoteNo As String = "TransferOut"
        ' The globals are cleared before the checks, so an early exit or a cancelled dialog leaves
        ' no condition from an earlier save.
        mdlDeclaration.gTransferCondition = ""
        mdlDeclaration.gTransferComment = ""
        mdlDeclaration.gModeOfFailure = ""

        Try
            If strSourceLocation.Length = 0 Then
                MessageBox.Show("Source Location is blank. Enter Source Location?", "Source Location", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                txtFromLocation.SelectAll()
                txtFromLocation.Focus()
                Exit Sub
            End If

            If strToLocation.Length = 0 Then
                MessageBox.Show("To Location is blank. Enter To Location?", "To Location", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                txtToLocation.SelectAll()
                txtToLocation.Focus()
                Exit Sub
            End If
            ' Compares GUIDs, not the text boxes, so a destination with a different name but the
            ' same GUID as the current location is still rejected.
            If mdlDeclaration.gCurrentLocationGUID = guidToLocation Then
                MessageBox.Show("Source Location and To Location are the same. Please correct it?", "To Location", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                txtToLocation.SelectAll()
                txtToLocation.Focus()
                Exit Sub
            End If

            If strPipeCode.Length = 0 Then
                MessageBox.Show("Pipe # is blank. Enter Steel Pipe #?", "Steel Pipe #", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                txtPipeCode.SelectAll()
                txtPipeCode.Focus()
                Exit Sub
            End If
            Dim frm As New frmTransferDecision()
            ' frmTransferDecision is expected to set gTransferCondition and may also set
            ' gTransferComment and gModeOfFailure.
            frm.ShowDialog()
            frm.Dispose()
            ' An empty condition after the dialog is taken as a cancel, and nothing is written.
            If mdlDeclaration.gTransferCondition = "" Then
                Exit Sub
            End If

            Dim tbTransferOut As DataTable = gridItem.DataSource
            Dim selectedRows() As DataRow
            ' Matching grid rows are found before any database work and deleted afterwards, so a
            ' re-scanned pipe ends up with one row at the top. Apostrophes are doubled for the
            ' Select filter; for example, code O'12 becomes Item = 'O''12'.
            selectedRows = tbTransferOut.Select("Item = '" & strPipeCode.Replace("'", "''") & "'")

            Dim dtPipeOut As DataTable = clsDBPipeTransaction.GetPipeTransferOut(gCurrentLocationGUID, _
                                                                     guidToLocation, strPipeCode)
            ' A transfer-out already recorded for this pipe between these two locations is updated
            ' in place instead of adding a second transaction.
            If dtPipeOut.Rows.Count > 0 Then

                Dim guidTransaction As New System.Guid(dtPipeOut.Rows(0).Item("PipeTransactionID").ToString)

                ' paramList(4) declares five slots, indexes 0 to 4, one for each field that the
                ' update rewrites.
                Dim paramList(4) As SqlCeParameter
                paramList(0) = New SqlCeParameter("@ConnoteNo", strConnoteNo)
                paramList(1) = New SqlCeParameter("@PipeCondition", mdlDeclaration.gTransferCondition)
                paramList(2) = New SqlCeParameter("@TransactionDescription", mdlDeclaration.gTransferComment)
                paramList(3) = New SqlCeParameter("@ModeOfFailure", mdlDeclaration.gModeOfFailure)
                paramList(4) = New SqlCeParameter("@TransactionDate", Date.Now)
                clsDBPipeTransaction.Update(guidTransaction, paramList)
                ' Keeps the existing transaction GUID so the new grid row still refers to the
                ' updated record.
                guidPipeTransaction = guidTransaction


            Else
                'insert into database
                guidPipeTransaction = System.Guid.NewGuid
                clsDBPipeTransaction.InsertRecordTransferOut(guidPipeTransaction, _
                                                          strConnoteNo, _
                                                          strPipeCode, _
                                                          gTransferOut, _
                                                          mdlDeclaration.gCurrentLocationGUID, _
                                                          guidToLocation, _
                                                          mdlDeclaration.gTransferCondition, _
                                                          mdlDeclaration.gTransferComment, _
                                                          mdlDeclaration.gModeOfFailure, _
                                                          mdlDeclaration.gUserGUID, _
                                                          Date.UtcNow)
                ' Keeps the on-screen list near 100 rows: at 100 rows the bottom row is dropped
                ' before the new row is added at index 0. This applies only on insert; an update
                ' does not trim.
                If tbTransferOut.Rows.Count >= 100 Then
                    tbTransferOut.Rows.RemoveAt(tbTransferOut.Rows.Count - 1)
                End If

            End If

            ' Removes the older row of this pipe so the grid shows only its latest condition and
            ' destination.
            If selectedRows.Count > 0 Then
                For i As Integer = 0 To selectedRows.Length - 1
                    selectedRows(i).Delete()
                Next
                gridItem.Refresh()
            End If

            ' Add a new row for the pipe to the DataTable.
            Dim newRowDelivery As DataRow = tbTransferOut.NewRow()
            newRowDelivery.Item("Pipe Transaction ID") = guidPipeTransaction
            newRowDelivery.Item("Item") = strPipeCode
            newRowDelivery.Item("Condition") = mdlDeclaration.gTransferCondition
            newRowDelivery.Item("To Location") = strToLocation
            newRowDelivery.Item("Date") = Date.Now
            newRowDelivery.Item("ModeOfFailure") = mdlDeclaration.gModeOfFailure
            ' Index 0 places the newest transfer first, which is why the 100-row trim above
            ' removes the last row.
            tbTransferOut.Rows.InsertAt(newRowDelivery, 0)


            ' Clearing the code and refocusing readies the form for the next scan; the condition
            ' is left in the global and reset on the next save.
            txtPipeCode.Text = ""
            txtPipeCode.Focus()

            mdlDeclaration.gTransferComment = ""
            mdlDeclaration.gModeOfFailure = ""
        Catch exp As Exception
            ' Shows the full exception text, including the stack trace, not just the message.
            MsgBox(exp.ToString)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub txtFromLocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromLocation.TextChanged
        ' Trimmed, so a location name of only spaces counts as blank and keeps pipe entry
        ' disabled.
        Dim txt As String = txtFromLocation.Text.Trim
        If txt.Length = 0 Then
            EnableControl(False)
            Exit Sub
        End If
        EnableControl(True)
    End Sub

    ''' <summary>
    ''' Only the pipe code box depends on having a source location; the other controls stay enabled.
    ''' </summary>
    Private Sub EnableControl(ByVal isEnable As Boolean)
        txtPipeCode.Enabled = isEnable
    End Sub

    Private Sub frmTransferOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Scanner_Ini()


            txtPipeCode.Focus()

            ' These column names are the keys btnSave_Click and btnHistory_Click use to fill and
            ' search rows, so a rename must be made in all three places.
            Dim dtQueue As New DataTable("tbItem")
            With dtQueue.Columns
                .Add("Pipe Transaction ID", GetType(System.String))
                .Add("Item", GetType(System.String))
                .Add("Condition", GetType(System.String))
                .Add("To Location", GetType(System.String))
                .Add("Date", GetType(System.DateTime))
                .Add("ModeOfFailure", GetType(System.String))

            End With

            gridItem.DataSource = dtQueue
            ' Setting the text raises txtFromLocation_TextChanged, which enables pipe entry when a
            ' current location name is set.
            txtFromLocation.Text = mdlDeclaration.gCurrentLocationName
            mdlDeclaration.gTransferComment = ""
        Catch exp As Exception
            MsgBox(exp.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    Private Sub btnShowToLocationList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowToLocationList.Click
        ' frmLocation is expected to leave its choice in gPickedLocationName and
        ' gPickedLocationGUID, which are read back as soon as the dialog closes.
        Dim frm As New frmLocation()
        frm.ShowDialog()
        txtToLocation.Text = mdlDeclaration.gPickedLocationName
        guidToLocation = mdlDeclaration.gPickedLocationGUID
        btnSave.Focus()
    End Sub

    Private Sub btnShowSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowSetting.Click
        If MessageBox.Show("Are you sure you want to change your current location?", "Change Location", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ' frmLocationSetting is expected to update gCurrentLocationName, which becomes the new
        ' source; btnSave_Click reads the current location GUID from the globals on each save.
        Dim frm As New frmLocationSetting()
        frm.ShowDialog()
        txtFromLocation.Text = mdlDeclaration.gCurrentLocationName
        btnSave.Focus()
    End Sub

    Private Sub frmTransferOut_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The reader is created in Load, so it is Nothing if Load failed before Scanner_Ini
        ' finished.
        If intermecScanner IsNot Nothing Then
            intermecScanner.Dispose()
        End If

    End Sub

    Private Sub btnComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' frmModeOfFailure presumably sets the failure-mode or comment globals, but btnSave_Click
        ' clears them before its own condition dialog.
        Dim frm As New frmModeOfFailure
        frm.ShowDialog()
        btnSave.Focus()
    End Sub

    Private Sub txtPipeCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPipeCode.TextChanged
        ' Any edit to the pipe code drops the comment, so a comment entered for one pipe is not
        ' saved with another.
        mdlDeclaration.gTransferComment = ""
    End Sub

    Private Sub menuMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMainMenu.Click
        Me.Close()
    End Sub

    Private Sub menuLogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuLogOff.Click
        ' The user GUID is cleared first, so closing the logon dialog without signing in leaves it
        ' Nothing and closes this form.
        mdlDeclaration.gUserGUID = Nothing
        Dim frm As New frmLogon()
        frm.ShowDialog()

        If mdlDeclaration.gUserGUID = Nothing Then
            Me.Close()
            Exit Sub
        End If


    End Sub

    Private Sub frmTransferOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Up Then
        End If

        If e.KeyCode = Windows.Forms.Keys.Down Then
        End If

        If e.KeyCode = Windows.Forms.Keys.Left Then
        End If

        If e.KeyCode = Windows.Forms.Keys.Right Then
        End If

        If e.KeyCode = Windows.Forms.Keys.Enter Then
            btnSave.Focus()
            ' DoEvents lets the focus change, and any pending edits, finish before the save reads
            ' the text boxes.
            Application.DoEvents()
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub menuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExit.Click
        If MessageBox.Show("Are you sure you want to exist?", "Existing...", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' End runs after Application.Exit and stops the process at once.
            Application.Exit()
            End
        End If
    End Sub

    Private Sub btnHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        ' A fresh list is given to the history form, which adds the GUIDs of transactions it
        ' removes; only those are matched here.
        mdlDeclaration.gTransferOutRemovedList = New ArrayList
        Dim frm As New frmTransferOutHistory()
        frm.ShowDialog()
        Dim tbDeliveryItem As DataTable = gridItem.DataSource
        For Each item As Guid In mdlDeclaration.gTransferOutRemovedList
            ' Brackets are needed because the column name has spaces; each removed GUID is
            ' compared as text against the stored ID.
            Dim foundRow() As DataRow = tbDeliveryItem.Select("[Pipe Transaction ID] = '" & item.ToString & "'")
            Dim row As DataRow
            For Each row In foundRow
                tbDeliveryItem.Rows.Remove(row)
            Next
        Next
        ' Assigns the same table back to the grid so it redraws without the removed rows.
        gridItem.DataSource = tbDeliveryItem
        btnSave.Focus()
    End Sub

    Private Sub menuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuClose.Click
        Me.Close()
    End Sub
End Class
