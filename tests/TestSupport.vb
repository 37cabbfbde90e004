Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' Shared by every test: a data folder of its own (XDG_DESKTOP_DIR, read by ConnectionStrings.GetDataPath), a part
''' catalogue, and the printer stand-in on a free port that App.Configuration.PrinterSettings points at.
''' </summary>
Public Class AppFixture
    Implements IDisposable

    ''' <summary>
    ''' A new GUID gives each fixture its own temporary data folder.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "GalaxyTrackTests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly LabelsFile As String = Path.Combine(Folder, "labels.zpl")
    ''' <summary>
    ''' StartPrinter replaces this field, so tests must read it again after a restart instead of
    ''' keeping the old reference.
    ''' </summary>
    Public Printer As ZebraPrinter.PrinterServer

    Public Sub New()
        ' The environment variable is set before any App.Configuration path is read, so every
        ' settings file lands in the temporary folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Folder)
        Directory.CreateDirectory(Path.GetDirectoryName(App.Configuration.ServerSettings))
        ' The catalogue has a comment line and one part: number, description, AIM part number and
        ' process code.
        File.WriteAllLines(App.Configuration.ServerSettings, {"# part number, description, AIM part number, process code", "VI.1001,Bracket, left hand,AIM-1001,19"})
        ' Port 0 gets a free port from the OS, and Printer.Port reports the port actually used.
        StartPrinter(0)
        App.Configuration.PrinterSettings = "127.0.0.1:" & Printer.Port
    End Sub

    Public Sub StartPrinter(Port As Integer)
        ' The labels file stays the same across restarts, so PrintedTags sees labels from before
        ' and after a printer restart.
        Printer = New ZebraPrinter.PrinterServer(Port, LabelsFile)
        Printer.Start()
    End Sub

    ''' <summary>The tag IDs of every label the printer stand-in has printed.</summary>
    Public Function PrintedTags() As List(Of String)
        If Not File.Exists(LabelsFile) Then Return New List(Of String)
        ' Each match is an ^RFW command, then anything up to the next caret, then ^FD with
        ' uppercase hex digits and ^FS. Group 1 is the tag ID.
        Return Regex.Matches(File.ReadAllText(LabelsFile), "\^RFW[^^]*\^FD([0-9A-F]+)\^FS").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the current printer is stopped. A printer a test replaced was already stopped by
        ' that test.
        Printer.Stop()
    End Sub
End Class

''' <summary>
''' This definition ties the name "App" to one shared AppFixture for every class that uses the
''' collection.
''' </summary>
<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class

Public Module UI

    Public Function OpenForm() As frmMain
        Dim Form As New frmMain()
        Form.Show()
        ' A single DoEvents lets the form's load handling run before the test reads its controls.
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Runs the message loop until the condition holds; fails after ten seconds.</summary>
    Public Sub WaitFor(Condition As Func(Of Boolean), Optional What As String = "condition")
        Dim Clock As Stopwatch = Stopwatch.StartNew()
        Do Until Condition()
            ' Ten seconds is the limit. The message names what was awaited, which shows which step
            ' hung.
            If Clock.ElapsedMilliseconds > 10000 Then Throw New TimeoutException("Waited in vain for " & What)
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Pump is used to show that something does not happen. It keeps the message loop running for a
    ''' fixed time and then returns.
    ''' </summary>
    Public Sub Pump(Milliseconds As Integer)
        Dim Clock As Stopwatch = Stopwatch.StartNew()
        Do While Clock.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public Function Field(Target As Object, Name As String) As Object
        ' Only non-public instance fields declared on the target's own runtime type are found.
        Return Target.GetType().GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Target)
    End Function

    Public Function CallPrivate(Target As Object, Name As String, ParamArray Args() As Object) As Object
        ' The arguments must fit the private method's parameters, because Invoke does no overload
        ' resolution beyond the name.
        Return Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

    Public Function Level(Form As frmMain) As String
        ' _currentLevel is rendered with ToString, which for an enum gives its name, such as
        ' "PrintComplete".
        Return Field(Form, "_currentLevel").ToString()
    End Function

    ''' <summary>
    ''' Runs the action while answering the modal windows it opens: each answer runs once, on a visible window
    ''' whose title it names. Returns the titles answered, in order.
    ''' </summary>
    Public Function AnswerDialogs(Action As Action, ParamArray Answers() As Tuple(Of String, Action(Of Form))) As List(Of String)
        Dim Pending As New List(Of Tuple(Of String, Action(Of Form)))(Answers)
        Dim Answered As New List(Of String)
        ' A WinForms timer ticks inside the message loop that a modal ShowDialog runs, so it can
        ' answer dialogs while Action is still blocked on them.
        Using Poll As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler Poll.Tick,
                Sub()
                    For Each Dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
                        ' Windows are matched on their exact title. A window with no pending
                        ' answer is left open.
                        Dim Match = Pending.FirstOrDefault(Function(a) a.Item1 = Dialog.Text)
                        If Match Is Nothing Then Continue For
                        Pending.Remove(Match)
                        Answered.Add(Match.Item1)
                        Match.Item2.Invoke(Dialog)
                        ' Each tick answers at most one window, so a dialog opened by that answer
                        ' is handled on a later tick.
                        Return
                    Next
                End Sub
            Poll.Start()
            Action()
            ' After Action returns, 100 ms of pumping lets any remaining ticks fire before the
            ' timer is disposed.
            Pump(100)
        End Using
        Return Answered
    End Function

    Public Function Answer(Title As String, Action As Action(Of Form)) As Tuple(Of String, Action(Of Form))
        Return Tuple.Create(Title, Action)
    End Function

End Module
