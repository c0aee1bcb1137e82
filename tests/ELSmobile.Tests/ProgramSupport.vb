Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports RalroVio

''' <summary>
''' Runs test bodies on one STA thread with a message loop, as the program runs: its forms'
''' default instances live on that thread, and modal dialogs pump its messages.
''' </summary>
Friend Module UI
    Private Host As Form

    Public Sub Run(ByVal body As Action)
        If Host Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    Host = New Form()
                                    Host.CreateControl()
                                    Dim h = Host.Handle
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        Host.Invoke(New Action(Sub()
                                   Try
                                       body()
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                               End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Runs act from the message loop, after what runs now, as a queued user action.</summary>
    Public Sub Later(ByVal act As Action)
        Host.BeginInvoke(act)
    End Sub

    ''' <summary>Calls a form's private handler, as its control's event would.</summary>
    Public Function Raise(ByVal target As Object, ByVal handler As String, ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function
End Module

''' <summary>
''' Answers the modal dialogs that the program opens, in order, as a user would: each step acts
''' on the newest open modal window, once it is of the kind the step is for. The texts of the message boxes seen are kept. A window left
''' open when no step is left is cancelled after a while, and Dispose reports it.
''' </summary>
Friend Class Dialogs
    Implements IDisposable
    Private WithEvents Tick As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly Steps As New Queue(Of Action(Of Form))
    Private Pending As Boolean
    Private ReadOnly Busy As New HashSet(Of Form)
    Private Seen As Form
    Private IdleTicks As Integer
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly LeftOpen As New List(Of String)
    ' The kind of window each step is for; a step without one acts on any.
    Private Shared ReadOnly Kinds As New Runtime.CompilerServices.ConditionalWeakTable(Of Action(Of Form), Func(Of Form, Boolean))

    Private Shared Function Kind(ByVal act As Action(Of Form), ByVal isFor As Func(Of Form, Boolean)) As Action(Of Form)
        Kinds.Add(act, isFor)
        Return act
    End Function

    Public Sub New(ParamArray steps() As Action(Of Form))
        For Each s In steps
            Me.Steps.Enqueue(s)
        Next
        Tick.Start()
    End Sub

    ''' <summary>Answers a message box.</summary>
    Public Shared Function Answer(ByVal result As MsgBoxResult) As Action(Of Form)
        Return Kind(Sub(f)
                        f.DialogResult = CType(result, DialogResult)
                        f.Close()
                    End Sub, Function(f) f.GetType().Name = "MessageBoxForm")
    End Function

    ''' <summary>Types into an input box and presses OK (Nothing presses Cancel).</summary>
    Public Shared Function Input(ByVal text As String) As Action(Of Form)
        Return Kind(Sub(f)
                        Dim box = f.Controls.OfType(Of TextBox)().First()
                        If text Is Nothing Then f.CancelButton.PerformClick() : Return
                        box.Text = text
                        f.AcceptButton.PerformClick()
                    End Sub, Function(f) f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Any())
    End Function

    ''' <summary>Acts on the program's own dialog, which must be of type T.</summary>
    Public Shared Function [On](Of T As Form)(ByVal act As Action(Of T)) As Action(Of Form)
        Return Kind(Sub(f) act(DirectCast(f, T)), Function(f) TypeOf f Is T)
    End Function

    Public ReadOnly Property Done As Boolean
        Get
            Return Steps.Count = 0 AndAlso Not Pending
        End Get
    End Property

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tick.Tick
        If Pending Then Exit Sub
        Dim top As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then top = f
        Next
        If top Is Nothing Then IdleTicks = 0 : Exit Sub
        ' A window whose step still runs (e.g. in a DoEvents before the dialog it opens) waits.
        If Busy.Contains(top) Then Exit Sub
        ' So does a program window whose own code still runs below this tick, e.g. a Shown handler
        ' in a DoEvents.
        If top.GetType().Assembly Is GetType(RalroVio.eventsF).Assembly AndAlso New StackTrace().GetFrames().Any(Function(fr) fr.GetMethod()?.DeclaringType Is top.GetType()) Then Exit Sub
        ' A window newly on top is left one tick, so that its Shown handlers have run.
        If top IsNot Seen Then Seen = top : Exit Sub
        Dim isFor As Func(Of Form, Boolean) = Nothing
        If Steps.Count = 0 OrElse (Kinds.TryGetValue(Steps.Peek(), isFor) AndAlso Not isFor(top)) Then
            IdleTicks += 1
            If IdleTicks < 50 Then Exit Sub
            LeftOpen.Add(top.Text)
            top.DialogResult = DialogResult.Cancel
            top.Close()
            Exit Sub
        End If
        Dim text = TryCast(top.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(top), String)
        If text IsNot Nothing Then Messages.Add(text)
        Dim act = Steps.Dequeue()
        IdleTicks = 0
        Pending = True
        ' The step runs from the message loop, not inside this tick, so that a dialog it opens
        ' gets its own answers.
        top.BeginInvoke(New Action(Sub()
                                       Pending = False
                                       Busy.Add(top)
                                       Try
                                           act(top)
                                       Catch ex As Exception
                                           LeftOpen.Add(top.Text & " (the step failed: " & ex.Message & ")")
                                       Finally
                                           Busy.Remove(top)
                                       End Try
                                   End Sub))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Stop()
        Tick.Dispose()
        Assert.True(LeftOpen.Count = 0, "dialogs left open: " & String.Join(", ", LeftOpen))
    End Sub
End Class

''' <summary>
''' Starts the program's state as its start does: a working folder holding the shipped language
''' file, MainInit, the English texts, the database and, where asked, the demo data.
''' </summary>
Friend Module TestProgram
    ''' <summary>The program's default form instances, as its own code reaches them.</summary>
    Public ReadOnly Property Program As Global.RalroVio.My.MyProject.MyForms
        Get
            Return Global.RalroVio.My.MyProject.Forms
        End Get
    End Property

    Private DemoCopy As String

    Public ReadOnly Property Folder As String
        Get
            Return WorkingDir0
        End Get
    End Property

    Private Sub Start()
        If AppTitle <> "" Then Exit Sub
        Dim dir = Path.Combine(Path.GetTempPath(), "elsmobile-tests-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(dir)
        ' The files that the program's folder holds beside it.
        For Each f In {"ELSmobile.lg", "soltedorComDll32.dll"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Path.Combine(dir, f), True)
        Next
        CreateNewUserKey("Software", "SOLTEDOR Sicherheitstechnik")
        CreateNewUserKey("Software\SOLTEDOR Sicherheitstechnik", "ELSmobile")
        addReg("dir", dir)
        Assert.True(MainInit())
        LANGUAGE = "UK"
        LG_GR = False
        Assert.True(LoadTextFile(WorkingDir & "ELSmobile.lg", LANGUAGE))
    End Sub

    ''' <summary>An empty database, opened as the program opens it.</summary>
    Public Sub EmptyDatabase()
        Start()
        DLL_OpenDatabase(WorkingDir)
        DB_resetDBToDefault()
        DB_SetVersion(69)
        DLL_CloseDatabase()
        DLL_OpenDatabase(WorkingDir)
        DEMO_MODE = PDA_PDAAUTHDONE() = 0
        PasswordOK = False
    End Sub

    ''' <summary>A database holding the demo data, as keeping "DEMO" at the start makes it.</summary>
    Public Sub DemoDatabase()
        Start()
        If DemoCopy Is Nothing Then
            EmptyDatabase()
            create_demo_data()
            DLL_CloseDatabase()
            DemoCopy = Path.Combine(Folder, "demo.copy")
            File.Copy(Path.Combine(Folder, "ELSmobile.db"), DemoCopy, True)
        End If
        File.Copy(DemoCopy, Path.Combine(Folder, "ELSmobile.db"), True)
        DLL_OpenDatabase(WorkingDir)
        DEMO_MODE = PDA_PDAAUTHDONE() = 0
        PasswordOK = False
    End Sub

    ''' <summary>The slots of the stored devices, each with its type and name.</summary>
    Public Function Devices() As List(Of Tuple(Of Integer, Byte, String))
        Devices = New List(Of Tuple(Of Integer, Byte, String))
        For i = 0 To 199
            Dim type As Byte, id As Integer, name = New String(dllChr(0), 41), data = New String(dllChr(0), 21)
            If ELS_DBgetELSdevice(i, type, id, name, data) = 1 Then Devices.Add(Tuple.Create(i, type, RTrim(Mid(name, 1, 40))))
        Next
    End Function

    ''' <summary>The slots of the stored transponders.</summary>
    Public Function Transponders() As List(Of Integer)
        Transponders = New List(Of Integer)
        For i = 0 To 2999
            Dim type As Byte, id As Integer, s1 = New String(dllChr(0), 21), s2 = s1, s3 = s1
            If ELS_DBgetTransponder(i, type, id, s1, s2, s3) = 1 Then Transponders.Add(i)
        Next
    End Function
End Module
