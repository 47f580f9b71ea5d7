<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.menuSetting = New System.Windows.Forms.MenuItem()
        Me.menuManufactureHistory = New System.Windows.Forms.MenuItem()
        Me.menuExit = New System.Windows.Forms.MenuItem()
        Me.btnTransferIn = New System.Windows.Forms.Button()
        Me.btnTransferOut = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.btnLogOff = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.menuSetting)
        Me.MenuItem1.MenuItems.Add(Me.menuManufactureHistory)
        Me.MenuItem1.MenuItems.Add(Me.menuExit)
        Me.MenuItem1.Text = "Menu"
        '
        'menuSetting
        '
        Me.menuSetting.Text = "Location Settings"
        '
        'menuManufactureHistory
        '
        Me.menuManufactureHistory.Text = "Manufacture History"
        '
        'menuExit
        '
        Me.menuExit.Text = "Exit"
        '
        'btnTransferIn
        '
        Me.btnTransferIn.Location = New System.Drawing.Point(3, 89)
        Me.btnTransferIn.Name = "btnTransferIn"
        Me.btnTransferIn.Size = New System.Drawing.Size(235, 34)
        Me.btnTransferIn.TabIndex = 2
        Me.btnTransferIn.Text = "1. Transfer In      ->"
        '
        'btnTransferOut
        '
        Me.btnTransferOut.Location = New System.Drawing.Point(3, 129)
        Me.btnTransferOut.Name = "btnTransferOut"
        Me.btnTransferOut.Size = New System.Drawing.Size(235, 34)
        Me.btnTransferOut.TabIndex = 1
        Me.btnTransferOut.Text = "2. Transfer Out    ->"
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeader.Location = New System.Drawing.Point(3, 5)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(234, 48)
        Me.lblHeader.Text = "Steel Tracking System Version 1.1"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnLogOff
        '
        Me.btnLogOff.Location = New System.Drawing.Point(3, 169)
        Me.btnLogOff.Name = "btnLogOff"
        Me.btnLogOff.Size = New System.Drawing.Size(235, 34)
        Me.btnLogOff.TabIndex = 4
        Me.btnLogOff.Text = "0. Log Off           ->"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.btnLogOff)
        Me.Controls.Add(Me.btnTransferOut)
        Me.Controls.Add(Me.btnTransferIn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmMain"
        Me.Text = "Main Menu"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnTransferIn As System.Windows.Forms.Button
    Friend WithEvents btnTransferOut As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuSetting As System.Windows.Forms.MenuItem
    Friend WithEvents menuManufactureHistory As System.Windows.Forms.MenuItem
    Friend WithEvents menuExit As System.Windows.Forms.MenuItem
    Friend WithEvents btnLogOff As System.Windows.Forms.Button
End Class
