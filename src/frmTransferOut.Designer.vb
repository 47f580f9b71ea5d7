<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferOut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.menuMainMenu = New System.Windows.Forms.MenuItem
        Me.menuLogOff = New System.Windows.Forms.MenuItem
        Me.menuExit = New System.Windows.Forms.MenuItem
        Me.menuClose = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnShowToLocationList = New System.Windows.Forms.Button
        Me.txtToLocation = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnShowSetting = New System.Windows.Forms.Button
        Me.txtFromLocation = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.gridItem = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn6 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnHistory = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtPipeCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.menuClose)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.menuMainMenu)
        Me.MenuItem1.MenuItems.Add(Me.menuLogOff)
        Me.MenuItem1.MenuItems.Add(Me.menuExit)
        Me.MenuItem1.Text = "Menu"
        '
        'menuMainMenu
        '
        Me.menuMainMenu.Text = "Main Menu"
        '
        'menuLogOff
        '
        Me.menuLogOff.Text = "Log Off"
        '
        'menuExit
        '
        Me.menuExit.Text = "Exit"
        '
        'menuClose
        '
        Me.menuClose.Text = "Close"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.btnShowToLocationList)
        Me.Panel1.Controls.Add(Me.txtToLocation)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnShowSetting)
        Me.Panel1.Controls.Add(Me.txtFromLocation)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.gridItem)
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Controls.Add(Me.btnHistory)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.txtPipeCode)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 268)
        '
        'btnShowToLocationList
        '
        Me.btnShowToLocationList.Location = New System.Drawing.Point(216, 33)
        Me.btnShowToLocationList.Name = "btnShowToLocationList"
        Me.btnShowToLocationList.Size = New System.Drawing.Size(21, 21)
        Me.btnShowToLocationList.TabIndex = 4
        Me.btnShowToLocationList.Text = "i"
        '
        'txtToLocation
        '
        Me.txtToLocation.Enabled = False
        Me.txtToLocation.Location = New System.Drawing.Point(81, 33)
        Me.txtToLocation.Name = "txtToLocation"
        Me.txtToLocation.Size = New System.Drawing.Size(129, 21)
        Me.txtToLocation.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 18)
        Me.Label4.Text = "To Location:"
        '
        'btnShowSetting
        '
        Me.btnShowSetting.Location = New System.Drawing.Point(216, 6)
        Me.btnShowSetting.Name = "btnShowSetting"
        Me.btnShowSetting.Size = New System.Drawing.Size(21, 21)
        Me.btnShowSetting.TabIndex = 2
        Me.btnShowSetting.Text = "i"
        '
        'txtFromLocation
        '
        Me.txtFromLocation.Enabled = False
        Me.txtFromLocation.Location = New System.Drawing.Point(81, 6)
        Me.txtFromLocation.Name = "txtFromLocation"
        Me.txtFromLocation.Size = New System.Drawing.Size(129, 21)
        Me.txtFromLocation.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 18)
        Me.Label3.Text = "Src Location:"
        '
        'gridItem
        '
        Me.gridItem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.gridItem.Location = New System.Drawing.Point(3, 123)
        Me.gridItem.Name = "gridItem"
        Me.gridItem.Size = New System.Drawing.Size(234, 142)
        Me.gridItem.TabIndex = 24
        Me.gridItem.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn3)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn1)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn5)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn4)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn2)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn6)
        Me.DataGridTableStyle1.MappingName = "tbItem"
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "Pipe Transaction ID"
        Me.DataGridTextBoxColumn3.MappingName = "Pipe Transaction ID"
        Me.DataGridTextBoxColumn3.Width = 0
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "Pipe #"
        Me.DataGridTextBoxColumn1.MappingName = "Item"
        Me.DataGridTextBoxColumn1.Width = 100
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = ""
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.HeaderText = "Status"
        Me.DataGridTextBoxColumn5.MappingName = "Condition"
        Me.DataGridTextBoxColumn5.Width = 60
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "To Location"
        Me.DataGridTextBoxColumn4.MappingName = "To Location"
        Me.DataGridTextBoxColumn4.Width = 120
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = "dd/MM/yyyy"
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Date"
        Me.DataGridTextBoxColumn2.MappingName = "Date"
        Me.DataGridTextBoxColumn2.Width = 80
        '
        'DataGridTextBoxColumn6
        '
        Me.DataGridTextBoxColumn6.Format = ""
        Me.DataGridTextBoxColumn6.FormatInfo = Nothing
        Me.DataGridTextBoxColumn6.HeaderText = "Mode Of Failure"
        Me.DataGridTextBoxColumn6.MappingName = "ModeOfFailure"
        Me.DataGridTextBoxColumn6.Width = 200
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(3, 92)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(73, 25)
        Me.btnRemove.TabIndex = 10
        Me.btnRemove.Text = "Remove"
        '
        'btnHistory
        '
        Me.btnHistory.Location = New System.Drawing.Point(163, 92)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(73, 25)
        Me.btnHistory.TabIndex = 12
        Me.btnHistory.Text = "History"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(82, 92)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 25)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "Save"
        '
        'txtPipeCode
        '
        Me.txtPipeCode.Location = New System.Drawing.Point(81, 65)
        Me.txtPipeCode.Name = "txtPipeCode"
        Me.txtPipeCode.Size = New System.Drawing.Size(156, 21)
        Me.txtPipeCode.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 18)
        Me.Label2.Text = "Pipe #:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(5, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(231, 1)
        '
        'frmTransferOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmTransferOut"
        Me.Text = "Transfer Out"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gridItem As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnHistory As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtPipeCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents btnShowSetting As System.Windows.Forms.Button
    Friend WithEvents txtFromLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnShowToLocationList As System.Windows.Forms.Button
    Friend WithEvents txtToLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents menuMainMenu As System.Windows.Forms.MenuItem
    Friend WithEvents menuLogOff As System.Windows.Forms.MenuItem
    Friend WithEvents menuExit As System.Windows.Forms.MenuItem
    Friend WithEvents menuClose As System.Windows.Forms.MenuItem
    Friend WithEvents DataGridTextBoxColumn5 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn6 As System.Windows.Forms.DataGridTextBoxColumn
End Class
