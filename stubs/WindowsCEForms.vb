' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the handheld's soft keyboard (a device).
' A desktop has a real keyboard, so there is nothing to show: Enabled is only kept.
Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits System.ComponentModel.Component

        Public Property Enabled As Boolean

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

    End Class

End Namespace
