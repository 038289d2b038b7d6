Imports ASD20
Imports Microsoft.Win32
Imports Program = ASD20.My.MyProject

''' <summary>The rules and error paths that the jobs rest on.</summary>
Public Class RuleTests
    <Fact>
    Public Sub CodeitRoundTripsTextDatesAndEmpty()
        ' The three samples are text, a date as CStr writes it, and the empty string. Non-empty
        ' text must change when coded, and every sample must decode back to itself.
        For Each Plain In {"Run Program", CStr(#12/31/2026 11:59:00 PM#), ""}
            Dim Value As String = Plain
            codeit(Value, "Code")
            If Plain <> "" Then Assert.NotEqual(Plain, Value)
            codeit(Value, "Decode")
            Assert.Equal(Plain, Value)
        Next
    End Sub

    <Fact>
    Public Sub KeyManGeneratesFifteenDigitsAndRefusesAWrongLength()
        Ui.Run(Sub()
                   Dim Code As String = ""
                   KeyMan(Code, "Generate")
                   Assert.Matches("^[0-9]{15}$", Code)
                   ' Dropping the first digit leaves 14. Check refuses it with a box and empties
                   ' the argument, which is passed by reference.
                   Dim Short1 As String = Code.Substring(1)
                   Assert.Equal("Invalid Registration Number", Answer(Sub() KeyMan(Short1, "Check"), Box("OK")).Single())
                   Assert.Equal("", Short1)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachRecurrenceMovesOrEmptiesAFiredSlot()
        Ui.Run(Sub()
                   Start()
                   Main.CmbFunction.Text = "Schedule Function"
                   Main.CmdSaS(0).PerformClick()
                   ' Yesterday plus one minute, sent through CStr and CDate so it has no
                   ' fractional seconds. One step of any recurrence puts it ahead of now, so a
                   ' moved slot does not fire again.
                   Dim Fired As Date = CDate(CStr(Now.AddDays(-1).AddMinutes(1)))
                   For Each Case1 In {({"Daily", Fired.AddDays(1)}), ({"Weekly", Fired.AddDays(7)}), ({"Weekday", Fired.AddDays(1)}), ({"Monthly", Fired.AddMonths(1)}), ({"Yearly", Fired.AddYears(1)})}
                       Main.AValue1 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = CStr(Fired), .Recurrence = Case1(0)}
                       Raise(Main.TMCounter, "OnTick")
                       Assert.Equal(Case1(1), CDate(Main.AValue1.DateValue))
                       Assert.Equal("Hibernate", Main.AValue1.Action)
                   Next
                   ' A Once slot that fires is emptied: both action and recurrence become blank.
                   Main.AValue1 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = CStr(Fired), .Recurrence = "Once"}
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal({"", ""}, {Main.AValue1.Action, Main.AValue1.Recurrence})
                   ' A Daily slot three days late moves past now in a single tick, not by one
                   ' step. From Fired minus 3 days it moves 4 days, to Fired plus 1 day, about one
                   ' minute from now.
                   Main.AValue2 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = CStr(Fired.AddDays(-3)), .Recurrence = "Daily"}
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal(Fired.AddDays(1), CDate(Main.AValue2.DateValue))

                   ' Three slots due at once need three ticks, one per slot. Slot 1 is empty and
                   ' slot 2 is in the future by now, so these ticks go to slots 3, 4 and 5.
                   Main.AValue3 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = CStr(Fired), .Recurrence = "Yearly"}
                   Main.AValue4 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = CStr(Fired), .Recurrence = "Yearly"}
                   Main.AValue5 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = CStr(Fired), .Recurrence = "Yearly"}
                   For Tick = 3 To 5
                       Raise(Main.TMCounter, "OnTick")
                   Next
                   Assert.Equal({Fired.AddYears(1), Fired.AddYears(1), Fired.AddYears(1)}, {CDate(Main.AValue3.DateValue), CDate(Main.AValue4.DateValue), CDate(Main.AValue5.DateValue)})
                   Assert.Equal({"Hibernate", "Hibernate", "Hibernate"}, {Main.AValue3.Action, Main.AValue4.Action, Main.AValue5.Action})
               End Sub)
    End Sub

    <Fact>
    Public Sub SlotsWaitWhileAReminderIsOpen()
        Ui.Run(Sub()
                   Start()
                   Dim Fired As String = CStr(Now.AddMinutes(-1))
                   Main.AValue1 = New Form1.Avalue With {.Action = "Reminder", .FileName = "Lunch", .DateValue = Fired, .Recurrence = "Once"}
                   Main.AValue2 = New Form1.Avalue With {.Action = "Hibernate", .DateValue = Fired, .Recurrence = "Daily"}
                   Main.CmbFunction.Text = "Schedule Function"
                   Main.CmdSaS(0).PerformClick()
                   Answer(Sub() Raise(Main.TMCounter, "OnTick"),
                          Dialog(Of Reminder)(Sub(Dialog1)
                                                  ' A tick while the reminder is open must leave slot
                                                  ' 2's date unchanged.
                                                  Raise(Main.TMCounter, "OnTick")
                                                  Assert.Equal(Fired, Main.AValue2.DateValue)
                                                  Dialog1.OK_Button.PerformClick()
                                              End Sub), Box("No"))
                   ' Once the reminder is closed and No is answered to the cancel prompt, the next
                   ' tick moves slot 2 by its one Daily step.
                   Raise(Main.TMCounter, "OnTick")
                   Assert.Equal(CDate(Fired).AddDays(1), CDate(Main.AValue2.DateValue))
               End Sub)
    End Sub

    <Fact>
    Public Sub SetClearsARowAlreadyDueAndKeepsALaterOne()
        Ui.Run(Sub()
                   Start()
                   Answer(Sub() Main.SASMnu_Schedule.PerformClick(),
                          Dialog(Of Frm_Schedule)(Sub(Schedule)
                                                      Schedule.Mnu_Modify.PerformClick()
                                                      Schedule.Cmb_Action1.Text = "Shut Down"
                                                      ' Row 1 is five minutes past, so Set empties it and
                                                      ' clears its combo. Its recurrence reads Once. Row 2
                                                      ' is two hours ahead and is kept in memory and in
                                                      ' the store.
                                                      Schedule.DT_Date1.Value = Now.AddMinutes(-5)
                                                      Schedule.Cmb_Action2.Text = "Hibernate"
                                                      Schedule.DT_Date2.Value = Now.AddHours(2)
                                                      Schedule.Mnu_Set.PerformClick()
                                                      Assert.Equal("", Schedule.Cmb_Action1.Text)
                                                      Schedule.Close()
                                                  End Sub))
                   Assert.Equal({"", "Once"}, {Main.AValue1.Action, Main.AValue1.Recurrence})
                   Assert.Equal("", Stored("{58a871478e856b86b85}", Slot(1)))
                   Assert.Equal("Hibernate", Main.AValue2.Action)
                   Assert.Equal("Hibernate", Stored("{58a871478e856b86b85}", Slot(2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheScheduleUntickedRemovesTheRunEntry()
        Ui.Run(Sub()
                   Start()
                   ' The Run entry is planted beforehand, so closing the schedule with the startup
                   ' box unticked must remove it, store "In-Active" and write the integer 0 under
                   ' the second name.
                   Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "Auto Shut Down", "Autoshutdown.exe")
                   Answer(Sub() Main.SASMnu_Schedule.PerformClick(),
                          Dialog(Of Frm_Schedule)(Sub(Schedule)
                                                      Assert.False(Schedule.Check_Load.Checked)
                                                      Schedule.Close()
                                                  End Sub))
                   Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "Auto Shut Down", Nothing))
                   Assert.Equal("In-Active", Stored("{58a871478e856b86b85}"))
                   Assert.Equal(0, Registry.GetValue(Key, "{58a871478f856b86b85}", Nothing))
               End Sub)
    End Sub
End Class
