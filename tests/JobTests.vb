Imports System.ComponentModel
Imports System.IO
Imports ASD20
Imports Microsoft.Win32
Imports Program = ASD20.My.MyProject

''' <summary>One test for each job of the program, through its own forms.</summary>
Public Class JobTests
    ''' <summary>
    ''' The current user's Run key, whose entries Windows starts at logon; the schedule tests expect
    ''' the program's own entry to be added or removed there.
    ''' </summary>
    Private Const RunKey As String = "HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' Builds a slot already one minute overdue, so the next tick finds it due. FileName stays
    ''' empty for actions that take no file. DateValue goes through CStr, which drops fractions of a
    ''' second, so callers read it back with CDate before they compare dates.
    ''' </summary>
    Private Shared Function Due(ByVal Action As String, ByVal Recurrence As String, Optional ByVal FileName As String = "") As Form1.Avalue
        Return New Form1.Avalue With {.Action = Action, .FileName = FileName, .DateValue = CStr(Now.AddMinutes(-1)), .Recurrence = Recurrence}
    End Function

    ''' <summary>
    ''' The first CmdSaS button toggles between Activate and De-Activate, so this helper activates
    ''' only from the stopped state; calling it while active would deactivate.
    ''' </summary>
    Private Shared Sub Activate(ByVal Mode As String)
        Main.CmbFunction.Text = Mode
        Main.CmdSaS(0).PerformClick()
    End Sub

    <Fact>
    Public Sub StartsWithModesAndStoresTheExpiryDate()
        Ui.Run(Sub()
                   Start()
                   Assert.True(Main.Visible)
                   ' The blank first entry means no function is chosen, which leaves both inputs
                   ' disabled.
                   Assert.Equal(New Object() {" ", "Fixed Time", "Relative Time", "Schedule Function"}, Main.CmbFunction.Items.Cast(Of Object).ToArray())
                   ' On a first start, the value under this name must be today plus fifteen days,
                   ' and the tray balloon must quote the same date as CStr formats it.
                   Assert.Equal(Today.AddDays(15), CDate(Stored("{48a878478e846b86a67}")))
                   Assert.StartsWith("This product will expire on " & CStr(Today.AddDays(15)), Main.SASNotifyIcon.BalloonTipText)
                   Assert.True(Main.SASMnu_Register.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExpiredTrialExitsUnlessRegistered()
        Ui.Run(Sub()
                   ' Yesterday's date, encoded in place by codeit and written under the name the
                   ' first test reads, makes the trial already expired when the program starts.
                   Dim Expired As String = CStr(Today.AddDays(-1))
                   codeit(Expired, "Code")
                   Registry.SetValue(Key, "{48a878478e846b86a67}", Expired)
                   Dim Program1 As Form1 = Nothing
                   ' Start runs inside the lambda, so the form is captured in Program1 for
                   ' AssertEnded. Answering No to the expiry prompt must end the program.
                   Dim Texts = Answer(Sub() Program1 = Start(), Box("No"))
                   Assert.StartsWith("Product Expired.", Texts.Single())
                   AssertEnded(Program1)
                   ' On the way out, the program leaves a stamp from today under slot 5.
                   Assert.Equal(Today, CDate(Stored("{58b871478e856b86b85}", Slot(5))).Date)

                   ' Answering Yes tries the web page and that fails. The registration dialog is
                   ' then cancelled. The message texts come back in order, so index 1 is the web
                   ' failure and index 2 is the exit notice.
                   Texts = Answer(Sub() Program1 = Start(), Box("Yes"), Box("OK"), Dialog(Of Reg_Form)(Sub(Dialog1) Dialog1.Cmd_Cancel.PerformClick()), Box("OK"))
                   Assert.StartsWith("Unable to load web page.", Texts(1))
                   Assert.Equal("Invalid Key. Program will now exit", Texts(2))
                   AssertEnded(Program1)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationShowsTheCodeAndRefusesWrongKeys()
        Ui.Run(Sub()
                   Start()
                   Dim Code As String = ""
                   ' Two boxes come before the registration dialog. Inside it, an 11-digit key and
                   ' then a 15-digit all-zero key are both tried, and the third message must be
                   ' the key refusal.
                   Dim Texts = Answer(Sub() Main.SASMnu_Register.PerformClick(), Box("OK"), Box("OK"),
                                      Dialog(Of Reg_Form)(Sub(Dialog1)
                                                              Code = Dialog1.Text1.Text
                                                              Dialog1.Text2.Text = "12345678901"
                                                              Dialog1.Cmd_Reg.PerformClick()
                                                              Dialog1.Text2.Text = "000000000000000"
                                                              Dialog1.Cmd_Reg.PerformClick()
                                                          End Sub), Box("OK"))
                   ' The code shown in the dialog has the same fifteen-digit form that KeyMan
                   ' generates, and it is persisted under its own name.
                   Assert.Matches("^[0-9]{15}$", Code)
                   Assert.Equal(Code, Stored("{59a878478e846b86b22}"))
                   Assert.Equal("Invalid Key", Texts(2))
                   ' A refused key leaves the marker "Invalid" in the store, and the dialog must
                   ' be closed afterwards.
                   Assert.Equal("Invalid", Stored("{48a878478e846b86b85}"))
                   Assert.False(Program.Forms.Reg_Form.Visible)

                   ' The code is made once: the balloon's way in shows the same one.
                   Main.NotifyStatus = "Expire"
                   ' With NotifyStatus set to "Expire", a balloon click opens registration. The
                   ' dialog must show the code already stored, which proves the code is not
                   ' generated again.
                   Answer(Sub() Raise(Main.SASNotifyIcon, "OnBalloonTipClicked"), Box("OK"), Box("OK"),
                          Dialog(Of Reg_Form)(Sub(Dialog1)
                                                  Assert.Equal(Code, Dialog1.Text1.Text)
                                                  Dialog1.Close()
                                              End Sub))
               End Sub)
    End Sub

    <Fact>
    Public Sub EachModeUnlocksItsInputAndSetsTheTick()
        Ui.Run(Sub()
                   Start()
                   Main.CmbFunction.Text = "Fixed Time"
                   ' Fixed Time enables only the picker and ticks every 1000 ms. Relative Time
                   ' enables only the minutes box and ticks every 60000 ms, so each tick is one
                   ' minute of count-down.
                   Assert.Equal({True, False, 1000}, {Main.DtTime.Enabled, Main.TxtCount.Enabled, Main.TMCounter.Interval})
                   Main.CmbFunction.Text = "Relative Time"
                   Assert.Equal({False, True, 60000}, {Main.DtTime.Enabled, Main.TxtCount.Enabled, Main.TMCounter.Interval})
                   Main.CmbFunction.Text = "Schedule Function"
                   ' Schedule Function disables both inputs, ticks every second and announces
                   ' itself in the balloon.
                   Assert.Equal({False, False, 1000}, {Main.DtTime.Enabled, Main.TxtCount.Enabled, Main.TMCounter.Interval})
                   Assert.StartsWith("Schedule Function has been selected.", Main.SASNotifyIcon.BalloonTipText)
                   Main.CmbFunction.Text = " "
                   Assert.Equal({False, False}, {Main.DtTime.Enabled, Main.TxtCount.Enabled})
               End Sub)
    End Sub

    <Fact>
    Public Sub ActivateChecksTheInputsLocksThemAndDeActivateKeepsTheMinutes()
        Ui.Run(Sub()
                   Start()
                   Dim Click As Action = Sub() Main.CmdSaS(0).PerformClick()
                   ' With no function chosen, activation is refused with a prompt.
                   Assert.Equal("Please select a function", Answer(Click, Box("OK")).Single())
                   Main.CmbFunction.Text = "Relative Time"
                   Main.TxtCount.Text = ""
                   ' An empty minutes box and "0" are both refused, and the timer stays off.
                   Assert.Equal("Please enter a valid time and try again", Answer(Click, Box("OK")).Single())
                   Main.TxtCount.Text = "0"
                   Assert.Equal("Please enter a valid time and try again", Answer(Click, Box("OK")).Single())
                   Assert.False(Main.TMCounter.Enabled)
                   ' Fixed Time ignores the empty minutes box, so activation succeeds. The second
                   ' click deactivates again, so the next part starts from the stopped state.
                   Main.CmbFunction.Text = "Fixed Time"
                   Main.TxtCount.Text = ""
                   Click()
                   Assert.Equal("De-Activate", Main.CmdSaS(0).Text)
                   Click()

                   Main.CmbFunction.Text = "Relative Time"
                   Main.TxtCount.Text = "5"
                   ' The menu item activates just as the button does. Every input, the mode combo
                   ' included, is locked, the timer runs, and both captions switch.
                   Main.Mnu_Activate.PerformClick()
                   Assert.Equal({False, False, False, True}, {Main.TxtCount.Enabled, Main.CmbFunction.Enabled, Main.DtTime.Enabled, Main.TMCounter.Enabled})
                   ' The title gains " (Active)", and the tray tooltip mirrors the title in both
                   ' states.
                   Assert.EndsWith(" (Active)", Main.Text)
                   Assert.Equal(Main.Text, Main.SASNotifyIcon.Text)
                   Assert.Equal({"De-Activate", "De-Activate"}, {Main.CmdSaS(0).Text, Main.Mnu_Activate.Text})

                   ' One minute-tick turns 5 into 4. Deactivating keeps the 4 rather than
                   ' restoring 5. Only the minutes box is unlocked again, because the mode is
                   ' still Relative Time.
                   Raise(Main.TMCounter, "OnTick")
                   Click()
                   Assert.Equal({True, False, False}, {Main.TxtCount.Enabled, Main.DtTime.Enabled, Main.TMCounter.Enabled})
                   Assert.Equal("4", Main.TxtCount.Text)
                   Assert.Equal("Activate", Main.CmdSaS(0).Text)
                   Assert.Equal(Main.Text, Main.SASNotifyIcon.Text)
                   Assert.DoesNotContain("(Active)", Main.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MinutesBoxRejectsTextZeroAndTooLarge()
        Ui.Run(Sub()
                   Start()
                   Main.CmbFunction.Text = "Relative Time"
                   ' Each pair holds an input and the start of the message it must raise.
                   ' 2147483648 is one more than Int32.MaxValue, so 2147483647, checked below, is
                   ' the largest accepted count.
                   For Each Wrong In {({"abc", "Wrong data type."}), ({"0", "Unable to begin count-down."}), ({"2147483648", "Value is too large."})}
                       Main.TxtCount.Text = Wrong(0)
                       Dim Leaving As New CancelEventArgs
                       Assert.StartsWith(Wrong(1), Answer(Sub() Raise(Main.TxtCount, "OnValidating", Leaving), Box("OK")).Single())
                       ' Setting Cancel on the Validating arguments keeps focus in the box, which
                       ' is how a bad value is held back.
                       Assert.True(Leaving.Cancel, Wrong(0))
                   Next
                   Main.TxtCount.Text = "2147483647"
                   Dim Right As New CancelEventArgs
                   Raise(Main.TxtCount, "OnValidating", Right)
                   Assert.False(Right.Cancel)
               End Sub)
    End Sub

    <Fact>
    Public Sub CountDownShutsDownAtZero()
        Ui.Run(Sub()
                   Dim Program1 As Form1 = Start()
                   Main.CmbFunction.Text = "Relative Time"
                   Main.TxtCount.Text = "2"
                   Main.CmdSaS(0).PerformClick()
                   ' With 2 minutes set, the first tick leaves 1 and asks for no exit. The second
                   ' tick reaches zero and must issue exactly one forced power-off request, end
                   ' the program and stamp slot 1 with today.
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal("1", Main.TxtCount.Text)
                   Assert.Equal("", ExitRequests())
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal("ExitWindowsEx EWX_FORCE EWX_POWEROFF" & vbLf, ExitRequests())
                   AssertEnded(Program1)
                   Assert.Equal(Today, CDate(Stored("{58b871478e856b86b85}", Slot(1))).Date)
               End Sub)
    End Sub

    <Fact>
    Public Sub FixedTimeShutsDownAtThePickersTime()
        Ui.Run(Sub()
                   Dim Program1 As Form1 = Start()
                   Activate("Fixed Time")
                   ' DtTime's type derives from DateTimePicker, so Value carries the date as well
                   ' as the time, and an hour ahead is simply not yet due.
                   Dim Picker As DateTimePicker = Main.DtTime
                   Picker.Value = Now.AddHours(1)
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal("", ExitRequests())
                   ' Set and tick fall in one second but for a rare second's turn between them.
                   For Attempt = 1 To 3
                       Picker.Value = Now
                       Raise(Main.TMCounter, "OnTick")
                       ' The loop stops at the first request, because the assertion below expects
                       ' exactly one request line.
                       If ExitRequests() <> "" Then Exit For
                   Next
                   Assert.Equal("ExitWindowsEx EWX_FORCE EWX_POWEROFF" & vbLf, ExitRequests())
                   AssertEnded(Program1)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScheduleIsEditedSetStoredAndRemindsToActivate()
        Ui.Run(Sub()
                   Start()
                   Main.CmbFunction.Text = "Schedule Function"
                   Dim Texts = Answer(Sub() Main.SASMnu_Schedule.PerformClick(),
                                      Dialog(Of Frm_Schedule)(Sub(Schedule)
                                                                  ' The schedule dialog opens read-only until Modify
                                                                  ' is clicked.
                                                                  Assert.False(Schedule.Cmb_Action1.Enabled)
                                                                  Schedule.Mnu_Modify.PerformClick()
                                                                  ' Each action enables only the inputs it uses. Run
                                                                  ' Program enables date, recurrence, file and browse.
                                                                  ' Reminder enables the text box but not browse.
                                                                  ' Restart enables date and recurrence but no file.
                                                                  Schedule.Cmb_Action1.Text = "Run Program"
                                                                  Assert.Equal({True, True, True, True}, {Schedule.DT_Date1.Enabled, Schedule.Cmb_Rec1.Enabled, Schedule.Txt_File1.Enabled, Schedule.Cmd_Browse1.Enabled})
                                                                  Schedule.Cmb_Action2.Text = "Reminder"
                                                                  Assert.Equal({True, False}, {Schedule.Txt_File2.Enabled, Schedule.Cmd_Browse2.Enabled})
                                                                  Schedule.Cmb_Action3.Text = "Restart"
                                                                  Assert.Equal({True, True, False}, {Schedule.DT_Date3.Enabled, Schedule.Cmb_Rec3.Enabled, Schedule.Txt_File3.Enabled})
                                                                  ' The browse button opens the file chooser, which
                                                                  ' the named responder answers with /bin/true.
                                                                  Schedule.Cmd_Browse1.PerformClick()
                                                                  Schedule.DT_Date1.Value = Now.AddHours(1)
                                                                  Schedule.Cmb_Rec1.Text = "Weekly"
                                                                  ' Closing with unsaved edits raises the single "not
                                                                  ' been set" prompt, and answering No keeps the
                                                                  ' dialog open.
                                                                  Schedule.Close()
                                                                  Assert.True(Schedule.Visible)
                                                                  ' Set locks the rows again and ticks the
                                                                  ' load-at-startup box. That box goes with the Run
                                                                  ' entry and the "Active" value checked below.
                                                                  Schedule.Mnu_Set.PerformClick()
                                                                  Assert.False(Schedule.Cmb_Action1.Enabled Or Schedule.Txt_File1.Enabled)
                                                                  Assert.True(Schedule.Check_Load.Checked)
                                                                  Schedule.Close()
                                                              End Sub),
                                      Named("DialogForm", Sub(Chooser) Pick(Program.Forms.Frm_Schedule.OpenDialog, "/bin/true")),
                                      Box("No"))
                   Assert.StartsWith("Your Actions have not been set.", Texts.Single())
                   ' Slot 1 is kept both in memory and in its stored slot. Row 3 was given no date
                   ' ahead of now, so it stores empty, which matches the rule that Set clears a
                   ' row already due.
                   Assert.Equal({"Run Program", "/bin/true", "Weekly"}, {Main.AValue1.Action, Main.AValue1.FileName, Main.AValue1.Recurrence})
                   Assert.Equal({"Run Program", "/bin/true", "Weekly"}, {Stored("{58a871478e856b86b85}", Slot(1)), Stored("{58c871478e856b86b85}", Slot(1)), Stored("{58d871478e856b86b85}", Slot(1))})
                   Assert.Equal("", Stored("{58a871478e856b86b85}", Slot(3)))
                   Assert.EndsWith("\Autoshutdown.exe", Registry.GetValue(RunKey, "Auto Shut Down", ""))
                   Assert.Equal("Active", Stored("{58a871478e856b86b85}"))
                   Assert.StartsWith("Remember to click the 'Activate' button", Main.SASNotifyIcon.BalloonTipText)

                   ' Clicking the balloon that reminds the user to activate also activates
                   ' Schedule Function: the button turns to De-Activate and the timer runs.
                   Raise(Main.SASNotifyIcon, "OnBalloonTipClicked")
                   Assert.Equal("De-Activate", Main.CmdSaS(0).Text)
                   Assert.True(Main.TMCounter.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScheduleFiresTheFirstDueSlotEachTick()
        Ui.Run(Sub()
                   Dim Program1 As Form1 = Start()
                   ' The temp name is deleted so the marker starts absent. The shell script
                   ' recreates it, and chmod makes the script executable.
                   Dim Marker As String = Path.GetTempFileName()
                   File.Delete(Marker)
                   Dim Script As String = Marker & ".sh"
                   File.WriteAllText(Script, "#!/bin/sh" & vbLf & "touch " & Marker & vbLf)
                   Process.Start("chmod", "+x " & Script).WaitForExit()
                   Main.AValue1 = Due("Run Program", "Daily", Script)
                   Dim Fired As Date = CDate(Main.AValue1.DateValue)
                   Main.AValue2 = Due("Restart", "Once")
                   Activate("Schedule Function")

                   ' Only slot 1 fires on this tick. Its Daily date moves exactly one day and no
                   ' exit is asked, while slot 2 waits for the next tick.
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal(Fired.AddDays(1), CDate(Main.AValue1.DateValue))
                   Assert.Equal("", ExitRequests())
                   Dim Waited As Stopwatch = Stopwatch.StartNew()
                   ' The program is started without waiting, so the marker is polled every 50 ms
                   ' for up to 10 seconds.
                   While Not File.Exists(Marker) And Waited.Elapsed.TotalSeconds < 10
                       Threading.Thread.Sleep(50)
                   End While
                   Assert.True(File.Exists(Marker))

                   ' The second tick fires the Restart slot. It issues one forced reboot, ends the
                   ' program and stores slot 2 empty, because the slot recurs Once.
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal("ExitWindowsEx EWX_FORCE EWX_REBOOT" & vbLf, ExitRequests())
                   AssertEnded(Program1)
                   Assert.Equal("", Stored("{58a871478e856b86b85}", Slot(2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReminderSnoozesComesBackAndIsDismissed()
        Ui.Run(Sub()
                   Start()
                   Dim Reminder1 As Reminder = Program.Forms.Reminder
                   Main.AValue1 = Due("Reminder", "Once", "Call the office")
                   Activate("Schedule Function")
                   Dim Texts = Answer(Sub() Raise(Main.TMCounter, "OnTick"),
                                      Dialog(Of Reminder)(Sub(Dialog1)
                                                              Assert.Equal("Call the office", Dialog1.Lbl_remind.Text)
                                                              ' The first Snooze click with no interval chosen
                                                              ' gives the only message box. The second click
                                                              ' snoozes five minutes.
                                                              Dialog1.Cmd_Snooze.PerformClick()
                                                              Dialog1.Cmb_Snooze.Text = "5 Minutes"
                                                              Dialog1.Cmd_Snooze.PerformClick()
                                                          End Sub), Box("OK"))
                   Assert.Equal("Please select a snooze interval", Texts.Single())
                   ' The snooze time is stored through CStr, which drops fractions of a second.
                   ' For example, a click at 10:00:00.4 stores 10:05:00, while Now.AddMinutes(5)
                   ' at the check may be 10:05:00.5, hence the one-minute range.
                   Assert.InRange(CDate(Reminder1.ReminderTime), Now.AddMinutes(4), Now.AddMinutes(5))
                   Assert.Equal("Call the office", Reminder1.SnoozeText)

                   ' A second reminder's snooze asks before it replaces the pending one.
                   Main.AValue2 = Due("Reminder", "Once", "Water the plants")
                   ' A snooze of one day while another snooze is pending asks first. Answering Yes
                   ' replaces both the text and the time.
                   Texts = Answer(Sub() Raise(Main.TMCounter, "OnTick"),
                                  Dialog(Of Reminder)(Sub(Dialog1)
                                                          Dialog1.Cmb_Snooze.Text = "1 Day"
                                                          Dialog1.Cmd_Snooze.PerformClick()
                                                      End Sub), Box("Yes"))
                   Assert.StartsWith("A snooze Alarm 'Call the office' has already been set", Texts.Single())
                   Assert.Equal("Water the plants", Reminder1.SnoozeText)
                   Assert.InRange(CDate(Reminder1.ReminderTime), Now.AddDays(1).AddMinutes(-1), Now.AddDays(1))

                   ' When due, the snooze comes back in any active mode.
                   Main.CmdSaS(0).PerformClick()
                   Main.TxtCount.Text = "100"
                   Activate("Relative Time")
                   ' Moving the snooze time a minute into the past makes it due on the next tick.
                   ' Snoozing again for 30 minutes keeps the same text.
                   Reminder1.ReminderTime = CStr(Now.AddMinutes(-1))
                   Texts = Answer(Sub() Raise(Main.TMCounter, "OnTick"),
                                  Dialog(Of Reminder)(Sub(Dialog1)
                                                          Assert.Equal("Water the plants", Dialog1.Lbl_remind.Text)
                                                          Dialog1.Cmb_Snooze.Text = "30 Minutes"
                                                          Dialog1.Cmd_Snooze.PerformClick()
                                                      End Sub))
                   Assert.Equal("Water the plants", Reminder1.SnoozeText)
                   ' OK on a directly shown reminder asks whether to cancel all reminders. Yes
                   ' empties both the pending time and the text.
                   Texts = Answer(Sub() Reminder1.ShowDialog(), Dialog(Of Reminder)(Sub(Dialog1) Dialog1.OK_Button.PerformClick()), Box("Yes"))
                   Assert.StartsWith("All Reminders will be cancelled.", Texts.Single())
                   Assert.Equal({"", ""}, {Reminder1.ReminderTime, Reminder1.SnoozeText})
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusListsTheSlotsAndItsClickOpensTheSchedule()
        Ui.Run(Sub()
                   Start()
                   Main.AValue3 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = CStr(#1/2/2030 7:30:00 AM#), .Recurrence = "Weekly"}
                   Main.SASMnu_Status.PerformClick()
                   ' The status balloon lists slots by number, one per line, as "number. date:
                   ' action: recurrence".
                   Assert.Contains(vbLf & "3. " & CStr(#1/2/2030 7:30:00 AM#) & ": Hibernate: Weekly" & vbLf, Main.SASNotifyIcon.BalloonTipText)
                   ' Clicking the balloon after the status listing opens the schedule dialog, not
                   ' registration.
                   Answer(Sub() Raise(Main.SASNotifyIcon, "OnBalloonTipClicked"), Dialog(Of Frm_Schedule)(Sub(Schedule) Schedule.Close()))
               End Sub)
    End Sub

    <Fact>
    Public Sub HideAndRestoreSwitchBothCaptions()
        Ui.Run(Sub()
                   Start()
                   ' Both captions must switch together, whichever of the four ways hides or
                   ' restores the window.
                   Dim Captions As Func(Of String()) = Function() {Main.Mnu_Restore.Text, Main.SASMnu_Restore.Text}
                   Main.SASMnu_Restore.PerformClick()
                   Assert.False(Main.Visible)
                   Assert.Equal({"&Restore", "&Restore"}, Captions())
                   Assert.Contains("has been Hidden", Main.SASNotifyIcon.BalloonTipText)
                   Raise(Main.SASNotifyIcon, "OnBalloonTipClicked")
                   Assert.True(Main.Visible)
                   Assert.Equal({"&Hide", "&Hide"}, Captions())
                   Raise(Main, "OnDoubleClick")
                   Assert.False(Main.Visible)
                   Assert.Equal({"&Restore", "&Restore"}, Captions())
                   Raise(Main.SASNotifyIcon, "OnDoubleClick")
                   Assert.True(Main.Visible)
                   Assert.Equal({"&Hide", "&Hide"}, Captions())
                   Main.Mnu_Restore.PerformClick()
                   Assert.False(Main.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickRestartExitsAndAsksToReboot()
        Ui.Run(Sub()
                   Dim Program1 As Form1 = Start()
                   Main.MnuC_Restart.PerformClick()
                   Assert.Equal("ExitWindowsEx EWX_FORCE EWX_REBOOT" & vbLf, ExitRequests())
                   AssertEnded(Program1)
                   ' A quick restart issues one forced reboot, ends the program and stamps slot 1
                   ' with today, just as a finished count-down does.
                   Assert.Equal(Today, CDate(Stored("{58b871478e856b86b85}", Slot(1))).Date)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensAndCloses()
        Ui.Run(Sub()
                   Start()
                   Dim Title As String = ""
                   Answer(Sub() Main.SASMnu_About.PerformClick(),
                          Dialog(Of frmAbout)(Sub(About)
                                                  Title = About.Lbl_Title.Text
                                                  About.OK_Button.PerformClick()
                                              End Sub))
                   Assert.Equal("Auto Shut Down", Title)
                   Assert.False(Program.Forms.frmAbout.Visible)
                   ' Closing About leaves the program running, with its tray icon still shown.
                   Assert.True(Main.SASNotifyIcon.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadMeFallsBackToTheWebPageAndSaysWhenThatFails()
        Ui.Run(Sub()
                   Start()
                   Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "HelpFile.htm")))
                   ' Yes to the offer of the web version leads to a second box. The two texts are
                   ' checked in order.
                   Dim Texts = Answer(Sub() Main.SASMnu_Read.PerformClick(), Box("Yes"), Box("OK"))
                   Assert.Equal({"Unable to find the help file." & vbLf & "Do you want to open the web version?", "Unable to open the web page"}, Texts)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitSavesTheSlotsAndSnoozeForTheNextStart()
        Ui.Run(Sub()
                   Dim Program1 As Form1 = Start()
                   ' Dates with whole minutes survive the trip through text unchanged, so the
                   ' reloaded slot can be compared with Slot2 directly.
                   Dim Slot2 As New Form1.Avalue With {.Action = "Reminder", .FileName = "Water the plants", .DateValue = CStr(#3/4/2031 6:00:00 PM#), .Recurrence = "Monthly"}
                   Dim Snooze As String = CStr(#3/5/2031 9:15:00 AM#)
                   Main.AValue2 = Slot2
                   Program.Forms.Reminder.ReminderTime = Snooze
                   Program.Forms.Reminder.SnoozeText = "Stretch"
                   Main.SASMnu_Exit.PerformClick()
                   AssertEnded(Program1)
                   Assert.Equal("Water the plants", Stored("{58c871478e856b86b85}", Slot(2)))

                   ' A fresh Start must reload slot 2 and the pending snooze from the store.
                   Start()
                   Assert.Equal(Slot2, Main.AValue2)
                   Assert.Equal({Snooze, "Stretch"}, {Program.Forms.Reminder.ReminderTime, Program.Forms.Reminder.SnoozeText})
               End Sub)
    End Sub

    <Fact>
    Public Sub StartupFlagStartsHiddenAndActiveOnTheSchedule()
        Ui.Run(Sub()
                   Start()
                   Answer(Sub() Main.SASMnu_Schedule.PerformClick(),
                          Dialog(Of Frm_Schedule)(Sub(Schedule)
                                                      Schedule.Check_Load.Checked = True
                                                      Schedule.Close()
                                                  End Sub))
                   ' After the second array button is clicked, a fresh Start reads the saved
                   ' load-at-startup flag.
                   Main.CmdSaS(1).PerformClick()
                   Start()
                   ' DoEvents runs the queued startup work, so the window is already hidden and
                   ' active when it is checked.
                   Application.DoEvents()
                   Assert.Equal("Schedule Function", Main.CmbFunction.Text)
                   Assert.False(Main.Visible)
                   Assert.True(Main.TMCounter.Enabled)
                   Assert.Equal("De-Activate", Main.CmdSaS(0).Text)
               End Sub)
    End Sub
End Class
