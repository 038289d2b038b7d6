Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on an STA thread of its own, as the program runs on one UI thread: the forms'
''' default instances belong to the thread that made them, and a new thread has a message queue
''' that no earlier Application.Exit has ended. Also answers the message boxes and dialogs that a
''' step opens, and raises the events that only a user or the clock would.
''' </summary>
Module Ui
    Public Const Key As String = "HKEY_CURRENT_USER\Software\{4924573840827465860767}\{0228e555-4f9c-4e35-a3ec-b109a192b4c2}"
    Public ReadOnly ExitLog As String = IO.Path.GetTempFileName()

    Private Raised As Exception
    Private ReadOnly Steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly Boxes As New List(Of String)
    Private WithEvents Poll As System.Windows.Forms.Timer
    Private ReadOnly Waited As New Stopwatch

    Sub New()
        Environment.SetEnvironmentVariable("ASD_EXITWINDOWS_LOG", ExitLog)
        AddHandler Application.ThreadException, Sub(sender, e) Raised = If(Raised, e.Exception)
    End Sub

    ''' <summary>Runs the body on a new install with no forms open.</summary>
    Public Sub Run(ByVal Body As Action)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Thread1 As New Thread(Sub()
                                      Try
                                          Fresh()
                                          Body()
                                          If Raised IsNot Nothing Then Throw New Exception("Raised in an event", Raised)
                                      Catch ex As Exception
                                          Failure = ExceptionDispatchInfo.Capture(ex)
                                      Finally
                                          For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              Open.Dispose()
                                          Next
                                          EndMain()
                                      End Try
                                  End Sub)
        Thread1.SetApartmentState(ApartmentState.STA)
        Thread1.Start()
        Thread1.Join()
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    Private Sub Fresh()
        Raised = Nothing
        Steps.Clear()
        Poll = New System.Windows.Forms.Timer With {.Interval = 50}
        IO.File.WriteAllText(ExitLog, "")
        Registry.CurrentUser.DeleteSubKeyTree("Software\{4924573840827465860767}", False)
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
    End Sub

    ''' <summary>
    ''' Makes the call while answering, in order, the boxes and dialogs it opens; returns the texts
    ''' of the boxes. Fails when a step was not reached.
    ''' </summary>
    Public Function Answer(ByVal Call1 As Action, ByVal ParamArray Takes() As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))) As List(Of String)
        Boxes.Clear()
        For Each Take In Takes
            Steps.Enqueue(Take)
        Next
        Waited.Restart()
        Poll.Start()
        Call1()
        Poll.Stop()
        Assert.True(Steps.Count = 0, "Not reached: step " & (Takes.Length - Steps.Count + 1) & " after boxes " & String.Join(" | ", Boxes))
        Return New List(Of String)(Boxes)
    End Function

    ''' <summary>
    ''' Takes the next step once its form is open. The step runs from the form's message queue,
    ''' not inside this tick, so that a box it opens in turn finds the timer free; after a minute
    ''' without its form, every modal form is closed so that the test fails instead of waiting.
    ''' </summary>
    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        If Steps.Count = 0 Then Return
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Open.Visible AndAlso Steps.Peek().Key(Open) Then
                Dim Take As Action(Of Form) = Steps.Dequeue().Value
                Open.BeginInvoke(Sub() Take(Open))
                Waited.Restart()
                Return
            End If
        Next
        If Waited.Elapsed.TotalSeconds > 60 Then
            For Each Open As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                Open.Close()
            Next
        End If
    End Sub

    ''' <summary>A step that clicks the button of that caption in a message box.</summary>
    Public Function Box(ByVal Button As String) As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))
        Return Named("MessageBoxForm", Sub(Open)
                                           Boxes.Add(CStr(Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open)))
                                           Open.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = Button).PerformClick()
                                       End Sub)
    End Function

    ''' <summary>A step that hands the open dialog of type T to the test.</summary>
    Public Function Dialog(Of T As Form)(ByVal Act As Action(Of T)) As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))
        Return New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(Open) TypeOf Open Is T, Sub(Open) Act(DirectCast(Open, T)))
    End Function

    ''' <summary>A step that hands the open form of a class Mono keeps to itself to the test.</summary>
    Public Function Named(ByVal TypeName As String, ByVal Act As Action(Of Form)) As KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))
        Return New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(Open) Open.GetType().Name = TypeName, Act)
    End Function

    ''' <summary>Types a path into Mono's file dialog and clicks its Open button.</summary>
    Public Sub Pick(ByVal Chooser As FileDialog, ByVal Path As String)
        Dim Field = Function(Name As String) Chooser.GetType().BaseType.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Chooser)
        DirectCast(Field("fileNameComboBox"), ComboBox).Text = Path
        DirectCast(Field("openSaveButton"), Button).PerformClick()
    End Sub

    ''' <summary>Raises an event the way its source does, through its On... method.</summary>
    Public Sub Raise(ByVal Source As Object, ByVal Method As String, Optional ByVal Args As EventArgs = Nothing)
        Source.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Source, New Object() {If(Args, EventArgs.Empty)})
    End Sub

    Public ReadOnly Property Main As ASD20.Form1
        Get
            Return ASD20.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>Starts the program anew: new default instances, as a new process has.</summary>
    Public Function Start() As ASD20.Form1
        EndMain()
        ASD20.My.MyProject.Forms.Reminder = Nothing
        Dim Program1 As ASD20.Form1 = Main
        Program1.Show()
        Return Program1
    End Function

    ''' <summary>
    ''' Disposes the main form's default instance. Mono's NotifyIcon does not join the form's
    ''' container, so a tray icon left showing is disposed apart; else its finalizer hangs the run.
    ''' </summary>
    Private Sub EndMain()
        If ASD20.My.MyProject.Forms.m_Form1 IsNot Nothing Then ASD20.My.MyProject.Forms.m_Form1.SASNotifyIcon.Dispose()
        ASD20.My.MyProject.Forms.Form1 = Nothing
    End Sub

    ''' <summary>The program has ended: its window is closed and its tray icon gone.</summary>
    Public Sub AssertEnded(ByVal Program1 As ASD20.Form1)
        Assert.False(Program1.Visible Or Program1.SASNotifyIcon.Visible)
    End Sub

    ''' <summary>The registry key of schedule slot 1 to 5.</summary>
    Public Function Slot(ByVal Number As Integer) As String
        Return Key.Replace("b4c2}", "b4c" & Number & Number & "}")
    End Function

    Public Function ExitRequests() As String
        Return IO.File.ReadAllText(ExitLog)
    End Function

    ''' <summary>A value as the program stores it, read back through its own codeit.</summary>
    Public Function Stored(ByVal Name As String, Optional ByVal Subkey As String = Key) As String
        Dim Value As String = Registry.GetValue(Subkey, Name, "")
        ASD20.codeit(Value, "Decode")
        Return Value
    End Function
End Module
