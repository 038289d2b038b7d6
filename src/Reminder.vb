''' <summary>
''' Shows the reminder text from Form1 and offers either dismissal or a snooze. While it is open,
''' Form1.ReminderActive is "Active", and any close resets it to empty. ReminderTime and SnoozeText
''' are public fields that the caller reads after the form closes. A snooze fills them with a future
''' time and the current reminder text. OK followed by Yes clears them. OK followed by No, or
''' declining to replace an earlier snooze, leaves them unchanged.
''' </summary>
Public Class Reminder
    Public ReminderTime As String = ""
    Public SnoozeText As String = ""

    ''' <summary>
    ''' This runs on every way of closing, whether OK, snooze or the window's close box.
    ''' </summary>
    Private Sub Reminder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.ReminderActive = ""
    End Sub

    Private Sub Reminder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cmd_Snooze_Click matches these exact strings, so changing a label here needs the same
        ' change there.
        Dim snoozelist(3) As String
        With Cmb_Snooze
            snoozelist(0) = "5 Minutes"
            snoozelist(1) = "30 Minutes"
            snoozelist(2) = "1 Hour"
            snoozelist(3) = "1 Day"
            With .Items
                .Clear()
                .AddRange(snoozelist)
            End With
        End With
        Lbl_remind.Text = Form1.ReminderText
        Form1.ReminderActive = "Active"
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim response As MsgBoxResult
        ' Answering No keeps any earlier snooze time and text and still closes.
        Me.DialogResult = DialogResult.OK
        response = MsgBox("All Reminders will be cancelled. If you need to keep a previous reminder, click 'No'. Do you want to continue", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Welnoria AutoShutDown 2.0")
        If response = MsgBoxResult.Yes Then
            ReminderTime = ""
            SnoozeText = ""
        End If
        Me.Close()
    End Sub

    Private Sub Cmd_Snooze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Snooze.Click
        Dim response As MsgBoxResult
        If Cmb_Snooze.Text = "" Then
            MsgBox("Please select a snooze interval", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
            Exit Sub
        ElseIf ReminderTime <> "" Then
            response = MsgBox("A snooze Alarm '" + SnoozeText + "' has already been set to go off at " + ReminderTime + ". If you snooze now, you will lose the previous alarm. Do you want to continue?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Welnoria AutoShutDown 2.0")
            If response = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' ReminderTime holds the date converted to a string, so at 14:00 "5 Minutes" stores 14:05.
        ' Combo text matching no label sets nothing but still closes.
        If Cmb_Snooze.Text = "5 Minutes" Then
            ReminderTime = DateAdd(DateInterval.Minute, 5, Date.Now())
            SnoozeText = Lbl_remind.Text
        ElseIf Cmb_Snooze.Text = "30 Minutes" Then
            ReminderTime = DateAdd(DateInterval.Minute, 30, Date.Now())
            SnoozeText = Lbl_remind.Text
        ElseIf Cmb_Snooze.Text = "1 Hour" Then
            ReminderTime = DateAdd(DateInterval.Hour, 1, Date.Now())
            SnoozeText = Lbl_remind.Text
        ElseIf Cmb_Snooze.Text = "1 Day" Then
            ReminderTime = DateAdd(DateInterval.Day, 1, Date.Now())
            SnoozeText = Lbl_remind.Text
        End If
        Me.Close()

    End Sub



End Class
