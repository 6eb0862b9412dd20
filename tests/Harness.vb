Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A serial line with the battery modules' stand-in on its other end: socat links a pty at Port
''' and runs ModuleBus.exe with the given modules (see stubs/ModuleBus/BatteryModule.vb).
''' </summary>
Public Class SerialBus
    Implements IDisposable

    Public ReadOnly Port As String
    Private ReadOnly m_folder As String
    Private ReadOnly m_socat As Process

    Public Sub New(ByVal ParamArray modules As String())
        m_folder = Path.Combine(Path.GetTempPath(), "bus-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_folder)
        Port = Path.Combine(m_folder, "tty")
        Dim standIn As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ModuleBus.exe")
        Dim command As String = String.Join(" ", {"mono", standIn}.Concat(modules))
        Dim info As New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0} ""EXEC:{1}""", Port, command))
        info.UseShellExecute = False
        info.EnvironmentVariables.Remove("LD_PRELOAD")
        m_socat = Process.Start(info)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While Not File.Exists(Port)
            If watch.Elapsed.TotalSeconds > 10 Then Throw New TimeoutException("socat made no pty")
            Threading.Thread.Sleep(20)
        End While
        ' Lets the stand-in start before the first frame.
        Threading.Thread.Sleep(500)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_socat.HasExited Then m_socat.Kill()
        m_socat.WaitForExit()
        Directory.Delete(m_folder, True)
    End Sub

End Class

''' <summary>
''' Form1 shown as the program shows it, from a settings file that the test writes first, with
''' every message box it opens read into Messages, shown to OnMessage, and answered: with the next
''' of Answers, else OK or Yes.
''' </summary>
Public Class FormDriver
    Implements IDisposable

    Public ReadOnly Form As Form1
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    Public OnMessage As Action(Of String)
    Public ReadOnly LogFolder As String
    Private ReadOnly m_settingsFile As String
    Private WithEvents m_timer As New Timer With {.Interval = 50}

    ''' <summary>settings: name and value pairs written to ModuleDiagG2.config before the start.</summary>
    Public Sub New(ByVal ParamArray settings As String())
        LogFolder = Path.Combine(Path.GetTempPath(), "log-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(LogFolder)
        ' A Settings creates the file where it is missing, so the old one goes first.
        m_settingsFile = New Settings().FilePathAndName
        File.Delete(m_settingsFile)
        Dim store As New Settings()
        For i As Integer = 0 To settings.Length - 1 Step 2
            store.SetValue(settings(i), settings(i + 1))
        Next
        Form = New Form1()
        m_timer.Start()
        Form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the tab page that holds the button, as a user would, and clicks it.</summary>
    Public Sub Click(ByVal button As Button)
        Dim parent As Control = button.Parent
        While parent IsNot Nothing
            If TypeOf parent Is TabPage Then Form.TabBattControl.SelectedTab = DirectCast(parent, TabPage)
            parent = parent.Parent
        End While
        Application.DoEvents()
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Starts reading the module at id on port, with the log folder as logging path.</summary>
    Public Sub StartRead(ByVal port As String, ByVal id As Integer)
        Form.TxtPath.Text = LogFolder
        Click(Form.Button1)
        Form.ComboBoxCOM.Text = port
        Form.ComboBoxModuleID.Text = id.ToString()
        Click(Form.ButtonRead)
    End Sub

    ''' <summary>Lets the form run until condition holds; fails after seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If watch.Elapsed.TotalSeconds > seconds Then Throw New TimeoutException("condition not met; messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Lets the form run for seconds.</summary>
    Public Sub Run(ByVal seconds As Double)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While watch.Elapsed.TotalSeconds < seconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If dialog Is Form OrElse Not dialog.Visible Then Continue For
            Dim buttons As New List(Of Button)
            Dim pending As New Queue(Of Control)(dialog.Controls.Cast(Of Control)())
            While pending.Count > 0
                Dim item As Control = pending.Dequeue()
                If TypeOf item Is Button Then buttons.Add(DirectCast(item, Button))
                For Each child As Control In item.Controls
                    pending.Enqueue(child)
                Next
            End While
            Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(field Is Nothing, dialog.Text, CStr(field.GetValue(dialog))))
            If OnMessage IsNot Nothing Then OnMessage(Messages.Last())
            Dim wanted As String() = If(Answers.Count > 0, {Answers.Dequeue()}, {"OK", "Yes"})
            Dim chosen As Button = buttons.FirstOrDefault(Function(b) wanted.Contains(b.Text.Replace("&", "")))
            If chosen Is Nothing Then dialog.Close() Else chosen.PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        Form.Timer1.Enabled = False
        Form.Timer2.Enabled = False
        Form.Close()
        Form.Dispose()
        Application.DoEvents()
        Directory.Delete(LogFolder, True)
        File.Delete(m_settingsFile)
    End Sub

End Class
