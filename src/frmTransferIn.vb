' Records pipes transferred into the current location on a handheld form. A pipe number is typed
' in or scanned, and a scan calls the save handler directly. Save opens a decision dialog that
' fills the shared globals gTransferCondition, gTransferComment and gModeOfFailure. It then
' updates this pipe's existing transfer-in transaction at gCurrentLocationGUID or inserts a new
' one, and puts a row at the top of the in-memory grid table built on load. The remove and history
' handlers take rows back out, and the scanner lives from load until closing.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports Intermec.DataCollection
Imports System

Public Class frmTransferIn

    Dim guidPipe As System.Guid = Nothing
    ''' <summary>
    ''' ID of the transaction saved most recently; save writes it into the new grid row so that
    ''' remove can find the database record again.
    ''' </summary>
    Dim guidPipeTransaction As System.Guid = Nothing

    Private WithEvents intermecScanner As Intermec.DataCollection.BarcodeReader

    Private Sub Scanner_Ini()
        intermecScanner = New BarcodeReader("AllScanners")
        ' Threaded reading lets each scan raise BarcodeRead by itself instead of being polled for.
        intermecScanner.ThreadedRead(True)
        intermecScanner.symbology.Code39.Enable = True
        intermecScanner.symbology.Code128.Enable = True
        intermecScanner.symbology.Interleaved2Of5.Enable = True
        intermecScanner.symbology.Code39.Enable = True
    End Sub

    ''' <summary>
    ''' Each scan goes through the same validation and condition dialog as the Save button. Setting
    ''' txtPipeNo also fires TextChanged, which clears the comment and failure-mode globals.
    ''' </summary>
    Private Sub intermecScanner_BarcodeRead(ByVal sender As Object, ByVal bre As BarcodeReadEventArgs) Handles intermecScanner.BarcodeRead
        Dim str As String = ""
        Try
            str = bre.strDataBuffer
            Me.txtPipeNo.Text = str.Trim()

            ' btnSave_Click never reads its arguments, so Nothing is passed for both.
            Call btnSave_Click(Nothing, Nothing)

        Catch ex As Exception
            MsgBox("ScannerRead() : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected pipe's transaction from the database first, then takes its row out of
    ''' the grid table.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        If gridItem.CurrentRowIndex < 0 Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you want to take out this item?", "Taking item out", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Column 0 is "Pipe Transaction ID". A cell that is not a GUID string throws here,
                ' and the Catch shows the error.
                Dim guidRow As Guid = New Guid(gridItem.Item(gridItem.CurrentRowIndex, 0).ToString())
                If guidRow <> Guid.Empty Then
                    clsDBPipeTransaction.DeleteRecord(guidRow)
                    '----------------------------------------------------------------------------------------------
                    ' The grid shows the table's default view, whose order can differ from Rows.
                    Dim dt As DataTable = gridItem.DataSource
                    dt.DefaultView(gridItem.CurrentRowIndex).Delete()
                    gridItem.Refresh()

                    ' The shown code never accepts changes, so grid rows stay in the Added state.
                    ' Delete therefore drops them from Rows outright, and Rows.Count matches what
                    ' is shown.
                    lblTotal.Text = dt.Rows.Count
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Cursor.Current = Cursors.Default
                btnSave.Focus()
            End Try
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strToLocation As String = txtToLocation.Text.Trim()
        Dim strPipeNo As String = txtPipeNo.Text.Trim()
        Dim strConnoteNo As String = ""

        ' These globals are cleared before the dialog, so a condition that is still empty
        ' afterwards means no choice was made.
        gTransferCondition = ""
        gTransferComment = ""
        gModeOfFailure = ""

        Try
            'Declare
            Dim dtPipeTransfer, dtGrid As DataTable
            Dim drArray() As DataRow
            Dim dr As DataRow
            'Check out valid 
            If strToLocation.Length = 0 Then
                MessageBox.Show("To Location is blank. Enter To Location?", "To Location", 0, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.txtToLocation.SelectAll()
                Me.txtToLocation.Focus()
                Exit Sub
            End If

            If strPipeNo.Length = 0 Then
                MessageBox.Show("Pipe # is blank. Enter Steel Pipe #?", "Steel Pipe #", 0, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.txtPipeNo.SelectAll()
                Me.txtPipeNo.Focus()
                Exit Sub
            End If

            'Select condition
            Dim frmTransferDecision As New frmTransferDecision
            frmTransferDecision.ShowDialog()
            frmTransferDecision.Dispose()

            ' An empty condition ends the save without touching the database or the grid.
            Select Case gTransferCondition
                Case ""
                    Exit Sub

                Case Else
                    Cursor.Current = Cursors.WaitCursor
                    dtGrid = gridItem.DataSource
                    'Check the item was existed then remove it
                    drArray = dtGrid.Select("Item = '" & strPipeNo.Replace("'", "''") & "'")

                    'If data not exist then add new end update to database
                    dtPipeTransfer = clsDBPipeTransaction.GetPipeTransferIn(gCurrentLocationGUID, strPipeNo)
                    ' If this pipe already has a transfer-in at the current location, the first
                    ' such transaction is updated rather than a second one being added.
                    If dtPipeTransfer.Rows.Count > 0 Then
                        'Updating
                        Dim PipeTransactionGUID As Guid = New Guid(dtPipeTransfer.Rows(0)("PipeTransactionID").ToString())
                        ' VB array bounds are inclusive, so List(5) holds the six parameters set
                        ' below, at indexes 0 to 5.
                        Dim List(5) As System.Data.SqlServerCe.SqlCeParameter
                        List(0) = New SqlCeParameter("@ConnoteNo", strConnoteNo)
                        List(1) = New System.Data.SqlServerCe.SqlCeParameter("@PipeCondition", gTransferCondition)
                        List(2) = New System.Data.SqlServerCe.SqlCeParameter("@TransactionDescription", gTransferComment)
                        List(3) = New System.Data.SqlServerCe.SqlCeParameter("@ModeOfFailure", gModeOfFailure)
                        List(4) = New System.Data.SqlServerCe.SqlCeParameter("@TransactionDate", Now)
                        List(5) = New System.Data.SqlServerCe.SqlCeParameter("@SyncedUTCDate", Nothing)
                        clsDBPipeTransaction.Update(PipeTransactionGUID, List)
                        ' The existing ID is reused so that the grid row points at the updated
                        ' database record.
                        guidPipeTransaction = PipeTransactionGUID
                    Else
                        guidPipeTransaction = System.Guid.NewGuid()
                        'update latest changes of pipe
                        clsDBPipeTransaction.InsertRecordTransferIn(guidPipeTransaction, strConnoteNo, strPipeNo, gTransferIn, gCurrentLocationGUID, gTransferCondition, gTransferComment, gModeOfFailure, gUserGUID, Date.UtcNow)
                    End If
                    ' Older grid rows for the same pipe were found before the save and are deleted
                    ' here, so each pipe appears once with its latest condition.
                    If (drArray.Count > 0) Then
                        For Index As Integer = 0 To drArray.Length - 1
                            drArray(Index).Delete()
                        Next
                        gridItem.Refresh()
                    End If
                    'Add new
                    dr = dtGrid.NewRow()
                    dr.Item("Pipe Transaction ID") = guidPipeTransaction
                    dr.Item("Item") = strPipeNo
                    dr.Item("Condition") = gTransferCondition
                    dr.Item("Date") = System.DateTime.Now
                    dr.Item("ModeOfFailure") = gModeOfFailure

                    ' Index 0 puts the newest save at the top, since the unsorted default view
                    ' follows the order of Rows.
                    dtGrid.Rows.InsertAt(dr, 0)
                    lblTotal.Text = dtGrid.Rows.Count.ToString

                    ' Clearing the box fires TextChanged, which clears the same globals that the
                    ' next two lines reset.
                    txtPipeNo.Text = ""
                    txtPipeNo.Focus()
                    gTransferComment = ""
                    gModeOfFailure = ""
            End Select
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, unlike the other click handlers.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The location dialog sets gCurrentLocationName and gCurrentLocationGUID. Later saves use the
    ''' GUID, and the name is shown here.
    ''' </summary>
    Private Sub btnShowLocationSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLocationSetting.Click
        If MessageBox.Show("Are you sure you want to change your current location?", "Change Location", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, _
                           MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

            Dim frmLocationSetting As New frmLocationSetting
            frmLocationSetting.ShowDialog()
            txtToLocation.Text = gCurrentLocationName
        End If
        btnSave.Focus()
    End Sub
    Private Sub frmTransferIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Scanner_Ini()

            ' The column names must match the ones that save, remove and history use. Remove reads
            ' column 0 by position as the transaction ID.
            Dim dt As DataTable = New DataTable("tbItem")

            dt.Columns.Add("Pipe Transaction ID", GetType(String))
            dt.Columns.Add("Item", GetType(String))
            dt.Columns.Add("Condition", GetType(String))
            dt.Columns.Add("Date", GetType(DateTime))
            dt.Columns.Add("ModeOfFailure", GetType(String))

            gridItem.DataSource = dt

            gTransferComment = ""
            gModeOfFailure = ""

            txtToLocation.Text = gCurrentLocationName
            ' The total starts at zero because the grid table starts empty for each visit to the
            ' form.
            lblTotal.Text = 0

            lblDate.Text = "Today is " & Date.Now.ToString("dd MMM yyyy") & " ??"

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Disposing the reader frees the scanner for the other forms that create one.
    ''' </summary>
    Private Sub frmTransferIn_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not intermecScanner Is Nothing Then intermecScanner.Dispose()
    End Sub
    ''' <summary>
    ''' A new or edited pipe number must not carry over the comment or failure mode chosen for the
    ''' previous pipe.
    ''' </summary>
    Private Sub txtPipeNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPipeNo.TextChanged
        gTransferComment = ""
        gModeOfFailure = ""
    End Sub

    Private Sub menuMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMainMenu.Click
        Me.Close()
    End Sub

    Private Sub menuLogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuLogOff.Click
        ' Assigning Nothing to a Guid gives Guid.Empty. If the logon dialog closes without setting
        ' a user, the check below closes this form.
        gUserGUID = Nothing
        'Load Log on form
        Dim frmLogon As New frmLogon
        frmLogon.ShowDialog()

        If gUserGUID = System.Guid.Empty Then
            Me.Close()
        End If
    End Sub

    Private Sub menuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExit.Click

        If MessageBox.Show("Are you sure you want to exist?", "Existing...", _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                       MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' End stops the process at once after Application.Exit, so no further code in this
            ' form runs.
            Application.Exit()
            End
        End If
    End Sub

    Private Sub menuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuClose.Click

        Me.Close()
    End Sub

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click

        ' A fresh list is made before the history dialog opens, and the dialog fills it with the
        ' IDs of the transactions it removed.
        gTransferInRemovedList = New ArrayList

        Dim dt As DataTable

        'Get History Data --------------------------------------------------------------------------- 
        Dim frmTransferInHistory As New frmTransferInHistory()
        frmTransferInHistory.ShowDialog()
        'Remove data from history
        dt = gridItem.DataSource
        Dim drArray() As DataRow
        Dim guidRemoved As Guid
        Dim dr As DataRow

        For Each guidRemoved In gTransferInRemovedList

            ' The column name contains spaces, so it must be bracketed in the Select expression.
            drArray = dt.Select("[Pipe Transaction ID] = '" & guidRemoved.ToString() & "'")

            For Each dr In drArray
                ' Rows.Remove detaches the row whatever its state, so Rows.Count drops at once.
                dt.Rows.Remove(dr)
            Next dr

        Next guidRemoved
        'Update New Data To Grid --------------------------------------------------------------------
        gridItem.DataSource = dt
        btnSave.Focus()
    End Sub
End Class
