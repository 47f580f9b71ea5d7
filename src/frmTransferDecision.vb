''' <summary>
''' Records a transferred item's condition as good or damaged in the shared gTransferCondition. A
''' damaged item also goes through frmModeOfFailure, and cancelling at either level leaves the
''' condition as an empty string.
''' </summary>
Public Class frmTransferDecision

    Private Sub btnGood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGood.Click
        gTransferCondition = gGoodCondition
        Me.Close()
    End Sub

    Private Sub btnDamaged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDamaged.Click
        ' The damaged condition is set first and stays only if the failure dialog returns Yes.
        gTransferCondition = gDamagedCondition
        Dim frmModeOfFailure As New frmModeOfFailure
        Select Case frmModeOfFailure.ShowDialog()
            Case Windows.Forms.DialogResult.Cancel
                gTransferCondition = "" : Me.Close()
            Case Windows.Forms.DialogResult.Yes
                Me.Close()
            ' A Retry from Back keeps this form open to choose again.
            Case Else
        End Select
        frmModeOfFailure.Dispose()
    End Sub

    Private Sub menuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCancel.Click
        gTransferCondition = ""
        Me.Close()
    End Sub
End Class
