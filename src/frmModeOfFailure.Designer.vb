<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModeOfFailure
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.menuBack = New System.Windows.Forms.MenuItem
        Me.menuCancel = New System.Windows.Forms.MenuItem
        Me.btnCoatingDamage = New System.Windows.Forms.Button
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.btnStructureDamage = New System.Windows.Forms.Button
        Me.btnOtherDamage = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuBack)
        Me.mainMenu1.MenuItems.Add(Me.menuCancel)
        '
        'menuBack
        '
        Me.menuBack.Text = "Back"
        '
        'menuCancel
        '
        Me.menuCancel.Text = "Cancel"
        '
        'btnCoatingDamage
        '
        Me.btnCoatingDamage.Location = New System.Drawing.Point(3, 3)
        Me.btnCoatingDamage.Name = "btnCoatingDamage"
        Me.btnCoatingDamage.Size = New System.Drawing.Size(234, 69)
        Me.btnCoatingDamage.TabIndex = 3
        Me.btnCoatingDamage.Text = "Coating Damage"
        '
        'InputPanel1
        '
        '
        'btnStructureDamage
        '
        Me.btnStructureDamage.Location = New System.Drawing.Point(3, 78)
        Me.btnStructureDamage.Name = "btnStructureDamage"
        Me.btnStructureDamage.Size = New System.Drawing.Size(234, 69)
        Me.btnStructureDamage.TabIndex = 5
        Me.btnStructureDamage.Text = "Structural Damage"
        '
        'btnOtherDamage
        '
        Me.btnOtherDamage.Location = New System.Drawing.Point(3, 153)
        Me.btnOtherDamage.Name = "btnOtherDamage"
        Me.btnOtherDamage.Size = New System.Drawing.Size(234, 69)
        Me.btnOtherDamage.TabIndex = 6
        Me.btnOtherDamage.Text = "Other Damage"
        '
        'frmModeOfFailure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOtherDamage)
        Me.Controls.Add(Me.btnStructureDamage)
        Me.Controls.Add(Me.btnCoatingDamage)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmModeOfFailure"
        Me.Text = "Mode Of Failure"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCoatingDamage As System.Windows.Forms.Button
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents btnStructureDamage As System.Windows.Forms.Button
    Friend WithEvents btnOtherDamage As System.Windows.Forms.Button
    Friend WithEvents menuBack As System.Windows.Forms.MenuItem
    Friend WithEvents menuCancel As System.Windows.Forms.MenuItem
End Class
