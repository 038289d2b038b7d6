Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reminder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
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
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cmb_Snooze = New System.Windows.Forms.ComboBox
        Me.Lbl_Snooze = New System.Windows.Forms.Label
        Me.Lbl_remind = New System.Windows.Forms.Label
        Me.Cmd_Snooze = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(399, 159)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Dismiss"
        Me.ToolTip1.SetToolTip(Me.OK_Button, "Dismiss Alarm")
        '
        'Cmb_Snooze
        '
        Me.Cmb_Snooze.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Snooze.FormattingEnabled = True
        Me.Cmb_Snooze.Location = New System.Drawing.Point(76, 159)
        Me.Cmb_Snooze.Name = "Cmb_Snooze"
        Me.Cmb_Snooze.Size = New System.Drawing.Size(242, 21)
        Me.Cmb_Snooze.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Cmb_Snooze, "Snooze Interval")
        '
        'Lbl_Snooze
        '
        Me.Lbl_Snooze.AutoSize = True
        Me.Lbl_Snooze.Location = New System.Drawing.Point(12, 167)
        Me.Lbl_Snooze.Name = "Lbl_Snooze"
        Me.Lbl_Snooze.Size = New System.Drawing.Size(43, 13)
        Me.Lbl_Snooze.TabIndex = 2
        Me.Lbl_Snooze.Text = "Snooze"
        '
        'Lbl_remind
        '
        Me.Lbl_remind.Location = New System.Drawing.Point(13, 19)
        Me.Lbl_remind.Name = "Lbl_remind"
        Me.Lbl_remind.Size = New System.Drawing.Size(453, 124)
        Me.Lbl_remind.TabIndex = 3
        Me.Lbl_remind.Text = "Reminder"
        Me.ToolTip1.SetToolTip(Me.Lbl_remind, "Reminder Text")
        '
        'Cmd_Snooze
        '
        Me.Cmd_Snooze.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cmd_Snooze.Location = New System.Drawing.Point(324, 159)
        Me.Cmd_Snooze.Name = "Cmd_Snooze"
        Me.Cmd_Snooze.Size = New System.Drawing.Size(67, 23)
        Me.Cmd_Snooze.TabIndex = 0
        Me.Cmd_Snooze.Text = "Snooze"
        Me.ToolTip1.SetToolTip(Me.Cmd_Snooze, "Sets the reminder to popup at selected interval")
        '
        'Reminder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 194)
        Me.Controls.Add(Me.Lbl_remind)
        Me.Controls.Add(Me.Lbl_Snooze)
        Me.Controls.Add(Me.Cmb_Snooze)
        Me.Controls.Add(Me.Cmd_Snooze)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Reminder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Welnoria Reminder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cmb_Snooze As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Snooze As System.Windows.Forms.Label
    Friend WithEvents Lbl_remind As System.Windows.Forms.Label
    Friend WithEvents Cmd_Snooze As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
