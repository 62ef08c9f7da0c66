Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices

''' <summary>
''' Each test runs in a child process of its own (this assembly as a program), so that the program's
''' modules, forms and My.Settings start fresh as at a real start, its End stops only that child, and
''' its command line holds only the options the test gives. The child runs the test's body on its UI
''' thread and answers the program's dialogs as a user would.
''' </summary>
Public Module Child

    Private ReadOnly TestVariable As String = "VELTERIO_TEST"
    Private ReadOnly Answers As New Queue(Of DialogResult)

    ''' <summary>The text of every dialog the program showed, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>In the test runner: what the last child and the programs it started printed.</summary>
    Public ChildOutput As String

    ''' <summary>The child's home folder, with the Desktop the program saves and logs to.</summary>
    Public Home As String

    ''' <summary>The program's main form, its default instance as My.Forms makes it at the start.</summary>
    Public ReadOnly Property MainForm As FormMain
        Get
            Return Global.VelteRio.My.MyProject.Forms.FormMain
        End Get
    End Property

    Friend ReadOnly Property Settings As Global.VelteRio.My.MySettings
        Get
            Return Global.VelteRio.My.MySettings.Default
        End Get
    End Property

    Public ReadOnly Property Desktop As String
        Get
            Return Path.Combine(Home, "Desktop")
        End Get
    End Property

    ''' <summary>
    ''' In the test runner: runs the calling test in a child process with the given options and a new
    ''' home folder, checks how it ended, and returns True. In the child: returns False, so that the
    ''' test's body runs. A test whose program ends through End passes ends:=True.
    ''' </summary>
    Public Function Started(Optional options As String = "", Optional ends As Boolean = False,
                            <CallerMemberName> Optional test As String = "") As Boolean
        If Environment.GetEnvironmentVariable(TestVariable) IsNot Nothing Then Return False
        Home = Path.Combine(Path.GetTempPath(), "VelteRio.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Desktop)
        Dim testClass As String = New StackFrame(1).GetMethod().DeclaringType.FullName
        Dim program As String = New Uri(Assembly.GetExecutingAssembly().CodeBase).LocalPath
        Dim start As New ProcessStartInfo("mono", """" & program & """ " & options) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        start.EnvironmentVariables(TestVariable) = testClass & "." & test
        start.EnvironmentVariables("HOME") = Home
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using run As Process = Process.Start(start)
            Dim output = run.StandardOutput.ReadToEndAsync()
            Dim errors = run.StandardError.ReadToEndAsync()
            If Not run.WaitForExit(60000) Then
                run.Kill()
                run.WaitForExit()
            End If
            ChildOutput = output.Result
            Assert.True(run.ExitCode = 0 AndAlso ChildOutput.Contains("PASSED") <> ends, ChildOutput & errors.Result)
        End Using
        Return True
    End Function

    ''' <summary>The image the last capture saved, under the name and folder the main form shows.</summary>
    Public Function Saved() As Bitmap
        Using stream As New MemoryStream(File.ReadAllBytes(Path.Combine(MainForm.TextBoxPathName.Text, MainForm.TextBoxFileName.Text)))
            Return New Bitmap(stream)
        End Using
    End Function

    ''' <summary>The error log that LogErrorOut writes on the desktop.</summary>
    Public Function ErrorLog() As String
        Return File.ReadAllText(Directory.GetFiles(Desktop, "*LogErrorOut*").Single(), Text.Encoding.GetEncoding("Shift_JIS"))
    End Function

    ''' <summary>The answers to give the next dialogs, in order; a dialog with none left gets OK.</summary>
    Public Sub Answer(ParamArray results As DialogResult())
        For Each result In results
            Answers.Enqueue(result)
        Next
    End Sub

    ''' <summary>Lets the program's windows and timers run for the given time.</summary>
    Public Sub Wait(milliseconds As Integer)
        Dim watch = Stopwatch.StartNew()
        Do While watch.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Runs another program while the program's windows go on answering, and returns its output.</summary>
    Public Function Run(program As String, arguments As String) As String
        Using other As Process = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output = other.StandardOutput.ReadToEndAsync()
            Do Until other.HasExited
                Wait(10)
            Loop
            Return output.Result
        End Using
    End Function

    ''' <summary>What xwininfo tells of the window with the title, once it is there.</summary>
    Public Function Geometry(title As String) As String
        Dim watch = Stopwatch.StartNew()
        Do
            Geometry = Run("xwininfo", "-name """ & title & """")
        Loop Until Geometry.Contains("Width") Or watch.ElapsedMilliseconds > 10000
    End Function

    <STAThread>
    Public Function Main() As Integer
        Home = Environment.GetEnvironmentVariable("HOME")
        Dim name As String = Environment.GetEnvironmentVariable(TestVariable)
        Dim testClass As Type = Assembly.GetExecutingAssembly().GetType(name.Substring(0, name.LastIndexOf(".")))
        Dim answerer As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler answerer.Tick, AddressOf AnswerDialogs
        Try
            testClass.GetMethod(name.Substring(name.LastIndexOf(".") + 1)).Invoke(Activator.CreateInstance(testClass), Nothing)
        Catch ex As TargetInvocationException
            Console.WriteLine(ex.InnerException.ToString() & vbLf & "Dialogs:" & vbLf & String.Join(vbLf, Messages))
            Return 1
        End Try
        Console.WriteLine("PASSED")
        Return 0
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If dialog.GetType().Name = "MessageBoxForm" AndAlso dialog.Visible AndAlso dialog.DialogResult = DialogResult.None Then
                Messages.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                dialog.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

End Module
