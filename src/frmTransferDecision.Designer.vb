<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferDecision
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.menuCancel = New System.Windows.Forms.MenuItem
        Me.btnGood = New System.Windows.Forms.Button
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.btnDamaged = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuCancel)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = " "
        '
        'menuCancel
        '
        Me.menuCancel.Text = "Cancel"
        '
        'btnGood
        '
        Me.btnGood.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnGood.Location = New System.Drawing.Point(0, 3)
        Me.btnGood.Name = "btnGood"
        Me.btnGood.Size = New System.Drawing.Size(237, 97)
        Me.btnGood.TabIndex = 22
        Me.btnGood.Text = "Good"
        '
        'btnDamaged
        '
        Me.btnDamaged.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnDamaged.Location = New System.Drawing.Point(0, 106)
        Me.btnDamaged.Name = "btnDamaged"
        Me.btnDamaged.Size = New System.Drawing.Size(237, 97)
        Me.btnDamaged.TabIndex = 26
        Me.btnDamaged.Text = "Damaged"
        '
        'frmTransferDecision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDamaged)
        Me.Controls.Add(Me.btnGood)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmTransferDecision"
        Me.Text = "Transfer Decision"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnGood As System.Windows.Forms.Button
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents btnDamaged As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuCancel As System.Windows.Forms.MenuItem

End Class
