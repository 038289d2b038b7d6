<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Schedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Schedule))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FMenuStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Modify = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Set = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.DT_Date1 = New System.Windows.Forms.DateTimePicker()
        Me.DT_Date2 = New System.Windows.Forms.DateTimePicker()
        Me.DT_Date3 = New System.Windows.Forms.DateTimePicker()
        Me.DT_Date4 = New System.Windows.Forms.DateTimePicker()
        Me.DT_Date5 = New System.Windows.Forms.DateTimePicker()
        Me.Txt_File1 = New System.Windows.Forms.TextBox()
        Me.Txt_File2 = New System.Windows.Forms.TextBox()
        Me.Txt_File3 = New System.Windows.Forms.TextBox()
        Me.Txt_File4 = New System.Windows.Forms.TextBox()
        Me.Txt_File5 = New System.Windows.Forms.TextBox()
        Me.Cmd_Browse1 = New System.Windows.Forms.Button()
        Me.Cmd_Browse2 = New System.Windows.Forms.Button()
        Me.Cmd_Browse3 = New System.Windows.Forms.Button()
        Me.Cmd_Browse4 = New System.Windows.Forms.Button()
        Me.Cmd_Browse5 = New System.Windows.Forms.Button()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lbl_File = New System.Windows.Forms.Label()
        Me.Cmb_Rec1 = New System.Windows.Forms.ComboBox()
        Me.Cmb_Rec2 = New System.Windows.Forms.ComboBox()
        Me.Cmb_Rec3 = New System.Windows.Forms.ComboBox()
        Me.Cmb_Rec5 = New System.Windows.Forms.ComboBox()
        Me.Lbl_Recurrence = New System.Windows.Forms.Label()
        Me.Cmb_Action1 = New System.Windows.Forms.ComboBox()
        Me.Cmb_Action2 = New System.Windows.Forms.ComboBox()
        Me.Cmb_Action3 = New System.Windows.Forms.ComboBox()
        Me.Cmb_Action4 = New System.Windows.Forms.ComboBox()
        Me.Cmb_Action5 = New System.Windows.Forms.ComboBox()
        Me.Lbl_Action = New System.Windows.Forms.Label()
        Me.Lbl_Date = New System.Windows.Forms.Label()
        Me.Cmb_Rec4 = New System.Windows.Forms.ComboBox()
        Me.Check_Load = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FMenuStrip})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(613, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FMenuStrip
        '
        Me.FMenuStrip.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Modify, Me.Mnu_Set, Me.Mnu_Exit})
        Me.FMenuStrip.Name = "FMenuStrip"
        Me.FMenuStrip.Size = New System.Drawing.Size(37, 20)
        Me.FMenuStrip.Text = "&File"
        '
        'Mnu_Modify
        '
        Me.Mnu_Modify.Name = "Mnu_Modify"
        Me.Mnu_Modify.Size = New System.Drawing.Size(112, 22)
        Me.Mnu_Modify.Text = "&Modify"

        '
        'Mnu_Set
        '
        Me.Mnu_Set.Enabled = False
        Me.Mnu_Set.Name = "Mnu_Set"
        Me.Mnu_Set.Size = New System.Drawing.Size(112, 22)
        Me.Mnu_Set.Text = "&Set"

        '
        'Mnu_Exit
        '
        Me.Mnu_Exit.Name = "Mnu_Exit"
        Me.Mnu_Exit.Size = New System.Drawing.Size(112, 22)
        Me.Mnu_Exit.Text = "E&xit"
        '
        'DT_Date1
        '
        Me.DT_Date1.Enabled = False
        Me.DT_Date1.CustomFormat = "dd/MM/yy HH:mm:ss"
        Me.DT_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DT_Date1.Location = New System.Drawing.Point(163, 61)
        Me.DT_Date1.Name = "DT_Date1"
        Me.DT_Date1.Size = New System.Drawing.Size(117, 20)
        Me.DT_Date1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.DT_Date1, "Select Time and Date")
        '
        'DT_Date2
        '
        Me.DT_Date2.Enabled = False
        Me.DT_Date2.CustomFormat = "dd/MM/yy HH:mm:ss"
        Me.DT_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DT_Date2.Location = New System.Drawing.Point(163, 88)
        Me.DT_Date2.Name = "DT_Date2"
        Me.DT_Date2.Size = New System.Drawing.Size(117, 20)
        Me.DT_Date2.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.DT_Date2, "Select Time and Date")
        '
        'DT_Date3
        '
        Me.DT_Date3.Enabled = False
        Me.DT_Date3.CustomFormat = "dd/MM/yy HH:mm:ss"
        Me.DT_Date3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DT_Date3.Location = New System.Drawing.Point(163, 115)
        Me.DT_Date3.Name = "DT_Date3"
        Me.DT_Date3.Size = New System.Drawing.Size(117, 20)
        Me.DT_Date3.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.DT_Date3, "Select Time and Date")
        '
        'DT_Date4
        '
        Me.DT_Date4.Enabled = False
        Me.DT_Date4.CustomFormat = "dd/MM/yy HH:mm:ss"
        Me.DT_Date4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DT_Date4.Location = New System.Drawing.Point(163, 142)
        Me.DT_Date4.Name = "DT_Date4"
        Me.DT_Date4.Size = New System.Drawing.Size(117, 20)
        Me.DT_Date4.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.DT_Date4, "Select Time and Date")
        '
        'DT_Date5
        '
        Me.DT_Date5.Enabled = False
        Me.DT_Date5.CustomFormat = "dd/MM/yy HH:mm:ss"
        Me.DT_Date5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DT_Date5.Location = New System.Drawing.Point(163, 169)
        Me.DT_Date5.Name = "DT_Date5"
        Me.DT_Date5.Size = New System.Drawing.Size(117, 20)
        Me.DT_Date5.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.DT_Date5, "Select Time and Date")
        '
        'Txt_File1
        '
        Me.Txt_File1.Enabled = False
        Me.Txt_File1.Location = New System.Drawing.Point(284, 62)
        Me.Txt_File1.Name = "Txt_File1"
        Me.Txt_File1.Size = New System.Drawing.Size(144, 20)
        Me.Txt_File1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Txt_File1, "Enter Reminder Text, Filename or Web Address. File Name can include document, mus" & _
        "ic and video files")
        '
        'Txt_File2
        '
        Me.Txt_File2.Enabled = False
        Me.Txt_File2.Location = New System.Drawing.Point(284, 88)
        Me.Txt_File2.Name = "Txt_File2"
        Me.Txt_File2.Size = New System.Drawing.Size(144, 20)
        Me.Txt_File2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Txt_File2, "Enter Reminder Text, Filename or Web Address. File Name can include document, mus" & _
        "ic and video files")
        '
        'Txt_File3
        '
        Me.Txt_File3.Enabled = False
        Me.Txt_File3.Location = New System.Drawing.Point(284, 115)
        Me.Txt_File3.Name = "Txt_File3"
        Me.Txt_File3.Size = New System.Drawing.Size(144, 20)
        Me.Txt_File3.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Txt_File3, "Enter Reminder Text, Filename or Web Address. File Name can include document, mus" & _
        "ic and video files")
        '
        'Txt_File4
        '
        Me.Txt_File4.Enabled = False
        Me.Txt_File4.Location = New System.Drawing.Point(284, 142)
        Me.Txt_File4.Name = "Txt_File4"
        Me.Txt_File4.Size = New System.Drawing.Size(144, 20)
        Me.Txt_File4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Txt_File4, "Enter Reminder Text, Filename or Web Address. File Name can include document, mus" & _
        "ic and video files")
        '
        'Txt_File5
        '
        Me.Txt_File5.Enabled = False
        Me.Txt_File5.Location = New System.Drawing.Point(284, 169)
        Me.Txt_File5.Name = "Txt_File5"
        Me.Txt_File5.Size = New System.Drawing.Size(144, 20)
        Me.Txt_File5.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Txt_File5, "Enter Reminder Text, Filename or Web Address. File Name can include document, mus" & _
        "ic and video files")
        '
        'Cmd_Browse1
        '
        Me.Cmd_Browse1.Enabled = False
        Me.Cmd_Browse1.Location = New System.Drawing.Point(516, 59)
        Me.Cmd_Browse1.Name = "Cmd_Browse1"
        Me.Cmd_Browse1.Size = New System.Drawing.Size(64, 19)
        Me.Cmd_Browse1.TabIndex = 4
        Me.Cmd_Browse1.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.Cmd_Browse1, "Browse for File")
        Me.Cmd_Browse1.UseVisualStyleBackColor = True
        '
        'Cmd_Browse2
        '
        Me.Cmd_Browse2.Enabled = False
        Me.Cmd_Browse2.Location = New System.Drawing.Point(516, 87)
        Me.Cmd_Browse2.Name = "Cmd_Browse2"
        Me.Cmd_Browse2.Size = New System.Drawing.Size(64, 19)
        Me.Cmd_Browse2.TabIndex = 4
        Me.Cmd_Browse2.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.Cmd_Browse2, "Browse for File")
        Me.Cmd_Browse2.UseVisualStyleBackColor = True
        '
        'Cmd_Browse3
        '
        Me.Cmd_Browse3.Enabled = False
        Me.Cmd_Browse3.Location = New System.Drawing.Point(516, 114)
        Me.Cmd_Browse3.Name = "Cmd_Browse3"
        Me.Cmd_Browse3.Size = New System.Drawing.Size(64, 19)
        Me.Cmd_Browse3.TabIndex = 4
        Me.Cmd_Browse3.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.Cmd_Browse3, "Browse for File")
        Me.Cmd_Browse3.UseVisualStyleBackColor = True
        '
        'Cmd_Browse4
        '
        Me.Cmd_Browse4.Enabled = False
        Me.Cmd_Browse4.Location = New System.Drawing.Point(516, 141)
        Me.Cmd_Browse4.Name = "Cmd_Browse4"
        Me.Cmd_Browse4.Size = New System.Drawing.Size(64, 19)
        Me.Cmd_Browse4.TabIndex = 4
        Me.Cmd_Browse4.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.Cmd_Browse4, "Browse for File")
        Me.Cmd_Browse4.UseVisualStyleBackColor = True
        '
        'Cmd_Browse5
        '
        Me.Cmd_Browse5.Enabled = False
        Me.Cmd_Browse5.Location = New System.Drawing.Point(516, 168)
        Me.Cmd_Browse5.Name = "Cmd_Browse5"
        Me.Cmd_Browse5.Size = New System.Drawing.Size(64, 19)
        Me.Cmd_Browse5.TabIndex = 4
        Me.Cmd_Browse5.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.Cmd_Browse5, "Browse for File")
        Me.Cmd_Browse5.UseVisualStyleBackColor = True
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        Me.OpenDialog.Title = "Please Select Program Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(281, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Action"
        '
        'Lbl_File
        '
        Me.Lbl_File.AutoSize = True
        Me.Lbl_File.Location = New System.Drawing.Point(281, 40)
        Me.Lbl_File.Name = "Lbl_File"
        Me.Lbl_File.Size = New System.Drawing.Size(136, 13)
        Me.Lbl_File.TabIndex = 5
        Me.Lbl_File.Text = "File Name / Website / Text"
        '
        'Cmb_Rec1
        '
        Me.Cmb_Rec1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Rec1.Enabled = False
        Me.Cmb_Rec1.FormattingEnabled = True
        Me.Cmb_Rec1.Location = New System.Drawing.Point(434, 60)
        Me.Cmb_Rec1.Name = "Cmb_Rec1"
        Me.Cmb_Rec1.Size = New System.Drawing.Size(76, 21)
        Me.Cmb_Rec1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Cmb_Rec1, "Select Recurrence")
        '
        'Cmb_Rec2
        '
        Me.Cmb_Rec2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Rec2.Enabled = False
        Me.Cmb_Rec2.FormattingEnabled = True
        Me.Cmb_Rec2.Location = New System.Drawing.Point(434, 87)
        Me.Cmb_Rec2.Name = "Cmb_Rec2"
        Me.Cmb_Rec2.Size = New System.Drawing.Size(76, 21)
        Me.Cmb_Rec2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Cmb_Rec2, "Select Recurrence")
        '
        'Cmb_Rec3
        '
        Me.Cmb_Rec3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Rec3.Enabled = False
        Me.Cmb_Rec3.FormattingEnabled = True
        Me.Cmb_Rec3.Location = New System.Drawing.Point(434, 114)
        Me.Cmb_Rec3.Name = "Cmb_Rec3"
        Me.Cmb_Rec3.Size = New System.Drawing.Size(76, 21)
        Me.Cmb_Rec3.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Cmb_Rec3, "Select Recurrence")
        '
        'Cmb_Rec5
        '
        Me.Cmb_Rec5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Rec5.Enabled = False
        Me.Cmb_Rec5.FormattingEnabled = True
        Me.Cmb_Rec5.Location = New System.Drawing.Point(434, 168)
        Me.Cmb_Rec5.Name = "Cmb_Rec5"
        Me.Cmb_Rec5.Size = New System.Drawing.Size(76, 21)
        Me.Cmb_Rec5.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Cmb_Rec5, "Select Recurrence")
        '
        'Lbl_Recurrence
        '
        Me.Lbl_Recurrence.AutoSize = True
        Me.Lbl_Recurrence.Location = New System.Drawing.Point(431, 40)
        Me.Lbl_Recurrence.Name = "Lbl_Recurrence"
        Me.Lbl_Recurrence.Size = New System.Drawing.Size(63, 13)
        Me.Lbl_Recurrence.TabIndex = 5
        Me.Lbl_Recurrence.Text = "Recurrence"
        '
        'Cmb_Action1
        '
        Me.Cmb_Action1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Action1.Enabled = False
        Me.Cmb_Action1.FormattingEnabled = True
        Me.Cmb_Action1.Location = New System.Drawing.Point(39, 60)
        Me.Cmb_Action1.Name = "Cmb_Action1"
        Me.Cmb_Action1.Size = New System.Drawing.Size(118, 21)
        Me.Cmb_Action1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Cmb_Action1, "Select Action")
        '
        'Cmb_Action2
        '
        Me.Cmb_Action2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Action2.Enabled = False
        Me.Cmb_Action2.FormattingEnabled = True
        Me.Cmb_Action2.Location = New System.Drawing.Point(39, 87)
        Me.Cmb_Action2.Name = "Cmb_Action2"
        Me.Cmb_Action2.Size = New System.Drawing.Size(118, 21)
        Me.Cmb_Action2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Cmb_Action2, "Select Action")
        '
        'Cmb_Action3
        '
        Me.Cmb_Action3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Action3.Enabled = False
        Me.Cmb_Action3.FormattingEnabled = True
        Me.Cmb_Action3.Location = New System.Drawing.Point(39, 114)
        Me.Cmb_Action3.Name = "Cmb_Action3"
        Me.Cmb_Action3.Size = New System.Drawing.Size(118, 21)
        Me.Cmb_Action3.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Cmb_Action3, "Select Action")
        '
        'Cmb_Action4
        '
        Me.Cmb_Action4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Action4.Enabled = False
        Me.Cmb_Action4.FormattingEnabled = True
        Me.Cmb_Action4.Location = New System.Drawing.Point(39, 141)
        Me.Cmb_Action4.Name = "Cmb_Action4"
        Me.Cmb_Action4.Size = New System.Drawing.Size(118, 21)
        Me.Cmb_Action4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Cmb_Action4, "Select Action")
        '
        'Cmb_Action5
        '
        Me.Cmb_Action5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Action5.Enabled = False
        Me.Cmb_Action5.FormattingEnabled = True
        Me.Cmb_Action5.Location = New System.Drawing.Point(39, 168)
        Me.Cmb_Action5.Name = "Cmb_Action5"
        Me.Cmb_Action5.Size = New System.Drawing.Size(118, 21)
        Me.Cmb_Action5.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Cmb_Action5, "Select Action")
        '
        'Lbl_Action
        '
        Me.Lbl_Action.AutoSize = True
        Me.Lbl_Action.Location = New System.Drawing.Point(41, 40)
        Me.Lbl_Action.Name = "Lbl_Action"
        Me.Lbl_Action.Size = New System.Drawing.Size(37, 13)
        Me.Lbl_Action.TabIndex = 5
        Me.Lbl_Action.Text = "Action"
        '
        'Lbl_Date
        '
        Me.Lbl_Date.AutoSize = True
        Me.Lbl_Date.Location = New System.Drawing.Point(160, 40)
        Me.Lbl_Date.Name = "Lbl_Date"
        Me.Lbl_Date.Size = New System.Drawing.Size(30, 13)
        Me.Lbl_Date.TabIndex = 5
        Me.Lbl_Date.Text = "Date"
        '
        'Cmb_Rec4
        '
        Me.Cmb_Rec4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Rec4.Enabled = False
        Me.Cmb_Rec4.FormattingEnabled = True
        Me.Cmb_Rec4.Location = New System.Drawing.Point(434, 141)
        Me.Cmb_Rec4.Name = "Cmb_Rec4"
        Me.Cmb_Rec4.Size = New System.Drawing.Size(76, 21)
        Me.Cmb_Rec4.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Cmb_Rec4, "Select Recurrence")
        '
        'Check_Load
        '
        Me.Check_Load.AutoSize = True
        Me.Check_Load.Location = New System.Drawing.Point(39, 195)
        Me.Check_Load.Name = "Check_Load"
        Me.Check_Load.Size = New System.Drawing.Size(230, 17)
        Me.Check_Load.TabIndex = 6
        Me.Check_Load.Text = "Load on Windows Startup (Recommended)"
        Me.ToolTip1.SetToolTip(Me.Check_Load, "Allows program to load at windows start up")
        Me.Check_Load.UseVisualStyleBackColor = True
        '
        'Frm_Schedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 218)
        Me.Controls.Add(Me.Check_Load)
        Me.Controls.Add(Me.Lbl_Recurrence)
        Me.Controls.Add(Me.Lbl_File)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Lbl_Date)
        Me.Controls.Add(Me.Lbl_Action)
        Me.Controls.Add(Me.Cmd_Browse5)
        Me.Controls.Add(Me.Cmd_Browse4)
        Me.Controls.Add(Me.Cmd_Browse3)
        Me.Controls.Add(Me.Cmd_Browse2)
        Me.Controls.Add(Me.Cmd_Browse1)
        Me.Controls.Add(Me.Txt_File5)
        Me.Controls.Add(Me.Txt_File4)
        Me.Controls.Add(Me.Txt_File3)
        Me.Controls.Add(Me.Txt_File2)
        Me.Controls.Add(Me.Txt_File1)
        Me.Controls.Add(Me.DT_Date5)
        Me.Controls.Add(Me.DT_Date4)
        Me.Controls.Add(Me.DT_Date3)
        Me.Controls.Add(Me.DT_Date2)
        Me.Controls.Add(Me.DT_Date1)
        Me.Controls.Add(Me.Cmb_Rec5)
        Me.Controls.Add(Me.Cmb_Rec4)
        Me.Controls.Add(Me.Cmb_Action5)
        Me.Controls.Add(Me.Cmb_Rec3)
        Me.Controls.Add(Me.Cmb_Action4)
        Me.Controls.Add(Me.Cmb_Rec2)
        Me.Controls.Add(Me.Cmb_Action3)
        Me.Controls.Add(Me.Cmb_Rec1)
        Me.Controls.Add(Me.Cmb_Action2)
        Me.Controls.Add(Me.Cmb_Action1)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Schedule"
        Me.ShowInTaskbar = False
        Me.Text = "Schedule Actions"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FMenuStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Modify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Set As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DT_Date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DT_Date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DT_Date3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DT_Date4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DT_Date5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_File1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_File2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_File3 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_File4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_File5 As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Browse1 As System.Windows.Forms.Button
    Friend WithEvents Cmd_Browse2 As System.Windows.Forms.Button
    Friend WithEvents Cmd_Browse3 As System.Windows.Forms.Button
    Friend WithEvents Cmd_Browse4 As System.Windows.Forms.Button
    Friend WithEvents Cmd_Browse5 As System.Windows.Forms.Button
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_File As System.Windows.Forms.Label
    Friend WithEvents Cmb_Rec1 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Rec2 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Rec3 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Rec5 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Recurrence As System.Windows.Forms.Label
    Friend WithEvents Cmb_Action1 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Action2 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Action3 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Action4 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Action5 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Action As System.Windows.Forms.Label
    Friend WithEvents Lbl_Date As System.Windows.Forms.Label
    Friend WithEvents Cmb_Rec4 As System.Windows.Forms.ComboBox
    Friend WithEvents Check_Load As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
