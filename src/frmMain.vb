''' <summary>
''' Main menu form: each button or menu item opens another form as a modal dialog and waits until it
''' closes. Session state is held in shared globals, and this form resets gManufactoryRemovedList
''' before the history form opens and clears gUserGUID before a new logon. The number keys 1, 2 and
''' 0 are shortcuts for Transfer In, Transfer Out and Log Off.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblHeader.Text = "Steel Tracking System " & gAssemblyVersion
    End Sub

    Private Sub menuSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSetting.Click
        Dim Frm As New frmLocationSetting
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The history form adds each pipe it removes to gManufactoryRemovedList.
    ''' </summary>
    Private Sub menuManufactureHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuManufactureHistory.Click
        ' Because a new list is created on each opening, it holds only the pipes removed during
        ' this one visit to the history form.
        gManufactoryRemovedList = New ArrayList
        Dim Frm As New frmManufactureHistory
        Frm.ShowDialog()
    End Sub

    Private Sub btnTransferIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferIn.Click
        ' The wait cursor stays on while the form is built and shown, and it is reset only after
        ' ShowDialog returns, once the dialog has closed.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim Frm As New frmTransferIn
        Frm.ShowDialog()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnTransferOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferOut.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim Frm As New frmTransferOut
        Frm.ShowDialog()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnLogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogOff.Click
        'mark session close
        gUserGUID = Nothing

        'open logon form
        Dim Frm As New frmLogon
        ' frmLogon closes itself only after a successful check sets gUserGUID, so if gUserGUID is
        ' still Nothing when ShowDialog returns, no one logged on.
        Frm.ShowDialog()

        'if user log on, stay, else, close this form.
        If gUserGUID = Nothing Then
            Me.Close()
        End If
    End Sub

    Private Sub menuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExit.Click
        ' Unlike the exit button on frmLogon, no End follows here, so the program closes through
        ' the normal message-loop shutdown.
        Application.Exit()
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Left Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
        End If

        ' D1, D2 and D0 are the number-row keys 1, 2 and 0, and the click handlers ignore their
        ' arguments, so Nothing is passed.
        If e.KeyCode = System.Windows.Forms.Keys.D1 Then
            btnTransferIn_Click(Nothing, Nothing)
        End If

        If e.KeyCode = System.Windows.Forms.Keys.D2 Then
            btnTransferOut_Click(Nothing, Nothing)
        End If

        If e.KeyCode = System.Windows.Forms.Keys.D0 Then
            btnLogOff_Click(Nothing, Nothing)
        End If
    End Sub
End Class
