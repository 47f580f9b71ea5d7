<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLocationSetting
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnShowLocationList = New System.Windows.Forms.Button
        Me.chkIsManufactory = New System.Windows.Forms.CheckBox
        Me.txtLocationGUID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtLocationCode = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtLocation
        '
        Me.txtLocation.Enabled = False
        Me.txtLocation.Location = New System.Drawing.Point(19, 76)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(179, 21)
        Me.txtLocation.TabIndex = 32
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 18)
        Me.Label3.Text = "Current Location:"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(95, 129)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(70, 30)
        Me.btnClose.TabIndex = 66
        Me.btnClose.Text = "Close"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(19, 129)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 30)
        Me.btnSave.TabIndex = 67
        Me.btnSave.Text = "Save"
        '
        'btnShowLocationList
        '
        Me.btnShowLocationList.Location = New System.Drawing.Point(204, 76)
        Me.btnShowLocationList.Name = "btnShowLocationList"
        Me.btnShowLocationList.Size = New System.Drawing.Size(21, 21)
        Me.btnShowLocationList.TabIndex = 68
        Me.btnShowLocationList.Text = "i"
        '
        'chkIsManufactory
        '
        Me.chkIsManufactory.Enabled = False
        Me.chkIsManufactory.Location = New System.Drawing.Point(19, 103)
        Me.chkIsManufactory.Name = "chkIsManufactory"
        Me.chkIsManufactory.Size = New System.Drawing.Size(121, 20)
        Me.chkIsManufactory.TabIndex = 69
        Me.chkIsManufactory.Text = "Is Manufactory?"
        '
        'txtLocationGUID
        '
        Me.txtLocationGUID.Enabled = False
        Me.txtLocationGUID.Location = New System.Drawing.Point(19, 165)
        Me.txtLocationGUID.Name = "txtLocationGUID"
        Me.txtLocationGUID.Size = New System.Drawing.Size(179, 21)
        Me.txtLocationGUID.TabIndex = 70
        Me.txtLocationGUID.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 33)
        Me.Label1.Text = "Click i Button > Select Location From The List"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(5, 38)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(230, 1)
        '
        'txtLocationCode
        '
        Me.txtLocationCode.Enabled = False
        Me.txtLocationCode.Location = New System.Drawing.Point(19, 192)
        Me.txtLocationCode.Name = "txtLocationCode"
        Me.txtLocationCode.Size = New System.Drawing.Size(179, 21)
        Me.txtLocationCode.TabIndex = 72
        Me.txtLocationCode.Visible = False
        '
        'frmLocationSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtLocationCode)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLocationGUID)
        Me.Controls.Add(Me.chkIsManufactory)
        Me.Controls.Add(Me.btnShowLocationList)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.Label3)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmLocationSetting"
        Me.Text = "Settings"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnShowLocationList As System.Windows.Forms.Button
    Friend WithEvents chkIsManufactory As System.Windows.Forms.CheckBox
    Friend WithEvents txtLocationGUID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtLocationCode As System.Windows.Forms.TextBox

End Class
