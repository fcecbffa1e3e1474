' How the tests run the launcher. Each test runs in a process of its own, ECW.Tests.exe started
' from this folder, which holds the launcher and the game stand-ins: there the launcher's
' Application.StartupPath is this folder, as it is beside ECW.exe. The web stand-in runs once for
' all tests, on data that each test starts afresh.
Partial Public Class LauncherTests
    Implements IClassFixture(Of WebStand)

    Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly StandData As String = Environment.GetEnvironmentVariable("ECW_STUB_DATA")
    Private ReadOnly stand As WebStand
    Private Shared WithEvents Dialogs As Timer
    Private Shared Messages As New List(Of String)
    Private Shared Answer As DialogResult = DialogResult.No
    Private Shared Typed As String

    Public Sub New(stand As WebStand)
        Me.stand = stand
    End Sub

    ' In the test runner: runs the calling test in its own process and returns True.
    Private Function InOwnProcess(<Runtime.CompilerServices.CallerMemberName> Optional test As String = "") As Boolean
        If stand Is Nothing Then Return False
        Dim start As New ProcessStartInfo(Path.Combine(Folder, "ECW.Tests.exe")) With {
            .UseShellExecute = False, .WorkingDirectory = Folder, .RedirectStandardOutput = True, .RedirectStandardError = True}
        start.EnvironmentVariables("ECW_TEST") = test
        start.EnvironmentVariables("ECW_STUB_DATA") = stand.Data
        start.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & stand.Port
        Using child = Process.Start(start)
            Dim output = child.StandardOutput.ReadToEndAsync(), errors = child.StandardError.ReadToEndAsync()
            If Not child.WaitForExit(90000) Then child.Kill()
            child.WaitForExit()
            Assert.True(child.ExitCode = 0, test & " failed:" & vbLf & output.Result & errors.Result)
        End Using
        Return True
    End Function

    ' ECW.Tests.exe: runs the test that ECW_TEST names, from a known registry state and fresh
    ' stand-in data, answering message and input boxes; leaves the registry clean.
    <STAThread>
    Public Shared Function Main() As Integer
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim test = GetType(LauncherTests).GetMethod(Environment.GetEnvironmentVariable("ECW_TEST"))
        For Each file In Directory.GetFiles(Path.Combine(Folder, "stubdata"))
            IO.File.Copy(file, Path.Combine(StandData, Path.GetFileName(file)), True)
        Next
        IO.File.Delete(Path.Combine(Folder, "game.log"))
        ClearRegistry()
        Dialogs = New Timer With {.Interval = 100, .Enabled = True}
        Try
            test.Invoke(New LauncherTests(Nothing), Nothing)
            Return 0
        Catch ex As TargetInvocationException
            Console.WriteLine(ex.InnerException.ToString())
            Return 1
        Finally
            ClearRegistry()
        End Try
    End Function

    Private Shared Sub ClearRegistry()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\CytaFen", False)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\ECW", False)
    End Sub

    Private Shared Sub Dialogs_Tick(sender As Object, e As EventArgs) Handles Dialogs.Tick
        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            box.DialogResult = Answer
        Next
        ' An input box: typed into, or cancelled while Typed is Nothing.
        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType() Is GetType(Form)).ToList()
            Messages.Add(box.Text)
            box.Controls.OfType(Of TextBox)().Single().Text = Typed
            box.DialogResult = If(Typed Is Nothing, DialogResult.Cancel, DialogResult.OK)
        Next
    End Sub

    ' Starts the launcher as the program does: the application framework's main form, shown,
    ' with its server list loaded.
    Private Shared Function Start() As Form1
        Dim app As New Global.ECW.My.MyApplication()
        Dim framework = GetType(ApplicationServices.WindowsFormsApplicationBase)
        framework.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form = CType(framework.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form1)
        form.Show()
        WaitFor(Function() Not form.PictureBox2.Visible)
        Return form
    End Function

    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(20)
        Do Until condition()
            If DateTime.Now > until Then Throw New TimeoutException("The launcher did not get there in time.")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' The lines of the game stand-in's log: one a start.
    Private Shared Function GameLog() As String()
        Dim log = Path.Combine(Folder, "game.log")
        Return If(IO.File.Exists(log), IO.File.ReadAllLines(log), {})
    End Function

    Private Shared Sub WaitForGame(line As String)
        WaitFor(Function() GameLog().Contains(line))
    End Sub

    Private Shared Sub SelectRow(form As Form1, row As Integer)
        form.DataGridView1.ClearSelection()
        form.DataGridView1.Rows(row).Selected = True
    End Sub

    ' Join asks for the account, and the login goes on to join the selected server.
    Private Shared Sub LogIn(form As Form1, name As String, password As String)
        form.Button2.PerformClick()
        Assert.True(form.Loginbox.Visible)
        form.Login_Username.Text = name
        form.Login_Password.Text = password
        form.Button3.PerformClick()
    End Sub

    ' Starts the launcher and logs in through Join on the first server, which starts the game.
    Private Shared Function StartLoggedIn() As Form1
        Dim form = Start()
        SelectRow(form, 0)
        LogIn(form, "Red Baron", "flyhigh")
        WaitForGame(FirstServer)
        Return form
    End Function
End Class

' The web stand-in (stubs/WebStub), on a free port, with data in a folder of its own.
Public Class WebStand
    Implements IDisposable

    Public ReadOnly Data As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ecw-stand-" & Guid.NewGuid().ToString("N"))).FullName
    Public ReadOnly Port As Integer
    Private ReadOnly stub As Process

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim start As New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebStub.exe")) With {.UseShellExecute = False}
        start.EnvironmentVariables("ECW_STUB_PORT") = Port.ToString()
        start.EnvironmentVariables("ECW_STUB_DATA") = Data
        start.EnvironmentVariables.Remove("ECW_UPDATE_FILE")
        stub = Process.Start(start)
        Dim until = DateTime.Now.AddSeconds(20)
        Do
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException When DateTime.Now < until
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        stub.Kill()
        Directory.Delete(Data, True)
    End Sub
End Class
