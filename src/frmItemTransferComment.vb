' A modal dialog for editing the shared transfer comment. On load it copies gTransferComment into
' the text box. Save writes the trimmed text back and closes with DialogResult.Yes, while Cancel
' and Back close with Cancel and Retry, so the caller can tell the three outcomes apart. The
' on-screen input panel is enabled only while the text box has focus.
Imports System.Windows.Forms

Public Class frmItemTransferComment
    Dim _frmParent As System.Windows.Forms.Form = Nothing

    Public Sub New()

        MyBase.New()
        InitializeComponent()

    End Sub

    Public Sub New(ByVal frmParent As System.Windows.Forms.Form)

        MyBase.New()
        InitializeComponent()
        _frmParent = frmParent

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Trimming here means leading and trailing spaces never reach gTransferComment, even if
        ' the user typed them.
        gTransferComment = txtDescription.Text.Trim
        ' Setting DialogResult on a form shown modally closes it and returns this value from
        ' ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.Yes

    End Sub

    Private Sub frmItemTransferComment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        txtDescription.Text = gTransferComment
        txtDescription.Focus()

    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus

        InputPanel1.Enabled = True

    End Sub

    Private Sub txtDescription_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.LostFocus

        InputPanel1.Enabled = False

    End Sub

    Private Sub menuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub menuBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBack.Click
        ' Retry is used as a third outcome, separate from Cancel, so the caller can treat Back
        ' differently.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub
End Class
