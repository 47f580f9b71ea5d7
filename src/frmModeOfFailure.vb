''' <summary>
''' Lets the user pick a damage category, stores it in the shared gModeOfFailure, then opens
''' frmItemTransferComment modally and hands its outcome back as this form's DialogResult. Cancel
''' anywhere clears the shared gTransferCondition, while Back returns Retry so the caller can tell
''' going back apart from cancelling.
''' </summary>
Public Class frmModeOfFailure
    Private _frmParent As Form = Nothing
    Public Sub New(ByVal frmParent As Form)
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me._frmParent = frmParent
    End Sub
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub btnCoatingDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoatingDamage.Click
        DoModeOfFailure("Coating Damage")
    End Sub
    Private Sub btnStructureDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStructureDamage.Click
        DoModeOfFailure("Structural Damage")
    End Sub
    Private Sub btnOtherDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtherDamage.Click
        DoModeOfFailure("Other Damage")
    End Sub

    ''' <summary>
    ''' The mode is stored before the comment dialog opens so that dialog can read it. Setting
    ''' Me.DialogResult closes this modal form, so only Cancel or Yes from the comment dialog ends
    ''' it.
    ''' </summary>
    Private Sub DoModeOfFailure(ByVal strMode As String)
        gModeOfFailure = strMode
        Dim frmComment As New frmItemTransferComment(Me)
        Select Case frmComment.ShowDialog()
            Case Windows.Forms.DialogResult.Cancel
                gTransferCondition = ""
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case Windows.Forms.DialogResult.Yes
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            ' Any other result from the comment dialog leaves this form open so a different
            ' category can be chosen.
            Case Else
        End Select
        frmComment.Dispose()
    End Sub

    Private Sub menuBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBack.Click
        ' Retry closes this form without clearing gTransferCondition.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub menuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
