''' <summary>
''' Lets the user edit up to five scheduled actions, each with an action, a date, a recurrence and
''' an optional file, and choose whether the program starts with Windows. Load fills the combo boxes
''' and copies the five slots from Form1's AValue1 to AValue5 into the controls. Mnu_Modify_Click
''' unlocks the slots for editing and Mnu_Set_Click saves them: it clears slots whose date has
''' passed, writes each slot to the registry after passing it through codeit, then copies the
''' controls back into Form1. Closing the form writes or removes the startup entry and can show a
''' reminder balloon on Form1's notify icon. Mnu_Set.Enabled doubles as the "unsaved edits" flag
''' that the handlers share.
''' </summary>
Public Class Frm_Schedule

    ''' <summary>
    ''' Runs on every close, including Mnu_Exit_Click. It asks before discarding unsaved edits,
    ''' locks the slot controls, stores the startup choice, and may prompt the user to activate.
    ''' Only Mnu_Set_Click copies slot values into Form1 or the registry, so edits made after the
    ''' last Set are not stored here.
    ''' </summary>
    Private Sub Frm_Schedule_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim StartupState As String = ""
        ' Mnu_Set is enabled only between Mnu_Modify_Click and Mnu_Set_Click, so an enabled Set
        ' item means the slots hold edits that have not been saved.
        If Me.Mnu_Set.Enabled Then
            Dim Answer As MsgBoxResult = MsgBox("Your Actions have not been set. If you close now, you will loose all modification. Do you want to close this form?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Welnoria AutoShutDown 2.0")
            ' Yes lets the close continue through the empty branch. Any other answer cancels the
            ' close and leaves the form open with its edits intact.
            If Answer = vbYes Then
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Puts the menus and all slot controls into the same locked state that Mnu_Set_Click
        ' leaves them in, so the form again needs Modify before any edit.
        Me.Mnu_Set.Enabled = False
        Me.Mnu_Modify.Enabled = True
        Me.Cmb_Action1.Enabled = False
        Me.Cmb_Action2.Enabled = False
        Me.Cmb_Action3.Enabled = False
        Me.Cmb_Action4.Enabled = False
        Me.Cmb_Action5.Enabled = False

        Me.DT_Date5.Enabled = False
        Me.Txt_File5.Enabled = False
        Me.Cmb_Rec5.Enabled = False
        Me.Cmd_Browse5.Enabled = False
        Me.DT_Date4.Enabled = False
        Me.Txt_File4.Enabled = False
        Me.Cmb_Rec4.Enabled = False

        Me.Cmd_Browse4.Enabled = False
        Me.DT_Date3.Enabled = False
        Me.Txt_File3.Enabled = False
        Me.Cmb_Rec3.Enabled = False
        Me.Cmd_Browse3.Enabled = False
        Me.DT_Date2.Enabled = False
        Me.Txt_File2.Enabled = False
        Me.Cmb_Rec2.Enabled = False
        Me.Cmd_Browse2.Enabled = False
        Me.DT_Date1.Enabled = False

        Me.Txt_File1.Enabled = False
        Me.Cmb_Rec1.Enabled = False
        Me.Cmd_Browse1.Enabled = False

        ' The path registered in the Run key is built from the running program's own folder.
        Dim Executable As String = Application.StartupPath + "\" + "Autoshutdown.exe"

        ' The startup choice is stored twice: as the Run key entry that Windows reads at logon,
        ' and as a 1/0 flag that Frm_Schedule_Load reads to set Check_Load.
        If Me.Check_Load.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "Auto Shut Down", Executable)
            StartupState = "Active"
            ' StartupState goes through codeit before it is written. The registry receives
            ' whatever the variable holds after that call.
            codeit(StartupState, "Code")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{58a871478e856b86b85}", StartupState)
            ' Frm_Schedule_Load compares this integer against 1, so it must stay 1 for active and
            ' 0 for inactive.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{58a871478f856b86b85}", 1) 'Value of 1 denotes active
        Else
            ' The Run key is opened writable because DeleteValue needs write access. Passing False
            ' to DeleteValue makes it return quietly when the entry does not exist, so unchecking
            ' twice does not throw.
            Using RunKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                RunKey.DeleteValue("Auto Shut Down", False)
            End Using
            StartupState = "In-Active"
            codeit(StartupState, "Code")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{58a871478e856b86b85}", StartupState)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{58a871478f856b86b85}", 0) 'Value of 0 denotes In-Active

        End If

        ' While Form1's menu item still reads "Activate", the saved schedule is not active yet. A
        ' balloon is shown for 3000 ms to remind the user, and NotifyStatus records why it was
        ' shown.
        If Form1.Mnu_Activate.Text = "Activate" Then
            Form1.NotifyStatus = "Activate"
            Form1.SASNotifyIcon.BalloonTipText = "Remember to click the 'Activate' button else your scheduled actions will not be performed." + vbLf + "If you want to activate now, please click here"
            Form1.SASNotifyIcon.Visible = True
            Form1.SASNotifyIcon.ShowBalloonTip(3000)
        End If

    End Sub

    ''' <summary>
    ''' Sets Check_Load from the stored flag, fills the ten combo boxes with fixed lists, then
    ''' copies Form1's five slots into the controls.
    ''' </summary>
    Private Sub Frm_Schedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Registry.GetValue returns the default 0 when the value is missing. It returns Nothing
        ' when the key is missing, and Nothing converts to 0 here. Either way a first run leaves
        ' Check_Load unchecked.
        Dim Check_Value As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{58a871478f856b86b85}", 0)
        If Check_Value = 1 Then
            Check_Load.Checked = True
        Else
            Check_Load.Checked = False
        End If

        ' VB array bounds are inclusive, so ActionNames(5) holds six entries, indices 0 to 5.
        Dim ActionNames(5) As String
        ' Holds six entries, indices 0 to 5, the same as ActionNames.
        Dim RecurrenceNames(5) As String

        ' The empty first entry is how a slot is left without an action. The SelectedIndexChanged
        ' handlers and Mnu_Set_Click treat empty text as an unused slot.
        ActionNames(0) = ""
        ActionNames(1) = "Shut Down"
        ActionNames(2) = "Restart"
        ActionNames(3) = "Hibernate"
        ActionNames(4) = "Run Program"
        ActionNames(5) = "Reminder"

        RecurrenceNames(0) = "Once"
        RecurrenceNames(1) = "Daily"
        RecurrenceNames(2) = "Weekly"
        RecurrenceNames(3) = "Weekday"
        RecurrenceNames(4) = "Monthly"
        RecurrenceNames(5) = "Yearly"

        ' Each list is cleared before AddRange, so loading the form again does not duplicate the
        ' items.
        With Me.Cmb_Rec1.Items
            .Clear()
            .AddRange(RecurrenceNames)
        End With

        With Me.Cmb_Rec2.Items
            .Clear()
            .AddRange(RecurrenceNames)
        End With

        With Me.Cmb_Rec3.Items
            .Clear()
            .AddRange(RecurrenceNames)
        End With

        With Me.Cmb_Rec4.Items
            .Clear()
            .AddRange(RecurrenceNames)
        End With

        With Me.Cmb_Rec5.Items
            .Clear()
            .AddRange(RecurrenceNames)
        End With

        With Me.Cmb_Action1.Items
            .Clear()
            .AddRange(ActionNames)
        End With

        With Me.Cmb_Action2.Items
            .Clear()
            .AddRange(ActionNames)
        End With

        With Me.Cmb_Action3.Items
            .Clear()
            .AddRange(ActionNames)
        End With

        With Me.Cmb_Action4.Items
            .Clear()
            .AddRange(ActionNames)
        End With

        With Me.Cmb_Action5.Items
            .Clear()
            .AddRange(ActionNames)
        End With

        ' Each recurrence box starts at "Once". The Form1 values assigned further down then
        ' replace that text.
        Me.Cmb_Rec1.Text = "Once"
        Me.Cmb_Rec2.Text = "Once"
        Me.Cmb_Rec3.Text = "Once"
        Me.Cmb_Rec4.Text = "Once"
        Me.Cmb_Rec5.Text = "Once"

      
        ' If setting Text selects a list item, the slot's SelectedIndexChanged handler runs. That
        ' handler enables the date, file and browse controls only while the action box itself is
        ' enabled.
        Me.Cmb_Action1.Text = Form1.AValue1.Action
        Me.Cmb_Action2.Text = Form1.AValue2.Action
        Me.Cmb_Action3.Text = Form1.AValue3.Action
        Me.Cmb_Action4.Text = Form1.AValue4.Action
        Me.Cmb_Action5.Text = Form1.AValue5.Action
        Me.DT_Date1.Value = Form1.AValue1.DateValue
        Me.DT_Date2.Value = Form1.AValue2.DateValue
        Me.DT_Date3.Value = Form1.AValue3.DateValue
        Me.DT_Date4.Value = Form1.AValue4.DateValue
        Me.DT_Date5.Value = Form1.AValue5.DateValue
        Me.Txt_File1.Text = Form1.AValue1.FileName
        Me.Txt_File2.Text = Form1.AValue2.FileName
        Me.Txt_File3.Text = Form1.AValue3.FileName
        Me.Txt_File4.Text = Form1.AValue4.FileName
        Me.Txt_File5.Text = Form1.AValue5.FileName

        ' Recurrence is restored last, after the "Once" defaults, so the Form1 value wins whenever
        ' it is set.
        Me.Cmb_Rec1.Text = Form1.AValue1.Recurrence
        Me.Cmb_Rec2.Text = Form1.AValue2.Recurrence
        Me.Cmb_Rec3.Text = Form1.AValue3.Recurrence
        Me.Cmb_Rec4.Text = Form1.AValue4.Recurrence
        Me.Cmb_Rec5.Text = Form1.AValue5.Recurrence
    End Sub

    Private Sub DT_Date4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DT_Date4.ValueChanged

    End Sub

    Private Sub Txt_File2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_File2.TextChanged

    End Sub

    ''' <summary>
    ''' Enables the slot-1 controls that fit the chosen action. For "Run Program" it enables the
    ''' date, recurrence, file box and Browse. For "Reminder" it enables the date, recurrence and
    ''' file box, but not Browse. For "Shut Down", "Restart" or "Hibernate" it enables only the date
    ''' and recurrence. An empty action, or a locked action box, disables all four.
    ''' </summary>
    Private Sub Cmb_Action1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Action1.SelectedIndexChanged
        ' Everything is disabled first. Switching from "Run Program" to "Shut Down" therefore
        ' turns off the file box and Browse that the earlier choice had enabled.
        Me.DT_Date1.Enabled = False
        Me.Txt_File1.Enabled = False
        Me.Cmb_Rec1.Enabled = False
        Me.Cmd_Browse1.Enabled = False
        ' The Enabled check keeps a locked slot locked when its text changes from code, as in Load
        ' or Mnu_Set_Click, rather than from the user.
        If Me.Cmb_Action1.Text <> "" And Me.Cmb_Action1.Enabled = True Then
            Me.DT_Date1.Enabled = True
            Me.Cmb_Rec1.Enabled = True
            If Me.Cmb_Action1.Text = "Run Program" Then
                Me.Txt_File1.Enabled = True
                Me.Cmd_Browse1.Enabled = True
            ElseIf Me.Cmb_Action1.Text = "Reminder" Then
                Me.Txt_File1.Enabled = True
            End If
        Else
            ' Repeats the reset from the top of the method, so an empty or locked action ends with
            ' all four controls disabled.
            Me.DT_Date1.Enabled = False
            Me.Txt_File1.Enabled = False
            Me.Cmb_Rec1.Enabled = False
            Me.Cmd_Browse1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rules as Cmb_Action1_SelectedIndexChanged, applied to the slot-2 controls.
    ''' </summary>
    Private Sub Cmb_Action2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Action2.SelectedIndexChanged
        Me.DT_Date2.Enabled = False
        Me.Txt_File2.Enabled = False
        Me.Cmb_Rec2.Enabled = False
        Me.Cmd_Browse2.Enabled = False
        If Me.Cmb_Action2.Text <> "" And Me.Cmb_Action2.Enabled = True Then
            Me.DT_Date2.Enabled = True
            Me.Cmb_Rec2.Enabled = True
            If Me.Cmb_Action2.Text = "Run Program" Then
                Me.Txt_File2.Enabled = True
                Me.Cmd_Browse2.Enabled = True
            ElseIf Me.Cmb_Action2.Text = "Reminder" Then
                Me.Txt_File2.Enabled = True
            End If
        Else
            Me.DT_Date2.Enabled = False
            Me.Txt_File2.Enabled = False
            Me.Cmb_Rec2.Enabled = False
            Me.Cmd_Browse2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rules as Cmb_Action1_SelectedIndexChanged, applied to the slot-3 controls.
    ''' </summary>
    Private Sub Cmb_Action3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Action3.SelectedIndexChanged
        Me.DT_Date3.Enabled = False
        Me.Txt_File3.Enabled = False
        Me.Cmb_Rec3.Enabled = False
        Me.Cmd_Browse3.Enabled = False
        If Me.Cmb_Action3.Text <> "" And Me.Cmb_Action3.Enabled = True Then
            Me.DT_Date3.Enabled = True
            Me.Cmb_Rec3.Enabled = True
            If Me.Cmb_Action3.Text = "Run Program" Then
                Me.Txt_File3.Enabled = True
                Me.Cmd_Browse3.Enabled = True
            ElseIf Me.Cmb_Action3.Text = "Reminder" Then
                Me.Txt_File3.Enabled = True
            End If
        Else
            Me.DT_Date3.Enabled = False
            Me.Txt_File3.Enabled = False
            Me.Cmb_Rec3.Enabled = False
            Me.Cmd_Browse3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rules as Cmb_Action1_SelectedIndexChanged, applied to the slot-4 controls.
    ''' </summary>
    Private Sub Cmb_Action4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Action4.SelectedIndexChanged
        Me.DT_Date4.Enabled = False
        Me.Txt_File4.Enabled = False
        Me.Cmb_Rec4.Enabled = False
        Me.Cmd_Browse4.Enabled = False
        If Me.Cmb_Action4.Text <> "" And Me.Cmb_Action4.Enabled = True Then
            Me.DT_Date4.Enabled = True
            Me.Cmb_Rec4.Enabled = True
            If Me.Cmb_Action4.Text = "Run Program" Then
                Me.Txt_File4.Enabled = True
                Me.Cmd_Browse4.Enabled = True
            ElseIf Me.Cmb_Action4.Text = "Reminder" Then
                Me.Txt_File4.Enabled = True
            End If
        Else
            Me.DT_Date4.Enabled = False
            Me.Txt_File4.Enabled = False
            Me.Cmb_Rec4.Enabled = False
            Me.Cmd_Browse4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enabling rules as Cmb_Action1_SelectedIndexChanged, applied to the slot-5 controls.
    ''' </summary>
    Private Sub Cmb_Action5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Action5.SelectedIndexChanged
        Me.DT_Date5.Enabled = False
        Me.Txt_File5.Enabled = False
        Me.Cmb_Rec5.Enabled = False
        Me.Cmd_Browse5.Enabled = False
        If Me.Cmb_Action5.Text <> "" And Me.Cmb_Action5.Enabled = True Then
            Me.DT_Date5.Enabled = True
            Me.Cmb_Rec5.Enabled = True
            If Me.Cmb_Action5.Text = "Run Program" Then
                Me.Txt_File5.Enabled = True
                Me.Cmd_Browse5.Enabled = True
            ElseIf Me.Cmb_Action5.Text = "Reminder" Then
                Me.Txt_File5.Enabled = True
            End If
        Else
            Me.DT_Date5.Enabled = False
            Me.Txt_File5.Enabled = False
            Me.Cmb_Rec5.Enabled = False
            Me.Cmd_Browse5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a file for slot 1. FileName is reset first and the dialog result is not
    ''' checked, so cancelling writes an empty string into Txt_File1.
    ''' </summary>
    Private Sub Cmd_Browse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Browse1.Click
        Me.OpenDialog.FileName = ""
        ' The filter string holds description|pattern pairs: six filters, ending with one for all
        ' files.
        Me.OpenDialog.Filter = "Application *.exe|*.exe|Web Page *.htm|*.htm|Text Files *.txt|*.txt|Word Files *.doc|*.doc|Excel Files *.xls|*.xls|All Files *.*|*.*"
        Me.OpenDialog.ShowDialog()
        Me.Txt_File1.Text = Me.OpenDialog.FileName
    End Sub

    ''' <summary>
    ''' Same as Cmd_Browse1_Click, but fills Txt_File2.
    ''' </summary>
    Private Sub Cmd_Browse2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Browse2.Click
        Me.OpenDialog.FileName = ""
        Me.OpenDialog.Filter = "Application *.exe|*.exe|Web Page *.htm|*.htm|Text Files *.txt|*.txt|Word Files *.doc|*.doc|Excel Files *.xls|*.xls|All Files *.*|*.*"
        Me.OpenDialog.ShowDialog()
        Me.Txt_File2.Text = Me.OpenDialog.FileName
    End Sub

    ''' <summary>
    ''' Same as Cmd_Browse1_Click, but fills Txt_File3.
    ''' </summary>
    Private Sub Cmd_Browse3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Browse3.Click
        Me.OpenDialog.FileName = ""
        Me.OpenDialog.Filter = "Application *.exe|*.exe|Web Page *.htm|*.htm|Text Files *.txt|*.txt|Word Files *.doc|*.doc|Excel Files *.xls|*.xls|All Files *.*|*.*"
        Me.OpenDialog.ShowDialog()
        Me.Txt_File3.Text = Me.OpenDialog.FileName
    End Sub

    ''' <summary>
    ''' Same as Cmd_Browse1_Click, but fills Txt_File4.
    ''' </summary>
    Private Sub Cmd_Browse4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Browse4.Click
        Me.OpenDialog.FileName = ""
        Me.OpenDialog.Filter = "Application *.exe|*.exe|Web Page *.htm|*.htm|Text Files *.txt|*.txt|Word Files *.doc|*.doc|Excel Files *.xls|*.xls|All Files *.*|*.*"
        Me.OpenDialog.ShowDialog()
        Me.Txt_File4.Text = Me.OpenDialog.FileName
    End Sub

    ''' <summary>
    ''' Same as Cmd_Browse1_Click, but fills Txt_File5.
    ''' </summary>
    Private Sub Cmd_Browse5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Browse5.Click
        Me.OpenDialog.FileName = ""
        Me.OpenDialog.Filter = "Application *.exe|*.exe|Web Page *.htm|*.htm|Text Files *.txt|*.txt|Word Files *.doc|*.doc|Excel Files *.xls|*.xls|All Files *.*|*.*"
        Me.OpenDialog.ShowDialog()
        Me.Txt_File5.Text = Me.OpenDialog.FileName
    End Sub

    Private Sub Mnu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Exit.Click
        ' Closing raises Frm_Schedule_FormClosing, which may ask to discard edits and may cancel
        ' the close.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enters edit mode. Each action box is enabled before its handler is called directly, because
    ''' the handler enables the dependent controls only when the action box is enabled. Calling each
    ''' handler brings the date, file and browse controls in line with the action the slot already
    ''' holds.
    ''' </summary>
    Private Sub Mnu_Modify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Modify.Click
        Cmb_Action1.Enabled = True
        Cmb_Action1_SelectedIndexChanged(Cmb_Action1, New System.EventArgs)
        Cmb_Action2.Enabled = True
        Cmb_Action2_SelectedIndexChanged(Cmb_Action2, New System.EventArgs)
        Cmb_Action3.Enabled = True
        Cmb_Action3_SelectedIndexChanged(Cmb_Action3, New System.EventArgs)
        Cmb_Action4.Enabled = True
        Cmb_Action4_SelectedIndexChanged(Cmb_Action4, New System.EventArgs)
        Cmb_Action5.Enabled = True
        Cmb_Action5_SelectedIndexChanged(Cmb_Action5, New System.EventArgs)
        ' Enabling Set marks the form as holding unsaved edits, which FormClosing checks.
        Mnu_Set.Enabled = True
        Mnu_Modify.Enabled = False

    End Sub

    ''' <summary>
    ''' Saves the schedule. It locks all controls, turns on startup when any slot has an action,
    ''' clears expired slots, and writes each slot to the registry. It then copies the controls into
    ''' Form1's AValue1 to AValue5. The registry writes come before the Form1 copy, and both read
    ''' the controls after the expired slots are cleared, so the two stores end up the same.
    ''' </summary>
    Private Sub Mnu_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Set.Click
        Mnu_Set.Enabled = False
        Mnu_Modify.Enabled = True
        Cmb_Action1.Enabled = False
        Cmb_Action2.Enabled = False
        Cmb_Action3.Enabled = False
        Cmb_Action4.Enabled = False
        Cmb_Action5.Enabled = False

        DT_Date5.Enabled = False
        Txt_File5.Enabled = False
        Cmb_Rec5.Enabled = False
        Cmd_Browse5.Enabled = False
        DT_Date4.Enabled = False
        Txt_File4.Enabled = False
        Cmb_Rec4.Enabled = False
        Cmd_Browse4.Enabled = False
        DT_Date3.Enabled = False
        Txt_File3.Enabled = False
        Cmb_Rec3.Enabled = False
        Cmd_Browse3.Enabled = False
        DT_Date2.Enabled = False
        Txt_File2.Enabled = False
        Cmb_Rec2.Enabled = False
        Cmd_Browse2.Enabled = False
        DT_Date1.Enabled = False

        Txt_File1.Enabled = False
        Cmb_Rec1.Enabled = False
        Cmd_Browse1.Enabled = False

      
        ' Any non-empty action ticks Check_Load. The Run key entry itself is only written later,
        ' when the form closes.
        If Me.Cmb_Action1.Text <> "" Or Me.Cmb_Action2.Text <> "" Or Me.Cmb_Action3.Text <> "" Or Me.Cmb_Action4.Text <> "" Or Me.Cmb_Action5.Text <> "" Then
            Me.Check_Load.Checked = True
        End If

        ' A slot whose date is at or before the current time is cleared, whatever its recurrence.
        ' For example, a Daily "Shut Down" slot dated one hour ago is saved with an empty action
        ' and "Once". Its date is left unchanged.
        If Now >= Me.DT_Date1.Value Then
            Form1.AValue1.Action = ""
            Form1.AValue1.FileName = ""
            Form1.AValue1.Recurrence = "Once"
            Me.Cmb_Action1.Text = ""
            Me.Txt_File1.Text = ""
            Me.Cmb_Rec1.Text = "Once"
        End If

        ' These four Object variables are reused for slots 2 to 5. Each one is reassigned from
        ' that slot's controls before it is passed on.
        Dim Action As Object = Me.Cmb_Action1.Text
        Dim Datex As Object
        Dim FName As Object = Me.Txt_File1.Text
        Dim Recx As Object = Me.Cmb_Rec1.Text

        Datex = Me.DT_Date1.Value

        ' Each value goes through codeit before it is stored. What gets written is the variable's
        ' content after the call.
        codeit(Datex, "Code")
        codeit(Action, "Code")
        codeit(FName, "Code")
        codeit(Recx, "Code")

        ' Each slot has its own subkey holding four values: action, date, file and recurrence. The
        ' value names repeat across slots. Registry paths are not case-sensitive, so the SOFTWARE
        ' and Software spellings address the same key, and SetValue creates the key if it does not
        ' exist.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58a871478e856b86b85}", Action)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58b871478e856b86b85}", Datex)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58c871478e856b86b85}", FName)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58d871478e856b86b85}", Recx)

        ' Slot 2 follows the same clear-if-expired, codeit, write sequence as slot 1, under its
        ' own subkey.
        If Now >= Me.DT_Date2.Value Then
            Form1.AValue2.Action = ""
            Form1.AValue2.FileName = ""
            Form1.AValue2.Recurrence = "Once"
            Me.Cmb_Action2.Text = ""
            Me.Txt_File2.Text = ""
            Me.Cmb_Rec2.Text = "Once"
        End If

        Action = Me.Cmb_Action2.Text
        FName = Me.Txt_File2.Text
        Recx = Me.Cmb_Rec2.Text

        Datex = Me.DT_Date2.Value

        codeit(Datex, "Code")
        codeit(Action, "Code")
        codeit(FName, "Code")
        codeit(Recx, "Code")

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58a871478e856b86b85}", Action)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58b871478e856b86b85}", Datex)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58c871478e856b86b85}", FName)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58d871478e856b86b85}", Recx)

        ' Slot 3 follows the same sequence under its own subkey.
        If Now >= Me.DT_Date3.Value Then
            Form1.AValue3.Action = ""
            Form1.AValue3.FileName = ""
            Form1.AValue3.Recurrence = "Once"
            Me.Cmb_Action3.Text = ""
            Me.Txt_File3.Text = ""
            Me.Cmb_Rec3.Text = "Once"
        End If

        Action = Me.Cmb_Action3.Text
        FName = Me.Txt_File3.Text
        Recx = Me.Cmb_Rec3.Text
        Datex = Me.DT_Date3.Value
        codeit(Datex, "Code")
        codeit(Action, "Code")
        codeit(FName, "Code")
        codeit(Recx, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58a871478e856b86b85}", Action)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58b871478e856b86b85}", Datex)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58c871478e856b86b85}", FName)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58d871478e856b86b85}", Recx)

        ' Slot 4 follows the same sequence under its own subkey.
        If Now >= Me.DT_Date4.Value Then
            Form1.AValue4.Action = ""
            Form1.AValue4.FileName = ""
            Form1.AValue4.Recurrence = "Once"
            Me.Cmb_Action4.Text = ""
            Me.Txt_File4.Text = ""
            Me.Cmb_Rec4.Text = "Once"
        End If

        Action = Me.Cmb_Action4.Text
        FName = Me.Txt_File4.Text
        Recx = Me.Cmb_Rec4.Text

        Datex = Me.DT_Date4.Value
        codeit(Datex, "Code")
        codeit(Action, "Code")
        codeit(FName, "Code")
        codeit(Recx, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58a871478e856b86b85}", Action)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58b871478e856b86b85}", Datex)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58c871478e856b86b85}", FName)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58d871478e856b86b85}", Recx)

        ' Slot 5 follows the same sequence under its own subkey.
        If Now >= Me.DT_Date5.Value Then
            Form1.AValue5.Action = ""
            Form1.AValue5.FileName = ""
            Form1.AValue5.Recurrence = "Once"
            Me.Cmb_Action5.Text = ""
            Me.Txt_File5.Text = ""
            Me.Cmb_Rec5.Text = "Once"
        End If

        Action = Me.Cmb_Action5.Text
        FName = Me.Txt_File5.Text
        Recx = Me.Cmb_Rec5.Text

        Datex = Me.DT_Date5.Value
        codeit(Datex, "Code")
        codeit(Action, "Code")
        codeit(FName, "Code")
        codeit(Recx, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58a871478e856b86b85}", Action)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58b871478e856b86b85}", Datex)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58c871478e856b86b85}", FName)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58d871478e856b86b85}", Recx)

        ' Form1 receives the values as they stand after the expired-slot clearing, which matches
        ' what was just written to the registry. This includes the dates, which the clearing left
        ' untouched.
        Form1.AValue1.Action = Cmb_Action1.Text
        Form1.AValue1.DateValue = DT_Date1.Value
        Form1.AValue1.FileName = Txt_File1.Text
        Form1.AValue1.Recurrence = Cmb_Rec1.Text
        Form1.AValue2.Action = Cmb_Action2.Text
        Form1.AValue2.DateValue = DT_Date2.Value
        Form1.AValue2.FileName = Txt_File2.Text
        Form1.AValue2.Recurrence = Cmb_Rec2.Text
        Form1.AValue3.Action = Cmb_Action3.Text
        Form1.AValue3.DateValue = DT_Date3.Value
        Form1.AValue3.FileName = Txt_File3.Text
        Form1.AValue3.Recurrence = Cmb_Rec3.Text
        Form1.AValue4.Action = Cmb_Action4.Text
        Form1.AValue4.DateValue = DT_Date4.Value
        Form1.AValue4.FileName = Txt_File4.Text
        Form1.AValue4.Recurrence = Cmb_Rec4.Text
        Form1.AValue5.Action = Cmb_Action5.Text
        Form1.AValue5.DateValue = DT_Date5.Value
        Form1.AValue5.FileName = Txt_File5.Text
        Form1.AValue5.Recurrence = Cmb_Rec5.Text
    End Sub

End Class
