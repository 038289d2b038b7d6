' Schedules power and program actions from a tray-resident window. A timer compares the clock
' against a fixed time of day, a countdown in minutes or five stored schedule slots, then shuts
' down, restarts, hibernates, starts a file or shows a reminder. Load first checks a stored
' registration and trial value, then restores the slots, the reminder and the last active state
' from the current user's registry, passing each through codeit with "Decode"; FormClosing writes
' them back after codeit with "Code". CmdSaS_Click is the one toggle that starts and stops the
' timer, and the menu, tray and balloon handlers route into it and into the shared Mnu_ handlers.
' NotifyStatus records what the last balloon was about, so a click on it opens the matching
' action.
Imports Microsoft.Win32
Friend Class Form1
    Inherits Form

    ''' <summary>
    ''' Index 0 of the CmdSaS control array toggles the timer and index 1 exits. Mnu_Activate_Click,
    ''' the balloon click handler and Load all call this with item 0, so each activation passes
    ''' through the same checks. Activation succeeds when a function is chosen and, for Relative
    ''' Time, when the count is positive. On success the input controls are locked so the mode and
    ''' its value cannot change while TMCounter runs.
    ''' </summary>
    Private Sub CmdSaS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaS.Click
        Dim Index As Short = CmdSaS.GetIndex(eventSender)

        Select Case Index
            Case 0 'Activate button
                If CmdSaS(Index).Text = "Activate" Then
                    ' Both "" and the blank " " item that Load adds to CmbFunction count as no
                    ' function chosen.
                    If Not (CmbFunction.Text = "") And Not (CmbFunction.Text = " ") Then
                        'if a function has been selected and the function is Relative Time then
                        If TxtCount.Text = "" And CmbFunction.Text = "Relative Time" Then 'If the time inserted was not valid then
                            MsgBox("Please enter a valid time and try again", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
                            Exit Sub
                        End If
                        ' A count of 0 or below is refused because TMCounter_Tick does not
                        ' decrement it and would jump to ShutDown on its first tick. The empty
                        ' case is caught above because CDbl of "" would throw.
                        If CmbFunction.Text = "Relative Time" AndAlso CDbl(TxtCount.Text) <= 0 Then
                            MsgBox("Please enter a valid time and try again", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
                            Exit Sub
                        End If
                    Else
                        MsgBox("Please select a function", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
                        Exit Sub
                    End If

                    ' The timer reads CmbFunction.Text, TxtCount.Text and DtTime.Value on each
                    ' tick, so editing them mid-run would change what it waits for.
                    DtTime.Enabled = False
                    TxtCount.Enabled = False
                    CmbFunction.Enabled = False
                    TMCounter.Enabled = True
                    CmdSaS(Index).Text = "De-Activate"
                    Mnu_Activate.Text = "De-Activate"
                    Me.Text = "Welnoria AutoShutDown 2.0" & " " & "(Active)"
                    SASNotifyIcon.Text = "Welnoria AutoShutDown 2.0" & " " & "(Active)"
                Else
                    ' Deactivation re-enables only the input that belongs to the current mode,
                    ' matching what CmbFunction_SelectedValueChanged enables; Schedule Function
                    ' and the blank item leave both inputs disabled.
                    CmbFunction.Enabled = True
                    TMCounter.Enabled = False
                    CmdSaS(Index).Text = "Activate"
                    Mnu_Activate.Text = "Activate"
                    Me.Text = "Welnoria AutoShutDown 2.0"
                    SASNotifyIcon.Text = "Welnoria AutoShutDown 2.0"
                    If CmbFunction.Text = "Fixed Time" Then
                        DtTime.Enabled = True
                    ElseIf CmbFunction.Text = "Relative Time" Then
                        TxtCount.Enabled = True
                    End If
                End If
            Case 1 ' Exit button
                ' Application.Exit raises FormClosing, so the slots and reminder are saved on this
                ' path too.
                Application.Exit()
        End Select

    End Sub

    ''' <summary>
    ''' Double-clicking the form hides it to the tray, and both restore captions are set to
    ''' "&amp;Restore" to match the hidden state that Mnu_Restore_Click toggles on.
    ''' </summary>
    Private Sub Form1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        Me.Hide()
        Mnu_Restore.Text = "&Restore"
        SASMnu_Restore.Text = "&Restore"
    End Sub

    ''' <summary>
    ''' Writes the five schedule slots and the pending reminder to the current user's registry,
    ''' where Form1_Load reads them on the next start. Each slot has its own subkey holding four
    ''' values (action, date, file and recurrence), and the same four value names are reused under
    ''' every slot subkey. Each value is passed through codeit with "Code" before it is written.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Save to registry
        Dim SlotDate As Date, StoredDate As String, StoredAction As String, StoredFile As String, StoredRecurrence As String
        ' DateValue is a String and SlotDate a Date, so this converts by the language's
        ' string-to-date rules and throws on an empty string. That is why Load fills empty slot
        ' dates with Now, including on the closeall exit path. StoredDate then turns the date back
        ' into text.
        SlotDate = AValue1.DateValue
        StoredDate = SlotDate : StoredAction = AValue1.Action : StoredFile = AValue1.FileName : StoredRecurrence = AValue1.Recurrence
        codeit(StoredDate, "Code") : codeit(StoredAction, "Code") : codeit(StoredFile, "Code") : codeit(StoredRecurrence, "Code")
        ' Registry key names are not case sensitive, so the "SOFTWARE" and "Software" paths in
        ' these calls reach the same key.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58a871478e856b86b85}", StoredAction)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58b871478e856b86b85}", StoredDate)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58c871478e856b86b85}", StoredFile)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58d871478e856b86b85}", StoredRecurrence)

        SlotDate = AValue2.DateValue
        StoredDate = SlotDate : StoredAction = AValue2.Action : StoredFile = AValue2.FileName : StoredRecurrence = AValue2.Recurrence
        codeit(StoredDate, "Code") : codeit(StoredAction, "Code") : codeit(StoredFile, "Code") : codeit(StoredRecurrence, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58a871478e856b86b85}", StoredAction)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58b871478e856b86b85}", StoredDate)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58c871478e856b86b85}", StoredFile)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58d871478e856b86b85}", StoredRecurrence)

        SlotDate = AValue3.DateValue
        StoredDate = SlotDate : StoredAction = AValue3.Action : StoredFile = AValue3.FileName : StoredRecurrence = AValue3.Recurrence
        codeit(StoredDate, "Code") : codeit(StoredAction, "Code") : codeit(StoredFile, "Code") : codeit(StoredRecurrence, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58a871478e856b86b85}", StoredAction)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58b871478e856b86b85}", StoredDate)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58c871478e856b86b85}", StoredFile)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58d871478e856b86b85}", StoredRecurrence)

        SlotDate = AValue4.DateValue
        StoredDate = SlotDate : StoredAction = AValue4.Action : StoredFile = AValue4.FileName : StoredRecurrence = AValue4.Recurrence
        codeit(StoredDate, "Code") : codeit(StoredAction, "Code") : codeit(StoredFile, "Code") : codeit(StoredRecurrence, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58a871478e856b86b85}", StoredAction)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58b871478e856b86b85}", StoredDate)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58c871478e856b86b85}", StoredFile)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58d871478e856b86b85}", StoredRecurrence)

        SlotDate = AValue5.DateValue
        StoredDate = SlotDate : StoredAction = AValue5.Action : StoredFile = AValue5.FileName : StoredRecurrence = AValue5.Recurrence
        codeit(StoredDate, "Code") : codeit(StoredAction, "Code") : codeit(StoredFile, "Code") : codeit(StoredRecurrence, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58a871478e856b86b85}", StoredAction)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58b871478e856b86b85}", StoredDate)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58c871478e856b86b85}", StoredFile)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58d871478e856b86b85}", StoredRecurrence)

        ' The reminder time and text share one subkey with the startup state and license values
        ' rather than a slot subkey; Load reads them back under the same two value names.
        codeit(Reminder.ReminderTime, "Code") : codeit(Reminder.SnoozeText, "Code")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846k86a67}", Reminder.ReminderTime)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846l86a67}", Reminder.SnoozeText)
        ' Mono does not dispose the tray icon with the form; left showing, its finalizer hangs or
        ' fails the process as it ends.
        SASNotifyIcon.Visible = False
    End Sub

    ''' <summary>
    ''' Runs once at start: records the Windows family, checks registration and the trial date, then
    ''' either exits or sets up the function list and restores the saved state. The labels Checks,
    ''' closeall and Programmek carry control between these stages.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim WindowsVersion As Integer = GetVersion()
        ' When the high bit of the GetVersion result is clear, glngWhichWindows32 is mlngWindowsNT.
        ' Otherwise it is mlngWindows95.
        If (WindowsVersion And &H80000000) = 0 Then
            glngWhichWindows32 = mlngWindowsNT
        Else
            glngWhichWindows32 = mlngWindows95
        End If

        'Check license validity
        Dim strx As String = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846b86b85}", "")) 'Check Key
        ' codeit with "Decode" is skipped on an empty read, which is the default returned when the
        ' value does not exist yet.
        If strx <> "" Then codeit(strx, "Decode")
        ' A decoded value of "Valid20" counts as registered: both register menu entries are
        ' disabled and the trial date check is skipped.
        If strx = "Valid20" Then 'Valid Key
            CMenuStrip.Items.Item("Mnu_Register").Enabled = False
            SASMnu_Register.Enabled = False
            GoTo Programmek
        Else 'Check Expiry Date
' Checks is re-entered once after a first-run trial date is written, so the same path decodes and
' tests the date whether it was just created or already stored.
Checks:     strx = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846b86a67}", ""))
            If strx = "" Then 'Have not been registered before
                ' DateSerial rolls an overflowing day into the next month. A first run on 20
                ' January asks for day 35 and stores 4 February. The text is written through
                ' codeit with "Code" as a RegistryValueKind.String.
                strx = CStr(DateSerial(Year(Today), Month(Today), DateAndTime.Day(Today) + 15))
                codeit(strx, "Code")
                Registry.SetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846b86a67}", CObj(strx), RegistryValueKind.String)
                GoTo Checks
            End If
            codeit(strx, "Decode")
            ' The trial end date is shown on each unregistered start, and NotifyStatus "Expire"
            ' makes a click on this balloon open registration through
            ' SASNotifyIcon_BalloonTipClicked.
            SASNotifyIcon.BalloonTipText = "This product will expire on " & strx & vbLf & "To register now, click here"
            SASNotifyIcon.ShowBalloonTip(5000)
            NotifyStatus = "Expire"
            ' A stored date equal to today is not less than Today, so the program still runs on
            ' the last trial day.
            If CDate(strx) < Today Then 'License expired then goto register form
                Dim MMck As Object = MsgBox("Product Expired. Please purchase a registration key at www.welnoria.co.uk. Do you have a registration key?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Welnoria AutoShutDown 2.0")
                If MMck = MsgBoxResult.Yes Then
                    Try
                        ' If the page cannot be opened the failure is reported, and Reg_Form still
                        ' opens either way.
                        Process.Start("http://www.welnoria.co.uk/Purchase_ASD20.htm")
                    Catch ex As Exception
                        Dim MMck4 As Object = MsgBox("Unable to load web page. Please ensure that you are connected to the internet and type 'www.welnoria.co.uk/Purchase_ASD20.htm' in your web browser", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
                    End Try
                    ' Reg_Form is shown modally, then the key value is read and decoded again, so
                    ' whatever the dialog stored decides whether the program runs.
                    Reg_Form.ShowDialog(Me)
                    strx = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846b86b85}", "")) 'Check Key
                    If strx <> "" Then codeit(strx, "Decode")
                    If strx = "Valid20" Then
                        Dim MMck4 As Object = MsgBox("Thank you very much for registering the product", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
                        GoTo Programmek
                    End If
                Else
                    GoTo closeall
                End If
                ' Reached when the key re-read after Reg_Form is not valid; answering No jumps
                ' past this message straight to closeall.
                Dim MMck2 As Object = MsgBox("Invalid Key. Program will now exit", MsgBoxStyle.Critical, "Welnoria AutoShutDown 2.0")
' The slots have not been loaded on this path, so their dates are still Nothing, which compares
' equal to "". Filling them with Now keeps FormClosing's string-to-date conversion from throwing
' when Application.Exit closes the form.
closeall:       If AValue1.DateValue = "" Then AValue1.DateValue = CStr(Now())
                If AValue2.DateValue = "" Then AValue2.DateValue = CStr(Now())
                If AValue3.DateValue = "" Then AValue3.DateValue = CStr(Now())
                If AValue4.DateValue = "" Then AValue4.DateValue = CStr(Now())
                If AValue5.DateValue = "" Then AValue5.DateValue = CStr(Now())
                Application.Exit()
                ' Application.Exit does not end the method, so without this Exit Sub control would
                ' fall through to Programmek and set up the form.
                Exit Sub
            End If
        End If

Programmek:
        ' Programmek is the normal startup path; Show and Refresh paint the window before the
        ' registry reads below.
        Dim StartupState As String = ""
        Me.Show()
        Me.Refresh()
        ' The blank first item lets the user pick no function, and CmdSaS_Click refuses activation
        ' while it is selected.
        CmbFunction.Items.Clear()
        CmbFunction.Items.Add(" ")
        CmbFunction.Items.Add("Fixed Time")
        CmbFunction.Items.Add("Relative Time")
        CmbFunction.Items.Add("Schedule Function")

        'Retrieve last value from registry
        StartupState = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{58a871478e856b86b85}", StartupState))
        codeit(StartupState, "Decode")
        ' "In-Active", "" and any other decoded value leave the form inactive with no function
        ' chosen; only "Active" restarts scheduling.
        If StartupState = "In-Active" Then  'Keep Last Value
            GoTo Loc1
        ElseIf StartupState = "Active" Then 'Activate TMCounter
            ' Choosing Schedule Function before the activate click satisfies CmdSaS_Click's check
            ' that a function is selected.
            CmbFunction.Text = "Schedule Function"
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide)) 'A Hide inside Load is undone by the Show that raised it
            ' TMCounter ticks are delivered through the message loop after Load returns, so the
            ' slot values read below are in place before the first scheduled check.
            CmdSaS_Click(CmdSaS.Item(0), New System.EventArgs)
            GoTo Loc2
Loc1:
        Else
Loc2:
        End If
        Reminder.ReminderTime = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846k86a67}", ""))
        Reminder.SnoozeText = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}", "{48a878478e846l86a67}", ""))
        codeit(Reminder.ReminderTime, "Decode") : codeit(Reminder.SnoozeText, "Decode")
        ReminderActive = "" 'Set the reminder activate checker to null value because dont want reminder to popup on startup

        'Retrieve last value from registry
        AValue1.Action = CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58a871478e856b86b85}", ""))
        AValue1.DateValue = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58b871478e856b86b85}", ""))
        AValue1.FileName = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58c871478e856b86b85}", ""))
        AValue1.Recurrence = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c11}", "{58d871478e856b86b85}", ""))

        AValue2.Action = CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58a871478e856b86b85}", ""))
        AValue2.DateValue = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58b871478e856b86b85}", ""))
        AValue2.FileName = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58c871478e856b86b85}", ""))
        AValue2.Recurrence = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c22}", "{58d871478e856b86b85}", ""))

        AValue3.Action = CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58a871478e856b86b85}", ""))
        AValue3.DateValue = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58b871478e856b86b85}", ""))
        AValue3.FileName = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58c871478e856b86b85}", ""))
        AValue3.Recurrence = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c33}", "{58d871478e856b86b85}", ""))

        AValue4.Action = CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58a871478e856b86b85}", ""))
        AValue4.DateValue = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58b871478e856b86b85}", ""))
        AValue4.FileName = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58c871478e856b86b85}", ""))
        AValue4.Recurrence = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c44}", "{58d871478e856b86b85}", ""))

        AValue5.Action = CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58a871478e856b86b85}", ""))
        AValue5.DateValue = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58b871478e856b86b85}", ""))
        AValue5.FileName = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58c871478e856b86b85}", ""))
        AValue5.Recurrence = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c55}", "{58d871478e856b86b85}", ""))

        codeit(AValue1.Action, "Decode") : codeit(AValue1.DateValue, "Decode") : codeit(AValue1.FileName, "Decode") : codeit(AValue1.Recurrence, "Decode")
        codeit(AValue2.Action, "Decode") : codeit(AValue2.DateValue, "Decode") : codeit(AValue2.FileName, "Decode") : codeit(AValue2.Recurrence, "Decode")
        codeit(AValue3.Action, "Decode") : codeit(AValue3.DateValue, "Decode") : codeit(AValue3.FileName, "Decode") : codeit(AValue3.Recurrence, "Decode")
        codeit(AValue4.Action, "Decode") : codeit(AValue4.DateValue, "Decode") : codeit(AValue4.FileName, "Decode") : codeit(AValue4.Recurrence, "Decode")
        codeit(AValue5.Action, "Decode") : codeit(AValue5.DateValue, "Decode") : codeit(AValue5.FileName, "Decode") : codeit(AValue5.Recurrence, "Decode")

        ' An unset slot date becomes now so that the CDate comparisons in TMCounter_Tick and the
        ' save in FormClosing never see an empty string. Such a slot is due at once, but its empty
        ' Action makes the tick move on to the next slot.
        If AValue1.DateValue = "" Then AValue1.DateValue = CStr(Now())
        If AValue2.DateValue = "" Then AValue2.DateValue = CStr(Now())
        If AValue3.DateValue = "" Then AValue3.DateValue = CStr(Now())
        If AValue4.DateValue = "" Then AValue4.DateValue = CStr(Now())
        If AValue5.DateValue = "" Then AValue5.DateValue = CStr(Now())
    End Sub

    ''' <summary>
    ''' Public handler with the event signature but no Handles clause here; closing the form runs
    ''' FormClosing and saves the state.
    ''' </summary>
    Public Sub MyCMenuHandle_Exit(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Public Sub MyCMenuHandle_Restore(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Removes the item that raised the event from the tray icon's context menu.
    ''' </summary>
    Public Sub MyCMenuHandle_ASD(ByVal sender As Object, ByVal e As System.EventArgs)
        SASNotifyIcon.ContextMenu.MenuItems.Remove(sender)
    End Sub

    Public Sub MyCMenuHandle_About(ByVal sender As Object, ByVal e As System.EventArgs)
        frmAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Runs on each TMCounter tick: every 1000 ms for Fixed Time and Schedule Function, every 60000
    ''' ms for Relative Time. It first checks a pending reminder, then the active mode, and jumps
    ''' through labels to the action to perform.
    ''' </summary>
    Private Sub TMCounter_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TMCounter.Tick
        Dim SlotAction As String, SlotFile As String
        Dim ProgramProcess As New Process()
        'Checks if there are any notifications at each tick

        If Reminder.ReminderTime <> "" And ReminderActive = "" Then
            ' ReminderTime is a string, so this comparison converts it to a Date implicitly.
            If Date.Now >= Reminder.ReminderTime Then
                ReminderText = Reminder.SnoozeText
                ' Clearing both fields before the dialog opens makes the reminder fire once, and
                ' FormClosing then saves them empty.
                Reminder.ReminderTime = ""
                Reminder.SnoozeText = ""
                GoTo Reminderad
            End If
        End If

        ' With the 60000 ms interval the count is in minutes. A count of 3 becomes 2, 1 and 0 on
        ' the first three ticks, and the third tick reaches ShutDown about three minutes after
        ' activation. Val reads leading digits and gives 0 for text with none.
        If CmbFunction.Text = "Relative Time" And Val(TxtCount.Text) > 0 Then TxtCount.Text = CStr(Val(TxtCount.Text) - 1)
        If Val(TxtCount.Text) <= 0 And CmbFunction.Text = "Relative Time" Then GoTo ShutDown
        ' Fixed Time uses the 1000 ms interval, so this comparison runs once a second. It takes the
        ' picker's time of day alone, in whole seconds, as its Value also carries a date.
        If (TimeOfDay = TimeSerial(Hour(DtTime.Value), Minute(DtTime.Value), Second(DtTime.Value))) And (CmbFunction.Text = "Fixed Time") Then GoTo ShutDown
        If CmbFunction.Text = "Schedule Function" Then GoTo ScheduleFunc
        Exit Sub

' Application.Exit raises FormClosing first, so the schedule is saved before ForceShutdown or
' ForceRestart is called.
ShutDown:   Application.Exit() : ForceShutdown() : Exit Sub
Restart:    Application.Exit() : ForceRestart() : Exit Sub
' Hibernation is forced here (second argument True), unlike the tray menu's hibernate. Afterwards
' the program keeps running with the timer still enabled.
Hibernate:  Application.SetSuspendState(PowerState.Hibernate, True, False) : Exit Sub
' SlotFile is set only on the slot paths; an empty file name ends the tick without starting
' anything.
Runprogram: If SlotFile = "" Then Exit Sub
        Try
            ProgramProcess.StartInfo.FileName = SlotFile
            ProgramProcess.StartInfo.CreateNoWindow = False
            ' Start throws when the file cannot be opened, and the message shows the file name so
            ' the user can correct the slot.
            ProgramProcess.Start()
        Catch ex As Exception
            MsgBox("Unable to complete action. Please check that the file exist and it is a document, web address, media or program file." & vbLf & "FileName: " & SlotFile, MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
        End Try
        Exit Sub
' ShowDialog runs its own message loop, so TMCounter keeps ticking while the reminder is open; the
' ReminderActive tests are what hold those ticks back.
Reminderad: Reminder.ShowDialog(Me) : Exit Sub
ScheduleFunc:
        ' Slots are tested in order from one to five. A due slot with an Action jumps to its
        ' block, while a due but empty slot moves on to the next check. CDate throws on a
        ' DateValue it cannot parse, which is why Load replaces empty ones with Now.
        If Date.Now >= CDate(AValue1.DateValue) Then GoTo Action1 'Check if its time for action 1
Check2: If Date.Now >= CDate(AValue2.DateValue) Then GoTo Action2 'Check if its time for action 2
Check3: If Date.Now >= CDate(AValue3.DateValue) Then GoTo Action3 'Check if its time for action 3
Check4: If Date.Now >= CDate(AValue4.DateValue) Then GoTo Action4 'Check if its time for action 4
Check5: If Date.Now >= CDate(AValue5.DateValue) Then GoTo Action5 'Check if its time for action 5
        Exit Sub

Action1:
        If AValue1.Action <> "" Then 'Check if there is a stored value at action 1
            ' While a reminder is active the slot is left untouched and still due, so it is
            ' retried on a later tick.
            If ReminderActive <> "" Then Exit Sub 'Check if a reminder is already active
            SlotAction = AValue1.Action : SlotFile = AValue1.FileName 'Set variables for performing action
            ' The next occurrence is written into DateValue before the action runs. ShutDown and
            ' Restart call Application.Exit first, and the FormClosing save then already stores
            ' the advanced date. For example, a Daily slot at 08:00 that fires becomes 08:00 the
            ' next day. A slot that stays due, as one missed for days does, steps on until its
            ' next time still to come, so it fires once and not on each start.
Recur1:     If AValue1.Recurrence = "Daily" Then AValue1.DateValue = CStr(DateAdd(DateInterval.Day, 1, CDate(AValue1.DateValue)))
            ' DateInterval.WeekOfYear adds seven days per step.
            If AValue1.Recurrence = "Weekly" Then AValue1.DateValue = CStr(DateAdd(DateInterval.WeekOfYear, 1, CDate(AValue1.DateValue)))
            ' In DateAdd, DateInterval.Weekday adds plain days, so "Weekday" advances one calendar
            ' day per step, the same as "Daily".
            If AValue1.Recurrence = "Weekday" Then AValue1.DateValue = CStr(DateAdd(DateInterval.Weekday, 1, CDate(AValue1.DateValue)))
            ' DateAdd keeps the date valid: 31 January plus one month gives the last day of
            ' February, and later steps start from that day.
            If AValue1.Recurrence = "Monthly" Then AValue1.DateValue = CStr(DateAdd(DateInterval.Month, 1, CDate(AValue1.DateValue)))
            If AValue1.Recurrence = "Yearly" Then AValue1.DateValue = CStr(DateAdd(DateInterval.Year, 1, CDate(AValue1.DateValue)))
            ' Any Recurrence other than the five names, including "", makes this a one-time slot.
            ' Its Action, FileName and Recurrence are cleared, so the date remains but the slot is
            ' skipped from then on. The now empty Recurrence also stops the Recur1 loop on the
            ' next line.
            If AValue1.Recurrence <> "Yearly" And AValue1.Recurrence <> "Monthly" And AValue1.Recurrence <> "Weekday" And AValue1.Recurrence <> "Weekly" And AValue1.Recurrence <> "Daily" Then AValue1.Action = "" : AValue1.FileName = "" : AValue1.Recurrence = ""
            If AValue1.Recurrence <> "" And Date.Now >= CDate(AValue1.DateValue) Then GoTo Recur1
            If SlotAction = "Shut Down" Then
                GoTo ShutDown
            ElseIf SlotAction = "Restart" Then
                GoTo Restart
            ElseIf SlotAction = "Hibernate" Then
                GoTo Hibernate
            ElseIf SlotAction = "Run Program" Then
                GoTo Runprogram
            ElseIf SlotAction = "Reminder" Then
                ' For a reminder slot the FileName field holds the reminder's text, which is
                ' handed over through ReminderText.
                ReminderText = SlotFile : GoTo Reminderad
            End If
        Else
            GoTo Check2
        End If
Action2:
        If AValue2.Action <> "" Then 'Check if there is a stored value at action 2
            If ReminderActive <> "" Then Exit Sub 'Check if a reminder is already active
            SlotAction = AValue2.Action : SlotFile = AValue2.FileName 'Set variables for performing action
' Slot 2 follows slot 1's order: advance or clear the slot first, then run the saved action.
Recur2:     If AValue2.Recurrence = "Daily" Then AValue2.DateValue = CStr(DateAdd(DateInterval.Day, 1, CDate(AValue2.DateValue)))
            If AValue2.Recurrence = "Weekly" Then AValue2.DateValue = CStr(DateAdd(DateInterval.WeekOfYear, 1, CDate(AValue2.DateValue)))
            If AValue2.Recurrence = "Weekday" Then AValue2.DateValue = CStr(DateAdd(DateInterval.Weekday, 1, CDate(AValue2.DateValue)))
            If AValue2.Recurrence = "Monthly" Then AValue2.DateValue = CStr(DateAdd(DateInterval.Month, 1, CDate(AValue2.DateValue)))
            If AValue2.Recurrence = "Yearly" Then AValue2.DateValue = CStr(DateAdd(DateInterval.Year, 1, CDate(AValue2.DateValue)))
            If AValue2.Recurrence <> "Yearly" And AValue2.Recurrence <> "Monthly" And AValue2.Recurrence <> "Weekday" And AValue2.Recurrence <> "Weekly" And AValue2.Recurrence <> "Daily" Then AValue2.Action = "" : AValue2.FileName = "" : AValue2.Recurrence = ""
            If AValue2.Recurrence <> "" And Date.Now >= CDate(AValue2.DateValue) Then GoTo Recur2
            If SlotAction = "Shut Down" Then
                GoTo ShutDown
            ElseIf SlotAction = "Restart" Then
                GoTo Restart
            ElseIf SlotAction = "Hibernate" Then
                GoTo Hibernate
            ElseIf SlotAction = "Run Program" Then
                GoTo Runprogram
            ElseIf SlotAction = "Reminder" Then
                ReminderText = SlotFile : GoTo Reminderad
            End If
        Else
            GoTo Check3
        End If
Action3:
        If AValue3.Action <> "" Then 'Check if there is a stored value at action 3
            If ReminderActive <> "" Then Exit Sub 'Check if a reminder is already active
            SlotAction = AValue3.Action : SlotFile = AValue3.FileName 'Set variables for performing action
' Slot 3, same order as slot 1: the date is advanced or the slot cleared before SlotAction is
' acted on.
Recur3:     If AValue3.Recurrence = "Daily" Then AValue3.DateValue = CStr(DateAdd(DateInterval.Day, 1, CDate(AValue3.DateValue)))
            If AValue3.Recurrence = "Weekly" Then AValue3.DateValue = CStr(DateAdd(DateInterval.WeekOfYear, 1, CDate(AValue3.DateValue)))
            If AValue3.Recurrence = "Weekday" Then AValue3.DateValue = CStr(DateAdd(DateInterval.Weekday, 1, CDate(AValue3.DateValue)))
            If AValue3.Recurrence = "Monthly" Then AValue3.DateValue = CStr(DateAdd(DateInterval.Month, 1, CDate(AValue3.DateValue)))
            If AValue3.Recurrence = "Yearly" Then AValue3.DateValue = CStr(DateAdd(DateInterval.Year, 1, CDate(AValue3.DateValue)))
            If AValue3.Recurrence <> "Yearly" And AValue3.Recurrence <> "Monthly" And AValue3.Recurrence <> "Weekday" And AValue3.Recurrence <> "Weekly" And AValue3.Recurrence <> "Daily" Then AValue3.Action = "" : AValue3.FileName = "" : AValue3.Recurrence = ""
            If AValue3.Recurrence <> "" And Date.Now >= CDate(AValue3.DateValue) Then GoTo Recur3
            If SlotAction = "Shut Down" Then
                GoTo ShutDown
            ElseIf SlotAction = "Restart" Then
                GoTo Restart
            ElseIf SlotAction = "Hibernate" Then
                GoTo Hibernate
            ElseIf SlotAction = "Run Program" Then
                GoTo Runprogram
            ElseIf SlotAction = "Reminder" Then
                ReminderText = SlotFile : GoTo Reminderad
            End If
        Else
            GoTo Check4
        End If
Action4:
        If AValue4.Action <> "" Then 'Check if there is a stored value at action 4
            If ReminderActive <> "" Then Exit Sub 'Check if a reminder is already active
            SlotAction = AValue4.Action : SlotFile = AValue4.FileName 'Set variables for performing action
' Slot 4, same order as slot 1: the date is advanced or the slot cleared before SlotAction is
' acted on.
Recur4:     If AValue4.Recurrence = "Daily" Then AValue4.DateValue = CStr(DateAdd(DateInterval.Day, 1, CDate(AValue4.DateValue)))
            If AValue4.Recurrence = "Weekly" Then AValue4.DateValue = CStr(DateAdd(DateInterval.WeekOfYear, 1, CDate(AValue4.DateValue)))
            If AValue4.Recurrence = "Weekday" Then AValue4.DateValue = CStr(DateAdd(DateInterval.Weekday, 1, CDate(AValue4.DateValue)))
            If AValue4.Recurrence = "Monthly" Then AValue4.DateValue = CStr(DateAdd(DateInterval.Month, 1, CDate(AValue4.DateValue)))
            If AValue4.Recurrence = "Yearly" Then AValue4.DateValue = CStr(DateAdd(DateInterval.Year, 1, CDate(AValue4.DateValue)))
            If AValue4.Recurrence <> "Yearly" And AValue4.Recurrence <> "Monthly" And AValue4.Recurrence <> "Weekday" And AValue4.Recurrence <> "Weekly" And AValue4.Recurrence <> "Daily" Then AValue4.Action = "" : AValue4.FileName = "" : AValue4.Recurrence = ""
            If AValue4.Recurrence <> "" And Date.Now >= CDate(AValue4.DateValue) Then GoTo Recur4
            If SlotAction = "Shut Down" Then
                GoTo ShutDown
            ElseIf SlotAction = "Restart" Then
                GoTo Restart
            ElseIf SlotAction = "Hibernate" Then
                GoTo Hibernate
            ElseIf SlotAction = "Run Program" Then
                GoTo Runprogram
            ElseIf SlotAction = "Reminder" Then
                ReminderText = SlotFile : GoTo Reminderad
            End If
        Else
            GoTo Check5
        End If
Action5:
        If AValue5.Action <> "" Then 'Check if there is a stored value at action 5
            If ReminderActive <> "" Then Exit Sub 'Check if a reminder is already active
            SlotAction = AValue5.Action : SlotFile = AValue5.FileName 'Set variables for performing action
' Slot 5, same order as slot 1: the date is advanced or the slot cleared before SlotAction is
' acted on.
Recur5:     If AValue5.Recurrence = "Daily" Then AValue5.DateValue = CStr(DateAdd(DateInterval.Day, 1, CDate(AValue5.DateValue)))
            If AValue5.Recurrence = "Weekly" Then AValue5.DateValue = CStr(DateAdd(DateInterval.WeekOfYear, 1, CDate(AValue5.DateValue)))
            If AValue5.Recurrence = "Weekday" Then AValue5.DateValue = CStr(DateAdd(DateInterval.Weekday, 1, CDate(AValue5.DateValue)))
            If AValue5.Recurrence = "Monthly" Then AValue5.DateValue = CStr(DateAdd(DateInterval.Month, 1, CDate(AValue5.DateValue)))
            If AValue5.Recurrence = "Yearly" Then AValue5.DateValue = CStr(DateAdd(DateInterval.Year, 1, CDate(AValue5.DateValue)))
            If AValue5.Recurrence <> "Yearly" And AValue5.Recurrence <> "Monthly" And AValue5.Recurrence <> "Weekday" And AValue5.Recurrence <> "Weekly" And AValue5.Recurrence <> "Daily" Then AValue5.Action = "" : AValue5.FileName = "" : AValue5.Recurrence = ""
            If AValue5.Recurrence <> "" And Date.Now >= CDate(AValue5.DateValue) Then GoTo Recur5
            If SlotAction = "Shut Down" Then
                GoTo ShutDown
            ElseIf SlotAction = "Restart" Then
                GoTo Restart
            ElseIf SlotAction = "Hibernate" Then
                GoTo Hibernate
            ElseIf SlotAction = "Run Program" Then
                GoTo Runprogram
            ElseIf SlotAction = "Reminder" Then
                ReminderText = SlotFile : GoTo Reminderad
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the countdown text when TxtCount loses focus; setting Cancel keeps focus there until
    ''' the text is an Integer of at least 1. Assigning the text to an Integer raises error 13 for
    ''' empty or non-numeric text and error 6 for values past 2147483647, and each shows its own
    ''' message.
    ''' </summary>
    Private Sub TxtCount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtCount.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim temptime As Integer
        On Error GoTo CountError
        ' The string-to-Integer conversion rounds half to even, so "2.5" becomes 2 and "0.6"
        ' becomes 1, which then passes the check.
        temptime = TxtCount.Text
        If temptime < 1 Then
            MsgBox("Unable to begin count-down. Please check that value is between 1 and 2147483647", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
            Cancel = True
        End If
        GoTo EventExitSub
CountError:
        If Err.Number = 13 Then
            MsgBox("Wrong data type. Please make sure the value entered is a number and try again", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
            Cancel = True
        ElseIf Err.Number = 6 Then
            MsgBox("Value is too large. Please make sure value is between 1 and 2147483647", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
            Cancel = True
        Else
            ' Any other error shows a message but leaves Cancel unset, so focus can leave the box.
            MsgBox("An unknown error has occured.", MsgBoxStyle.Critical, "Welnoria AutoShutDown 2.0")
        End If
EventExitSub:
        ' Cancel is copied back at the single exit so every path reports through eventArgs.
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Matches the controls and timer interval to the chosen mode. The one-second interval gives
    ''' Fixed Time its per-second match and Schedule Function its checks, and the one-minute
    ''' interval makes the Relative Time count minutes. The blank item disables both inputs and
    ''' leaves the interval as it was.
    ''' </summary>
    Private Sub CmbFunction_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFunction.SelectedValueChanged
        If CmbFunction.Text = "Fixed Time" Then
            DtTime.Enabled = True
            TxtCount.Enabled = False
            LblSaS(2).Enabled = True
            LblSaS(1).Enabled = False
            TMCounter.Interval = 1000
        ElseIf CmbFunction.Text = "Schedule Function" Then
            DtTime.Enabled = False
            TxtCount.Enabled = False
            LblSaS(2).Enabled = False
            LblSaS(1).Enabled = False
            TMCounter.Interval = 1000
            ' NotifyStatus "Schedule" makes a click on this balloon open Frm_Schedule through
            ' SASNotifyIcon_BalloonTipClicked.
            SASNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
            SASNotifyIcon.BalloonTipText = "Schedule Function has been selected. Your scheduled action will be performed at the time you have chosen. If you have not scheduled an action click here now."
            SASNotifyIcon.ShowBalloonTip(3000)
            NotifyStatus = "Schedule"
        ElseIf CmbFunction.Text = "Relative Time" Then
            DtTime.Enabled = False
            TxtCount.Enabled = True
            LblSaS(2).Enabled = False
            LblSaS(1).Enabled = True
            TMCounter.Interval = 60000
        Else
            DtTime.Enabled = False
            TxtCount.Enabled = False
            LblSaS(1).Enabled = False
            LblSaS(2).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles the window by its Visible state and keeps the main menu and tray menu captions in
    ''' step, so each offers the opposite action.
    ''' </summary>
    Private Sub Mnu_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Restore.Click
        If Me.Visible Then ' Restore Window
            Me.Hide()
            SASNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
            SASNotifyIcon.BalloonTipText = "Welnoria Auto Shut Down has been Hidden but will still be available via this Icon." _
                       & vbLf & "Click here to restore the window"
            SASNotifyIcon.ShowBalloonTip(3000)
            ' Clearing NotifyStatus makes a click on this balloon take the default branch that
            ' shows the window again.
            NotifyStatus = ""
            Mnu_Restore.Text = "&Restore"
            SASMnu_Restore.Text = "&Restore"
        Else
            Me.Show()
            Mnu_Restore.Text = "&Hide"
            SASMnu_Restore.Text = "&Hide"
        End If
    End Sub

    ''' <summary>
    ''' Opens the purchase page in the default browser, then shows Reg_Form modally; the tray icon
    ''' is hidden while the dialog is open and shown again after it closes.
    ''' </summary>
    Private Sub Mnu_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Register.Click
        MsgBox("Thank you for you interest in registration. You will now be taken to 'www.welnoria.co.uk' to obtain your registration key if you do not already have one.", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
        Try
            Process.Start("http://www.welnoria.co.uk/Purchase_ASD20.htm")
        Catch ex As Exception
            Dim MMck4 As Object = MsgBox("Unable to load web page. Please ensure that you are connected to the internet and type 'www.welnoria.co.uk/Purchase_ASD20.htm' in your web browser", MsgBoxStyle.Information, "Welnoria AutoShutDown 2.0")
        End Try
        SASNotifyIcon.Visible = False
        Reg_Form.ShowDialog(Me)
        SASNotifyIcon.Visible = True
    End Sub

    Private Sub Mnu_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_About.Click
        SASNotifyIcon.Visible = False
        frmAbout.ShowDialog(Me)
        SASNotifyIcon.Visible = True
    End Sub

    Private Sub Mnu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Exit.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Dispatches a balloon click by the NotifyStatus left by the code that showed the last
    ''' balloon. Each branch resets it, so a later balloon shown without a status falls to the
    ''' default of showing the window.
    ''' </summary>
    Private Sub SASNotifyIcon_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SASNotifyIcon.BalloonTipClicked
        If NotifyStatus = "Expire" Then
            Mnu_Register_Click(Mnu_Register, New System.EventArgs)
            NotifyStatus = ""
        ElseIf NotifyStatus = "Schedule" Then
            SASNotifyIcon.Visible = False
            Frm_Schedule.ShowDialog(Me)
            SASNotifyIcon.Visible = True
            NotifyStatus = ""
        ElseIf NotifyStatus = "Activate" Then
            CmdSaS_Click(CmdSaS.Item(0), New System.EventArgs)
            NotifyStatus = ""
        Else
            Me.Show() : Mnu_Restore.Text = "&Hide" : SASMnu_Restore.Text = "&Hide"
            NotifyStatus = ""
        End If

    End Sub

    Private Sub Mnu_Schedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Schedule.Click
        SASNotifyIcon.Visible = False
        Frm_Schedule.ShowDialog(Me)
        SASNotifyIcon.Visible = True
    End Sub

    Private Sub Mnu_Activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Activate.Click
        CmdSaS_Click(CmdSaS.Item(0), New System.EventArgs)
    End Sub

    Private Sub SASNotifyIcon_BalloonTipClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles SASNotifyIcon.BalloonTipClosed

    End Sub

    Private Sub SASNotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SASNotifyIcon.DoubleClick
        Me.WindowState = FormWindowState.Normal : Me.Show() : Mnu_Restore.Text = "&Hide" : SASMnu_Restore.Text = "&Hide"
    End Sub

    ''' <summary>
    ''' Builds a five-line summary with one line per slot in BalloonTxt, each as date, action and
    ''' recurrence; an empty slot shows its date with blank action and recurrence. NotifyStatus
    ''' "Schedule" makes clicking the summary open the schedule dialog.
    ''' </summary>
    Private Sub Mnu_Status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Status.Click
        BalloonTxt(0) = "1. " & AValue1.DateValue & ": " & AValue1.Action & ": " & AValue1.Recurrence
        BalloonTxt(1) = "2. " & AValue2.DateValue & ": " & AValue2.Action & ": " & AValue2.Recurrence
        BalloonTxt(2) = "3. " & AValue3.DateValue & ": " & AValue3.Action & ": " & AValue3.Recurrence
        BalloonTxt(3) = "4. " & AValue4.DateValue & ": " & AValue4.Action & ": " & AValue4.Recurrence
        BalloonTxt(4) = "5. " & AValue5.DateValue & ": " & AValue5.Action & ": " & AValue5.Recurrence
        SASNotifyIcon.BalloonTipText = BalloonTxt(0) & vbLf & BalloonTxt(1) & vbLf & BalloonTxt(2) & vbLf & BalloonTxt(3) & vbLf & BalloonTxt(4) & vbLf & "Click here for details"
        SASNotifyIcon.ShowBalloonTip(5000)
        NotifyStatus = "Schedule"
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' The SASMnu_ handlers forward to their Mnu_ counterparts, so the tray menu and the main menu
    ''' share one implementation.
    ''' </summary>
    Private Sub SASMnu_Status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SASMnu_Status.Click
        Mnu_Status_Click(Mnu_Status, New System.EventArgs)
    End Sub

    Private Sub SASMnu_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SASMnu_Restore.Click
        Mnu_Restore_Click(Mnu_Restore, New System.EventArgs)
    End Sub

    Private Sub SASMnu_Schedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SASMnu_Schedule.Click
        Mnu_Schedule_Click(Mnu_Schedule, New System.EventArgs)
    End Sub

    Private Sub SASMnu_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SASMnu_About.Click
        Mnu_About_Click(Mnu_About, New System.EventArgs)
    End Sub

    Private Sub SASMnu_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SASMnu_Register.Click
        Mnu_Register_Click(Mnu_Register, New System.EventArgs)
    End Sub

    Private Sub SASMnu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SASMnu_Exit.Click
        Mnu_Exit_Click(Mnu_Exit, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Application.Exit comes first so that FormClosing saves the schedule before the shutdown
    ''' request.
    ''' </summary>
    Private Sub MnuC_Shutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuC_Shutdown.Click
        Application.Exit()
        ForceShutdown()
    End Sub

    Private Sub MnuC_Suspend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuC_Suspend.Click
        ' Suspend and hibernate from this menu are not forced and do not exit the program, so an
        ' active timer carries on after wake.
        Application.SetSuspendState(PowerState.Suspend, False, False)
    End Sub

    Private Sub MnuC_Hibernate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuC_Hibernate.Click
        Application.SetSuspendState(PowerState.Hibernate, False, False)
    End Sub

    Private Sub MnuC_Restart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuC_Restart.Click
        Application.Exit()
        ForceRestart()
    End Sub

    ''' <summary>
    ''' Opens the help page stored beside the executable; if that fails, it offers the web version
    ''' and reports when that cannot be opened either.
    ''' </summary>
    Private Sub SASMnu_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SASMnu_Read.Click
        Dim HelpProcess As New Process()
        Dim Answer As MsgBoxResult
        Try
            HelpProcess.StartInfo.FileName = Application.StartupPath & "\HelpFile.htm"
            HelpProcess.Start()
        Catch
            Try
                Answer = MsgBox("Unable to find the help file." & vbLf & "Do you want to open the web version?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Welnoria AutoShutDown 2.0")
                If Answer = MsgBoxResult.Yes Then
                    Process.Start("www.welnoria.co.uk/ASD20ReadMe.htm")
                Else
                    Exit Sub
                End If
            Catch
                MsgBox("Unable to open the web page", MsgBoxStyle.Question, "Welnoria AutoShutDown 2.0")
                Exit Sub
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' One schedule slot with four string fields; DateValue becomes a Date through CDate or
    ''' implicit conversion wherever it is compared or saved.
    ''' </summary>
    Public Structure Avalue
        Dim Action As String, FileName As String, DateValue As String, Recurrence As String
    End Structure
    ''' <summary>
    ''' Five public slots, filled by Load, advanced or cleared by TMCounter_Tick and saved by
    ''' FormClosing.
    ''' </summary>
    Public AValue1 As Avalue, AValue2 As Avalue, AValue3 As Avalue, AValue4 As Avalue, AValue5 As Avalue 'Structures holding variables
    ''' <summary>
    ''' Set just before the Reminder dialog is shown, from either the pending reminder's SnoozeText
    ''' or a reminder slot's FileName.
    ''' </summary>
    Public ReminderText As String
    ''' <summary>
    ''' Any non-empty value blocks the pending reminder check and each slot action in
    ''' TMCounter_Tick; Load sets it to "".
    ''' </summary>
    Public ReminderActive As String

    ''' <summary>
    ''' Five elements, indices 0 to 4, holding one status line per slot.
    ''' </summary>
    Public BalloonTxt(4) As String
    ''' <summary>
    ''' "Expire", "Schedule" and "Activate" select what a balloon click does; "" means show the
    ''' window.
    ''' </summary>
    Public NotifyStatus As String = ""

End Class
