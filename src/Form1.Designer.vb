<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _CmdSaS_1 As System.Windows.Forms.Button
	Public WithEvents _CmdSaS_0 As System.Windows.Forms.Button
	Public WithEvents TMCounter As System.Windows.Forms.Timer
	Public WithEvents TxtCount As System.Windows.Forms.TextBox
	Public WithEvents DtTime As AxMSComCtl2.AxDTPicker
	Public WithEvents CmbFunction As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _LblSaS_2 As System.Windows.Forms.Label
	Public WithEvents _LblSaS_1 As System.Windows.Forms.Label
	Public WithEvents _LblSaS_0 As System.Windows.Forms.Label
	Public WithEvents CmdSaS As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents LblSaS As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._CmdSaS_1 = New System.Windows.Forms.Button
        Me._CmdSaS_0 = New System.Windows.Forms.Button
        Me.TxtCount = New System.Windows.Forms.TextBox
        Me.CmbFunction = New System.Windows.Forms.ComboBox
        Me.TMCounter = New System.Windows.Forms.Timer(Me.components)
        Me.DtTime = New AxMSComCtl2.AxDTPicker
        Me.Label1 = New System.Windows.Forms.Label
        Me._LblSaS_2 = New System.Windows.Forms.Label
        Me._LblSaS_1 = New System.Windows.Forms.Label
        Me._LblSaS_0 = New System.Windows.Forms.Label
        Me.CmdSaS = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.LblSaS = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.SASNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Mnu_Status = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Restore = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Activate = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Schedule = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Register = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_About = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Quick = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuC_Shutdown = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuC_Restart = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuC_Hibernate = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuC_Suspend = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.SASMnu_File = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_Status = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_Restore = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_Schedule = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_About = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_Register = New System.Windows.Forms.ToolStripMenuItem
        Me.SASMnu_Read = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.DtTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdSaS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblSaS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMenuStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_CmdSaS_1
        '
        Me._CmdSaS_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdSaS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdSaS_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaS.SetIndex(Me._CmdSaS_1, CType(1, Short))
        Me._CmdSaS_1.Location = New System.Drawing.Point(192, 136)
        Me._CmdSaS_1.Name = "_CmdSaS_1"
        Me._CmdSaS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdSaS_1.Size = New System.Drawing.Size(129, 33)
        Me._CmdSaS_1.TabIndex = 4
        Me._CmdSaS_1.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me._CmdSaS_1, "Exit Program")
        Me._CmdSaS_1.UseVisualStyleBackColor = False
        '
        '_CmdSaS_0
        '
        Me._CmdSaS_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdSaS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdSaS_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaS.SetIndex(Me._CmdSaS_0, CType(0, Short))
        Me._CmdSaS_0.Location = New System.Drawing.Point(16, 136)
        Me._CmdSaS_0.Name = "_CmdSaS_0"
        Me._CmdSaS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdSaS_0.Size = New System.Drawing.Size(129, 33)
        Me._CmdSaS_0.TabIndex = 3
        Me._CmdSaS_0.Text = "Activate"
        Me.ToolTip1.SetToolTip(Me._CmdSaS_0, "Activate / De-Activate Program")
        Me._CmdSaS_0.UseVisualStyleBackColor = False
        '
        'TxtCount
        '
        Me.TxtCount.AcceptsReturn = True
        Me.TxtCount.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCount.Enabled = False
        Me.TxtCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCount.Location = New System.Drawing.Point(232, 56)
        Me.TxtCount.MaxLength = 0
        Me.TxtCount.Name = "TxtCount"
        Me.TxtCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCount.Size = New System.Drawing.Size(81, 20)
        Me.TxtCount.TabIndex = 2
        Me.TxtCount.Text = "1"
        Me.ToolTip1.SetToolTip(Me.TxtCount, "Enter value in minutes.")
        '
        'CmbFunction
        '
        Me.CmbFunction.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFunction.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFunction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFunction.Location = New System.Drawing.Point(80, 27)
        Me.CmbFunction.Name = "CmbFunction"
        Me.CmbFunction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFunction.Size = New System.Drawing.Size(233, 21)
        Me.CmbFunction.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.CmbFunction, "Select Function")
        '
        'TMCounter
        '
        Me.TMCounter.Interval = 1000
        '
        'DtTime
        '
        Me.DtTime.Location = New System.Drawing.Point(80, 56)
        Me.DtTime.Name = "DtTime"
        Me.DtTime.OcxState = CType(resources.GetObject("DtTime.OcxState"), System.Windows.Forms.AxHost.State)
        Me.DtTime.Size = New System.Drawing.Size(89, 25)
        Me.DtTime.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(289, 49)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Caution: This program can automatically shut down your PC at a time you specify. " & _
            "Please make sure all files have been saved as any unsaved files will be lost on s" & _
            "hut down."
        '
        '_LblSaS_2
        '
        Me._LblSaS_2.BackColor = System.Drawing.SystemColors.Control
        Me._LblSaS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSaS_2.Enabled = False
        Me._LblSaS_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSaS.SetIndex(Me._LblSaS_2, CType(2, Short))
        Me._LblSaS_2.Location = New System.Drawing.Point(16, 64)
        Me._LblSaS_2.Name = "_LblSaS_2"
        Me._LblSaS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSaS_2.Size = New System.Drawing.Size(33, 17)
        Me._LblSaS_2.TabIndex = 7
        Me._LblSaS_2.Text = "Time"
        '
        '_LblSaS_1
        '
        Me._LblSaS_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblSaS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSaS_1.Enabled = False
        Me._LblSaS_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSaS.SetIndex(Me._LblSaS_1, CType(1, Short))
        Me._LblSaS_1.Location = New System.Drawing.Point(176, 64)
        Me._LblSaS_1.Name = "_LblSaS_1"
        Me._LblSaS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSaS_1.Size = New System.Drawing.Size(49, 17)
        Me._LblSaS_1.TabIndex = 6
        Me._LblSaS_1.Text = "Minutes"
        '
        '_LblSaS_0
        '
        Me._LblSaS_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblSaS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSaS_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSaS.SetIndex(Me._LblSaS_0, CType(0, Short))
        Me._LblSaS_0.Location = New System.Drawing.Point(16, 35)
        Me._LblSaS_0.Name = "_LblSaS_0"
        Me._LblSaS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSaS_0.Size = New System.Drawing.Size(45, 17)
        Me._LblSaS_0.TabIndex = 5
        Me._LblSaS_0.Text = "Mode"
        '
        'SASNotifyIcon
        '
        Me.SASNotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.SASNotifyIcon.BalloonTipText = "Welnoria Auto Shut Down has been minimised but will still be available via thi" & _
            "s Icon. "
        Me.SASNotifyIcon.BalloonTipTitle = "Auto Shut Down Notification"
        Me.SASNotifyIcon.ContextMenuStrip = Me.CMenuStrip
        Me.SASNotifyIcon.Icon = CType(resources.GetObject("SASNotifyIcon.Icon"), System.Drawing.Icon)
        Me.SASNotifyIcon.Text = "Welnoria AutoShutDown 2.0"
        Me.SASNotifyIcon.Visible = True
        '
        'CMenuStrip
        '
        Me.CMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Status, Me.Mnu_Restore, Me.Mnu_Activate, Me.Mnu_Schedule, Me.Mnu_Register, Me.Mnu_About, Me.Mnu_Quick, Me.Mnu_Exit})
        Me.CMenuStrip.Name = "CMenuStrip"
        Me.CMenuStrip.Size = New System.Drawing.Size(136, 180)
        '
        'Mnu_Status
        '
        Me.Mnu_Status.Name = "Mnu_Status"
        Me.Mnu_Status.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_Status.Text = "S&tatus"
        '
        'Mnu_Restore
        '
        Me.Mnu_Restore.Name = "Mnu_Restore"
        Me.Mnu_Restore.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_Restore.Text = "&Hide"
        '
        'Mnu_Activate
        '
        Me.Mnu_Activate.Name = "Mnu_Activate"
        Me.Mnu_Activate.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_Activate.Text = "Activate"
        '
        'Mnu_Schedule
        '
        Me.Mnu_Schedule.Name = "Mnu_Schedule"
        Me.Mnu_Schedule.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_Schedule.Text = "&Schedule"
        '
        'Mnu_Register
        '
        Me.Mnu_Register.Name = "Mnu_Register"
        Me.Mnu_Register.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_Register.Text = "R&egister"
        '
        'Mnu_About
        '
        Me.Mnu_About.Name = "Mnu_About"
        Me.Mnu_About.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_About.Text = "A&bout"
        '
        'Mnu_Quick
        '
        Me.Mnu_Quick.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuC_Shutdown, Me.MnuC_Restart, Me.MnuC_Hibernate, Me.MnuC_Suspend})
        Me.Mnu_Quick.Name = "Mnu_Quick"
        Me.Mnu_Quick.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_Quick.Text = "Quick Links"
        '
        'MnuC_Shutdown
        '
        Me.MnuC_Shutdown.Name = "MnuC_Shutdown"
        Me.MnuC_Shutdown.Size = New System.Drawing.Size(132, 22)
        Me.MnuC_Shutdown.Text = "Shut Down"
        '
        'MnuC_Restart
        '
        Me.MnuC_Restart.Name = "MnuC_Restart"
        Me.MnuC_Restart.Size = New System.Drawing.Size(132, 22)
        Me.MnuC_Restart.Text = "Restart"
        '
        'MnuC_Hibernate
        '
        Me.MnuC_Hibernate.Name = "MnuC_Hibernate"
        Me.MnuC_Hibernate.Size = New System.Drawing.Size(132, 22)
        Me.MnuC_Hibernate.Text = "Hibernate"
        '
        'MnuC_Suspend
        '
        Me.MnuC_Suspend.Name = "MnuC_Suspend"
        Me.MnuC_Suspend.Size = New System.Drawing.Size(132, 22)
        Me.MnuC_Suspend.Text = "Suspend"
        '
        'Mnu_Exit
        '
        Me.Mnu_Exit.Name = "Mnu_Exit"
        Me.Mnu_Exit.Size = New System.Drawing.Size(135, 22)
        Me.Mnu_Exit.Text = "E&xit"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SASMnu_File, Me.SASMnu_Help})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(350, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "SASMenu"
        '
        'SASMnu_File
        '
        Me.SASMnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SASMnu_Status, Me.SASMnu_Restore, Me.SASMnu_Schedule, Me.SASMnu_Exit})
        Me.SASMnu_File.Name = "SASMnu_File"
        Me.SASMnu_File.Size = New System.Drawing.Size(54, 20)
        Me.SASMnu_File.Text = "&Action"
        '
        'SASMnu_Status
        '
        Me.SASMnu_Status.Name = "SASMnu_Status"
        Me.SASMnu_Status.Size = New System.Drawing.Size(152, 22)
        Me.SASMnu_Status.Text = "&Status"
        '
        'SASMnu_Restore
        '
        Me.SASMnu_Restore.Name = "SASMnu_Restore"
        Me.SASMnu_Restore.Size = New System.Drawing.Size(152, 22)
        Me.SASMnu_Restore.Text = "&Hide"
        '
        'SASMnu_Schedule
        '
        Me.SASMnu_Schedule.Name = "SASMnu_Schedule"
        Me.SASMnu_Schedule.Size = New System.Drawing.Size(152, 22)
        Me.SASMnu_Schedule.Text = "S&chedule"
        '
        'SASMnu_Exit
        '
        Me.SASMnu_Exit.Name = "SASMnu_Exit"
        Me.SASMnu_Exit.Size = New System.Drawing.Size(152, 22)
        Me.SASMnu_Exit.Text = "E&xit"
        '
        'SASMnu_Help
        '
        Me.SASMnu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SASMnu_About, Me.SASMnu_Register, Me.SASMnu_Read})
        Me.SASMnu_Help.Name = "SASMnu_Help"
        Me.SASMnu_Help.Size = New System.Drawing.Size(44, 20)
        Me.SASMnu_Help.Text = "&Help"
        '
        'SASMnu_About
        '
        Me.SASMnu_About.Name = "SASMnu_About"
        Me.SASMnu_About.Size = New System.Drawing.Size(117, 22)
        Me.SASMnu_About.Text = "&About"
        '
        'SASMnu_Register
        '
        Me.SASMnu_Register.Name = "SASMnu_Register"
        Me.SASMnu_Register.Size = New System.Drawing.Size(117, 22)
        Me.SASMnu_Register.Text = "&Register"
        '
        'SASMnu_Read
        '
        Me.SASMnu_Read.Name = "SASMnu_Read"
        Me.SASMnu_Read.Size = New System.Drawing.Size(117, 22)
        Me.SASMnu_Read.Text = "ReadMe"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(350, 187)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me._CmdSaS_1)
        Me.Controls.Add(Me._CmdSaS_0)
        Me.Controls.Add(Me.TxtCount)
        Me.Controls.Add(Me.DtTime)
        Me.Controls.Add(Me._LblSaS_2)
        Me.Controls.Add(Me.CmbFunction)
        Me.Controls.Add(Me._LblSaS_1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._LblSaS_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(356, 213)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(356, 213)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Welnoria AutoShutDown 2.0"
        CType(Me.DtTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdSaS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblSaS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMenuStrip.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents SASNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents CMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Mnu_Restore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Schedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Register As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Activate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Status As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SASMnu_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_Status As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_Restore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_Schedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_Register As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Quick As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuC_Shutdown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuC_Restart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuC_Hibernate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuC_Suspend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SASMnu_Read As System.Windows.Forms.ToolStripMenuItem
End Class
