''' <summary>
''' Logon dialog that takes a user name and password, checks them through clsDBUsers.UserCheck and,
''' on success, stores the returned GUID and the name in the shared globals gUserGUID and gUserName
''' before closing itself. Focus on either text box turns InputPanel1 on, and pressing logon turns
''' it off again. The Enter key runs the same handler as the logon button, and the menus show
''' product details and a short hint.
''' </summary>
Public Class frmLogon
    Private Sub txtUserName_GotFocus( _
      ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles txtUserName.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtPassword_GotFocus( _
      ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles txtPassword.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub btnExit_Click( _
      ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles btnExit.Click
        ' Application.Exit asks the message loops to close; the End statement that follows then
        ' stops the whole program at once, so no code after this runs.
        Application.Exit()
        End
    End Sub

    Private Sub btnLogon_Click( _
      ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles btnLogon.Click
        Dim _Password As String
        Dim _UserName As String
        Try
            InputPanel1.Enabled = False
            ' Trimming means leading and trailing spaces are ignored, so " bob " is checked as
            ' "bob" and a field of only spaces counts as empty.
            _UserName = txtUserName.Text.Trim()
            _Password = txtPassword.Text.Trim()
            If _UserName.Length = 0 Or _Password.Length = 0 Then
                MessageBox.Show("Please enter Username and Password!", "Logon", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' If UserCheck throws, neither global is assigned here and control goes to the Catch.
            gUserGUID = clsDBUsers.UserCheck(_UserName, _Password)
            gUserName = _UserName

        Catch ex As Exception
            MessageBox.Show("Error: Could not start Logon Procedure", "Logon Validation")
        End Try

        'check ..what if no user ----------------------------
        If Not gUserGUID = Nothing Then
            Me.Close()
        Else
            MessageBox.Show("Invalid Username and Password !", "Logon", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub menuAbout_Click( _
      ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles menuAbout.Click
        MsgBox(gAssemblyProduct & vbCrLf & gAssemblyVersion & vbCrLf & gAssemblyCopyright, MsgBoxStyle.Information, _
               "About")
    End Sub

    Private Sub menuHelp_Click( _
      ByVal sender As Object, ByVal e As System.EventArgs) _
      Handles menuHelp.Click
        Dim strMsg As String
        strMsg = "LOG ON: Type in User Name and password and " & _
                    vbCrLf & "press the [Logon] button."
        MessageBox.Show(strMsg, "Hint", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub frmLogon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblHeader.Text = "Steel Tracking System " & gAssemblyVersion
    End Sub

    Private Sub frmLogon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Left Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' The logon handler uses neither sender nor e, so passing Nothing is enough to run it
            ' from the keyboard.
            btnLogon_Click(Nothing, Nothing)
        End If
    End Sub
End Class
