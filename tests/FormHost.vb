Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' Base of the test classes, one instance a test. It starts Form1 the way the program does
''' (My.Application's OnCreateMainForm, then Show), with appdata pointed at a temporary folder of
''' the test's own, and reaches the form's private parts by reflection. Dispose closes the form and
''' removes the folder.
''' </summary>
Public Class FormHost
    Implements IDisposable

    Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Public ReadOnly AppData As String = Path.Combine(Path.GetTempPath(), "timerduo-" & Path.GetRandomFileName())
    Public Form As TimerDuo.Form1
    ''' <summary>When set, the Windows version that the form reads at its start.</summary>
    Public OSVersion As Version

    Public Sub New()
        Directory.CreateDirectory(AppData)
        Environment.SetEnvironmentVariable("appdata", AppData)
    End Sub

    Public Function Start(ParamArray args As String()) As TimerDuo.Form1
        Dim app = TimerDuo.My.MyProject.Application
        app.GetType().GetProperty("InternalCommandLine", Flags).SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(args))
        app.GetType().GetMethod("OnCreateMainForm", Flags).Invoke(app, Nothing)
        Form = app.GetType().GetProperty("MainForm", Flags).GetValue(app)
        If OSVersion IsNot Nothing Then SetValue("OSVer", OSVersion)
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Closes the form as the user does (settings are written) and starts it again.</summary>
    Public Function Restart() As TimerDuo.Form1
        Form.Close()
        Return Start()
    End Function

    ''' <summary>The settings file that the form wrote under appdata.</summary>
    Public ReadOnly Property SettingsFile As String
        Get
            Return Directory.GetFiles(AppData, "*.cfg", SearchOption.AllDirectories).Single()
        End Get
    End Property

    ''' <summary>Changes the value line that follows the key line in the settings file.</summary>
    Public Sub SetSetting(key As String, value As String)
        Dim lines = File.ReadAllLines(SettingsFile)
        lines(Array.IndexOf(lines, key) + 1) = value
        File.WriteAllLines(SettingsFile, lines)
    End Sub

    Public Function Value(name As String) As Object
        Dim f = GetType(TimerDuo.Form1).GetField(name, Flags)
        If f IsNot Nothing Then Return f.GetValue(Form)
        Return GetType(TimerDuo.Form1).GetProperty(name, Flags).GetValue(Form)
    End Function

    Public Sub SetValue(name As String, v As Object)
        GetType(TimerDuo.Form1).GetField(name, Flags).SetValue(Form, v)
    End Sub

    ''' <summary>Raises an event through the object that raises it, e.g. Raise(timer, "OnTick").</summary>
    Public Shared Sub Raise(target As Object, method As String, Optional e As EventArgs = Nothing)
        target.GetType().GetMethod(method, Flags).Invoke(target, {If(e, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    Public Sub Tick(timerName As String, Optional times As Integer = 1)
        For i = 1 To times
            Raise(Value(timerName), "OnTick")
        Next
    End Sub

    ''' <summary>Types a value into a time box and presses Enter there.</summary>
    Public Shared Sub Enter(box As TextBox, text As String)
        box.Text = text
        Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Holds a modifier key down with xdotool, as a person would, while the action runs.</summary>
    Public Sub Holding(key As String, action As Action)
        Xdotool("windowfocus " & Form.Handle.ToString() & " keydown " & key)
        Try
            action()
        Finally
            Xdotool("keyup " & key)
        End Try
    End Sub

    Public Shared Sub Xdotool(args As String)
        Diagnostics.Process.Start("xdotool", args).WaitForExit()
        Pump()
    End Sub

    ''' <summary>Lets the window manager and the form handle what is pending.</summary>
    Public Shared Sub Pump()
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    <DllImport("libc")> Shared Function dup(fd As Integer) As Integer : End Function
    <DllImport("libc")> Shared Function dup2(fd As Integer, fd2 As Integer) As Integer : End Function

    ''' <summary>
    ''' Runs the action with the process's standard output going to a file, and returns what was
    ''' written there: the lines of the stand-ins, managed and native alike.
    ''' </summary>
    Public Function Output(action As Action) As String
        Dim file = Path.Combine(AppData, "stdout.txt")
        Dim saved = dup(1)
        Using fs As New FileStream(file, FileMode.Create)
            dup2(fs.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                action()
            Finally
                Console.Out.Flush()
                dup2(saved, 1)
            End Try
        End Using
        Return IO.File.ReadAllText(file)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Form.Close()
        Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.InvariantCulture
        Directory.Delete(AppData, True)
    End Sub
End Class
