' One test for each job of the launcher, then the rules and error paths they rest on.
Partial Public Class LauncherTests

    ''' <summary>
    ''' The hash the launcher stores for Red Baron after a login with the password flyhigh, as
    ''' RememberPassword checks; the accounts data matches names and hashes ignoring case.
    ''' </summary>
    Private Const BaronMD5 = "a9071fbe0379ea38bd6684c48de6e9f4"
    ''' <summary>
    ''' The game log line for a join of the first server: the view distance text "300 (default)"
    ''' makes the file Game300 (default).exe, and the name is quoted because it holds a space.
    ''' </summary>
    Private Const FirstServer = "Game300 (default).exe +connect 127.0.0.1:27015 +netplayername ""Red Baron"" /multi"

    <Fact>
    Public Sub Start_RestoresSettingsAndShowsServerList()
        ' In the test runner this starts ECW.Tests.exe for this test and returns True once the
        ' child passed; in the child the fixture is Nothing, so it returns False and the body
        ' below runs.
        If InOwnProcess() Then Return
        ' The settings are written before Start so that the form reads them while it loads: Trans
        ' 1 ticks CheckBox1, DistanceView 6 shows as 750, and a stored password ticks the remember
        ' box.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\ECW", "Trans", 1)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\ECW", "DistanceView", 6)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ECW\client", "name", "Red Baron")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\ECW\client", "login_password", BaronMD5)
        Dim form = Start()
        Assert.Equal("Expansive Civilian Warfare Launcher 1.0.0.0AJ", form.Text)
        Assert.True(form.CheckBox1.Checked)
        Assert.Equal(1.0, form.Opacity)
        Assert.Equal("750", form.distanceviewlist.Text)
        Assert.Equal("Red Baron", form.Login_Username.Text)
        Assert.Equal(BaronMD5, form.Login_Password.Text)
        Assert.True(form.LOGIN_REM_PASS.Checked)
        ' The two rows come from servers.xml, which Main copies afresh from stubdata before each
        ' test.
        Assert.Equal({"Harbour Front", "Clan Night"}, form.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        Assert.Equal("no", form.DataGridView1.Rows(0).Cells(6).Value)
        ' Messages gathers the text of every message box and input box, so an empty list means the
        ' start raised none.
        Assert.Empty(Messages)
        form.Close()
    End Sub

    <Fact>
    Public Sub AutoUpdate_DeclinedOrFailed_LeavesLauncherInPlace()
        If InOwnProcess() Then Return
        IO.File.WriteAllText(Path.Combine(StandData, "version.txt"), "1.0.0.1AJ")
        ' The update renames and replaces the launcher's own file, in its folder: here ECW.Tests.exe.
        Dim executable = Path.Combine(Folder, Path.GetFileName(Application.ExecutablePath))
        Dim launcher = IO.File.ReadAllBytes(executable)

        ' The Dialogs timer closes each message box with this answer; No declines the update.
        Answer = DialogResult.No
        Start().Close()
        Assert.Equal({"An Update is recommend, version: 1.0.0.1AJ"}, Messages)
        Assert.Equal(launcher, IO.File.ReadAllBytes(executable))
        ' The update's backup copy, named with .old, must not be left behind.
        Assert.False(IO.File.Exists(executable & ".old"))

        ' The stand-in offers no update2.exe: the download fails and the launcher is put back.
        Messages.Clear()
        ' Yes goes on to the download, which answers 404 because WebStand removes ECW_UPDATE_FILE
        ' from the server's environment, so the launcher reverts.
        Answer = DialogResult.Yes
        Dim form = Start()
        Assert.Equal({"An Update is recommend, version: 1.0.0.1AJ", "An error occured while updating! Attempting to revert", "Update Successfully Reverted."}, Messages)
        Assert.Equal(launcher, IO.File.ReadAllBytes(executable))
        Assert.False(IO.File.Exists(executable & ".old"))
        ' After the revert the form must still accept input.
        Assert.True(form.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub RefreshButtonAndMenu_LoadTheChangedList()
        If InOwnProcess() Then Return
        Dim form = Start()
        Dim list = Path.Combine(StandData, "servers.xml")
        ' The server reads its data folder on each request, so the edited file is what the next
        ' refresh loads.
        IO.File.WriteAllText(list, IO.File.ReadAllText(list).Replace("Harbour Front", "Night Raid"))
        form.Button10.PerformClick()
        ' The loading picture shows as soon as the click returns, and the list arrives later, so
        ' the test waits for it to hide again.
        Assert.True(form.PictureBox2.Visible)
        WaitFor(Function() Not form.PictureBox2.Visible)
        Assert.Equal("Night Raid", form.DataGridView1.Rows(0).Cells(0).Value)
        IO.File.WriteAllText(list, IO.File.ReadAllText(list).Replace("Night Raid", "Dawn Patrol"))
        form.RefreshServerListToolStripMenuItem.PerformClick()
        WaitFor(Function() Not form.PictureBox2.Visible)
        Assert.Equal("Dawn Patrol", form.DataGridView1.Rows(0).Cells(0).Value)
        form.Close()
    End Sub

    <Fact>
    Public Sub Login_GoesOnToJoinTheSelectedServer()
        If InOwnProcess() Then Return
        Dim form = Start()
        SelectRow(form, 0)
        LogIn(form, "Red Baron", "flyhigh")
        ' A successful login hides the login box before the game start is awaited.
        Assert.False(form.Loginbox.Visible)
        WaitForGame(FirstServer)
        form.Close()
    End Sub

    <Fact>
    Public Sub Login_ShowsTheServersAnswer_AndChecksTheName()
        If InOwnProcess() Then Return
        Dim form = Start()
        ' No row is selected here; this part checks only the login answer.
        LogIn(form, "Red Baron", "wrong")
        Assert.True(form.Loginbox.Visible)
        Assert.True(form.Login_Err.Visible)
        Assert.Equal("Wrong password", form.Login_Err.Text)
        ' A refused login clears the password field but keeps the box open.
        Assert.Equal("", form.Login_Password.Text)

        ' Two letters are below the name length the launcher asks for; the message box is read by
        ' a timer tick, hence the wait for it.
        form.Login_Username.Text = "Al"
        form.Button3.PerformClick()
        WaitFor(Function() Messages.Count = 1)
        Assert.Equal("Error username must be greather than 3 and less than 32", Messages(0))

        ' An admin's answer is "Successful (A)": logged in all the same.
        SelectRow(form, 0)
        form.Login_Username.Text = "Warden"
        form.Login_Password.Text = "keys4all"
        form.Button3.PerformClick()
        Assert.False(form.Loginbox.Visible)
        ' Warden holds no space, so the game log line carries the name unquoted.
        WaitForGame("Game300 (default).exe +connect 127.0.0.1:27015 +netplayername Warden /multi")
        form.Close()
    End Sub

    <Fact>
    Public Sub RememberPassword_StoresTheMD5_AndTheNextStartLogsInWithIt()
        If InOwnProcess() Then Return
        Dim form = Start()
        ' The box is ticked before the login, so the hash is stored at that login and before the
        ' form closes.
        form.LOGIN_REM_PASS.Checked = True
        SelectRow(form, 0)
        LogIn(form, "Red Baron", "flyhigh")
        Assert.Equal(BaronMD5, My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\ECW\client", "login_password", Nothing))
        form.Close()

        form = Start()
        ' On the next start the password field holds the stored hash, and Join then Login sends it
        ' unchanged.
        Assert.Equal(BaronMD5, form.Login_Password.Text)
        SelectRow(form, 0)
        form.Button2.PerformClick()
        form.Button3.PerformClick()
        Assert.False(form.Loginbox.Visible)
        ' Two lines: one game start from each launcher run.
        WaitFor(Function() GameLog().Length = 2)
        form.Close()
    End Sub

    <Fact>
    Public Sub Join_PasswordServer_AsksForThePassword()
        If InOwnProcess() Then Return
        Dim form = StartLoggedIn()
        SelectRow(form, 1)
        ' Row 1 needs a password; while Typed is Nothing the timer cancels the input box titled
        ' Join Server, and no game starts.
        form.JoinServerToolStripMenuItem.PerformClick()
        Assert.Equal({"Join Server"}, Messages)
        Assert.Single(GameLog())
        ' With Typed set, the timer types it into the box and answers OK, so the join passes it as
        ' +password.
        Typed = "letmein"
        form.JoinServerToolStripMenuItem.PerformClick()
        WaitForGame("Game300 (default).exe +connect 127.0.0.1:27016 +netplayername ""Red Baron"" +password letmein /multi")
        form.Close()
    End Sub

    <Fact>
    Public Sub LaunchGame_RefusesWhatItCannotStart()
        If InOwnProcess() Then Return
        Dim form = Start()
        ' Each call leaves out or spoils one value, and each raises its own message box, in the
        ' order asserted below.
        form.Launch_Game("Red Baron", Nothing, "27015", "300 (default)", 0, 1, 0)
        form.Launch_Game("Red Baron", "127.0.0.1", Nothing, "300 (default)", 0, 1, 0)
        form.Launch_Game("Red Baron", "127.0.0.1", "27015", "", 0, 1, 0)
        form.Launch_Game(Nothing, "127.0.0.1", "27015", "300 (default)", 0, 1, 0)
        ' Sixteen letters are more than the name may have.
        form.Launch_Game("SixteenLettersAB", "127.0.0.1", "27015", "300 (default)", 0, 1, 0)
        WaitFor(Function() Messages.Count = 5)
        Assert.Equal({"An Error Occured. IP NULL", "An Error Occured. Port NULL",
                      "An error occured, Your view distance in options menu is left empty. Launch aborted",
                      "Username not long enough", "Launch Aborted, Username Too long less than 15"}, Messages)

        ' A game file that is missing: joining from a folder without the games.
        SelectRow(form, 0)
        LogIn(form, "Red Baron", "flyhigh")
        WaitForGame(FirstServer)
        ' From a folder without the game files the next join finds no game to start.
        Environment.CurrentDirectory = Path.GetTempPath()
        form.Button2.PerformClick()
        WaitFor(Function() Messages.Count = 6)
        Assert.StartsWith("Your ECW is either out of date, corrupt, missing.", Messages(5))
        ' Only the line from the first join is in the log.
        Assert.Single(GameLog())
        form.Close()
    End Sub

    <Fact>
    Public Sub SinglePlayer_StartsGame0()
        If InOwnProcess() Then Return
        Dim form = Start()
        form.Button1.PerformClick()
        ' With no arguments the log line is the file name and a trailing space.
        WaitForGame("Game0.exe ")
        form.Close()
    End Sub

    <Fact>
    Public Sub Logout_AsksForLoginAgain()
        If InOwnProcess() Then Return
        Dim form = StartLoggedIn()
        form.LogoutToolStripMenuItem.PerformClick()
        form.Button2.PerformClick()
        Assert.True(form.Loginbox.Visible)
        Assert.Single(GameLog())
        form.Close()
    End Sub

    <Fact>
    Public Sub RightClick_SelectsTheRowAndOpensTheServerMenu()
        If InOwnProcess() Then Return
        Dim form = Start()
        SelectRow(form, 0)
        ' Column 2 of row 1, clicked five pixels inside its corner; OnMouseDown is protected, so
        ' it is called through reflection.
        Dim cell = form.DataGridView1.GetCellDisplayRectangle(2, 1, False)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.DataGridView1,
            {New MouseEventArgs(MouseButtons.Right, 1, cell.X + 5, cell.Y + 5, 0)})
        Assert.True(form.DataGridView1.Rows(1).Selected)
        Assert.False(form.DataGridView1.Rows(0).Selected)
        Assert.True(form.Serverlist_menu.Visible)
        ' The menu is closed before the form so that no popup stays open.
        form.Serverlist_menu.Close()
        form.Close()
    End Sub

    <Fact>
    Public Sub ViewDistance_PicksTheGameFile_AndIsRemembered()
        If InOwnProcess() Then Return
        Dim form = Start()
        ' With no DistanceView stored the list starts at 300 (default).
        Assert.Equal("300 (default)", form.distanceviewlist.Text)
        ' Index 7 shows as 1000 and picks Game1000.exe.
        form.distanceviewlist.SelectedIndex = 7
        SelectRow(form, 0)
        LogIn(form, "Red Baron", "flyhigh")
        WaitForGame("Game1000.exe +connect 127.0.0.1:27015 +netplayername ""Red Baron"" /multi")
        form.Close()
        ' The value is checked after Close, so it is written by then.
        Assert.Equal(7, My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\ECW", "DistanceView", Nothing))
        form = Start()
        Assert.Equal("1000", form.distanceviewlist.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub Transparency_SetsTheOpacity_AndIsRemembered()
        If InOwnProcess() Then Return
        Dim form = Start()
        ' Without a stored Trans the form is slightly see-through; the comparison is to two
        ' decimal places.
        Assert.Equal(0.96, form.Opacity, 2)
        form.CheckBox1.Checked = True
        Assert.Equal(1.0, form.Opacity)
        ' Each change of the box is written to the registry at once.
        Assert.Equal(1, My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\ECW", "Trans", Nothing))
        form.CheckBox1.Checked = False
        Assert.Equal(0.96, form.Opacity, 2)
        Assert.Equal(0, My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\ECW", "Trans", Nothing))
        form.Close()
    End Sub

    <Fact>
    Public Sub LoadingSplash_TurnsTheGlobe_AndThePictureIsCentredOverTheGrid()
        If InOwnProcess() Then Return
        Dim form = Start()
        Dim glyphs = form.Label26.Text
        WaitFor(Function()
                    ' A glyph is added only when the label has changed since the last one seen, so
                    ' four entries are four turns of the globe.
                    If Not glyphs.EndsWith(form.Label26.Text) Then glyphs &= form.Label26.Text
                    Return glyphs.Length = 4
                End Function)
        ' The four glyphs seen must be a consecutive run of the repeating three-glyph cycle.
        Assert.Contains(glyphs, "üýþüýþ")
        form.Size = New Drawing.Size(1200, 800)
        ' Resizing the form keeps the picture at 220 by 19 pixels.
        Assert.Equal(New Drawing.Size(220, 19), form.PictureBox2.Size)
        ' Its centre, Left plus half of 220, must be within a pixel of the grid's centre: for a
        ' grid 1000 wide, Left is 390.
        Assert.InRange(form.PictureBox2.Left + 110 - form.DataGridView1.Width / 2, -1, 1)
        Assert.InRange(form.PictureBox2.Top + 9.5 - form.DataGridView1.Height / 2, -1, 1)
        form.Close()
    End Sub

    <Fact>
    Public Sub PublicHelpers_ComputeWhatTheirNamesSay()
        If InOwnProcess() Then Return
        Dim form = Start()
        ' The MD5 of abc, as lower-case hex.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", form.MD5CalcString("abc"))
        ' The body of version.txt, trimmed by the server.
        Assert.Equal("1.0.0.0AJ", form.WebReqest("http://updates.example/clientservice/update/main/version.php"))
        Assert.Equal("Successful", form.PHP("http://ecw.example/admin/User/client/login.php", "POST", "ucusername=Red Baron&ucpassword=" & BaronMD5))
        ' Here the result is the text up to and including the first lo.
        Assert.Equal("hello", form.trimend("hello world", "lo"))
        ' Words are counted from zero, and an index past the last word gives Nothing.
        Assert.Equal("b", form.wordquest(",", "a,b,c", 1))
        Assert.Null(form.wordquest(",", "a,b,c", 5))

        ' Each is 32 ASCII characters, which is 256 bits, matching the block and key size below.
        Dim key = "0123456789abcdef0123456789abcdef", iv = "fedcba9876543210fedcba9876543210"
        Dim rijndael As New Security.Cryptography.RijndaelManaged With {.BlockSize = 256, .KeySize = 256, .Padding = Security.Cryptography.PaddingMode.Zeros}
        Dim plain = Text.Encoding.ASCII.GetBytes("Server-Key/42 secret")
        Dim cipher = rijndael.CreateEncryptor(Text.Encoding.ASCII.GetBytes(key), Text.Encoding.ASCII.GetBytes(iv)).TransformFinalBlock(plain, 0, plain.Length)
        ' Zero padding is stripped from the result, and the expected text has no space, as
        ' DecryptRJ256 returns it.
        Assert.Equal("Server-Key/42secret", form.DecryptRJ256(key, iv, Convert.ToBase64String(cipher)))

        Dim source = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ecw-copy-" & Guid.NewGuid().ToString("N"))).FullName
        IO.File.WriteAllText(Path.Combine(source, "a.txt"), "a")
        form.CopyDirectory(source, source & "-copy", True)
        Assert.Equal("a", IO.File.ReadAllText(Path.Combine(source & "-copy", "a.txt")))
        ' The source file is still there, so the folder is copied, not moved.
        Assert.True(IO.File.Exists(Path.Combine(source, "a.txt")))
        ' Both temporary folders are deleted so that no test leaves files behind.
        Directory.Delete(source, True)
        Directory.Delete(source & "-copy", True)
        form.Close()
    End Sub
End Class
