Imports System.Xml
Imports System.Threading
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml.XPath

''' <summary>
''' Main launcher window: handles self-update, login, the server browser, game launch and the
''' registry-backed settings, and shares its state through the fields below.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Compared as plain text against the server's version string in Auto_update, and appended to
    ''' the window title in Form1_Load.
    ''' </summary>
    Dim Version = "1.0.0.0AJ" '<---- Edit Build Version Here 
    ''' <summary>
    ''' Holds the logged-in user name: set by a successful login in Button3_Click and cleared by
    ''' logout. JoinServer treats an empty value as not logged in and shows the login box instead.
    ''' </summary>
    Dim myAccount ' As Object
    ''' <summary>
    ''' Becomes 1 only when the login reply is exactly "Successful (A)", and 0 on a plain
    ''' "Successful".
    ''' </summary>
    Dim admin = 0

    ''' <summary>
    ''' File name only, with no directory, so every file operation on it resolves against the
    ''' current directory that Form1_Load sets to the startup path before calling Auto_update.
    ''' </summary>
    Dim executable = System.IO.Path.GetFileName(Application.ExecutablePath)


    ''' <summary>
    ''' Swaps the executable by renaming: the running file becomes ".old", the new build is
    ''' downloaded under the original name and started, and this process ends. If any step throws,
    ''' the ".old" copy is renamed back.
    ''' </summary>
    Sub Auto_update()

        Dim updatename As String
        updatename = (WebReqest("http://updates.example/clientservice/update/main/version.php"))

        If updatename <> "" AndAlso (updatename = Version) = False Then 'New Update Found
            Dim result As DialogResult = MessageBox.Show("An Update is recommend, version: " & updatename, "Update was been found!", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                Try
                    Me.Enabled = False
                    Me.Text = "Updating..."
                    Me.Enabled = False
                    ' A leftover ".old" from an earlier update is deleted first so the rename
                    ' below does not collide with it.
                    If My.Computer.FileSystem.FileExists(executable + ".old") Then
                        Kill(executable + ".old")
                    End If
                    ' Renaming frees the original name while this process keeps running from the
                    ' renamed file.
                    My.Computer.FileSystem.RenameFile(executable, executable + ".old")
                    If My.Computer.FileSystem.FileExists(executable) Then
                        Kill(executable)
                    End If
                    ' Downloads into the freed name in the current directory, which is the startup
                    ' path set in Form1_Load.
                    My.Computer.Network.DownloadFile("http://updates.example/clientservice/update/main/update2.exe", executable)
                    ' Starts the new copy; End then stops this process at once, so only the new
                    ' build stays running.
                    Process.Start(Application.StartupPath & "\" & executable)
                    End
                Catch ex As Exception
                    Try
                        MsgBox("An error occured while updating! Attempting to revert")
                        ' Reverts only when ".old" exists: any partly downloaded file is deleted
                        ' first, then the old file takes back its name.
                        If My.Computer.FileSystem.FileExists(executable & ".old") Then
                            If My.Computer.FileSystem.FileExists(executable) Then
                                Kill(executable)
                            End If
                            My.Computer.FileSystem.RenameFile(executable & ".old", executable)
                        End If
                        MsgBox("Update Successfully Reverted.")
                        Me.Enabled = True
                    Catch ex2 As Exception
                        ' When even the revert throws, the application exits rather than running
                        ' in an unknown state.
                        MsgBox("Failed to revert update :(")
                        End
                    End Try
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the current directory must be set before Auto_update and Launch_Game use
    ''' relative file names, and Auto_update may end the process before the rest of this method
    ''' runs.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Computer.FileSystem.CurrentDirectory = Application.StartupPath
        Auto_update()
        Panel11.BringToFront()
        Me.Text = "Expansive Civilian Warfare Launcher " + Version

        ' Trans defaults to 0. A stored 1 checks CheckBox1, and its CheckedChanged handler then
        ' sets the opacity and writes the value back.
        Dim trans = My.Computer.Registry.GetValue("HKEY_CURRENT_USER" & "\" & "Software\CytaFen\ECW", "Trans", 0)
        If trans = 1 Then
            CheckBox1.Checked = True
        End If
        Dim offline = My.Computer.Registry.GetValue("HKEY_CURRENT_USER" & "\" & "Software\CytaFen\ECW", "offline", "0")
        offline = Nothing

        ' SelectedIndex is only set when the list has items. The stored index defaults to 3 and is
        ' saved again in Form1_FormClosing.
        If distanceviewlist.Items.Count > 0 Then
            Dim distanceView = My.Computer.Registry.GetValue("HKEY_CURRENT_USER" & "\" & "Software\CytaFen\ECW", "DistanceView", 3)
            distanceviewlist.SelectedIndex = distanceView
            distanceView = Nothing
        End If
        Dim ECWname = My.Computer.Registry.GetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "name", Nothing)
        Dim ECWpas = My.Computer.Registry.GetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "login_password", Nothing)
        ' The stored value is the MD5 hex of the password, not the password itself. It is placed
        ' in the password box, and Button3_Click recognises a box equal to the saved value and
        ' sends it without hashing it again. An empty stored string compares equal to Nothing, so
        ' it is not prefilled.
        If (ECWpas = Nothing) = False Then

            Login_Username.Text = ECWname
            Login_Password.Text = ECWpas
            LOGIN_REM_PASS.Checked = True
        End If
        ' Only starts the asynchronous fetch; the grid fills later in RunWorkerCompleted.
        Serverlist_Refresh()
        Panel11.Visible = False
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Persists the view distance index that Form1_Load restores on the next start.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\CytaFen\ECW", "DistanceView", distanceviewlist.SelectedIndex)
        Thread.Sleep(200)
    End Sub

    ''' <summary>
    ''' Cycles Label26 through three glyphs on each tick to animate it. Any other text in the label
    ''' stops the cycle.
    ''' </summary>
    Private Sub Earth_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Earth.Tick
        If Label26.Text = "ü" Then
            Label26.Text = "ý"
        ElseIf Label26.Text = "ý" Then
            Label26.Text = "þ"
        ElseIf Label26.Text = "þ" Then
            Label26.Text = "ü"
        End If
    End Sub

    ''' <summary>
    ''' Checked means fully opaque and unchecked means 0.96 opacity. The state is stored as 1 or 0
    ''' for Form1_Load.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If (CheckBox1.Checked = True) Then
            Me.Opacity = 1
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\CytaFen\ECW", "Trans", 1)
        ElseIf (CheckBox1.Checked = False) Then
            Me.Opacity = 0.96
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\CytaFen\ECW", "Trans", 0)
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Serverlist_Refresh()
    End Sub

    Private Sub RefreshServerListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshServerListToolStripMenuItem.Click
        Serverlist_Refresh()
    End Sub
    ''' <summary>
    ''' The IsBusy guard lets the button, the menu item and the timer all call this without
    ''' RunWorkerAsync throwing while a fetch is still running. PictureBox2 is the loading
    ''' indicator, hidden again in RunWorkerCompleted.
    ''' </summary>
    Sub Serverlist_Refresh()
        If Not Refresh_Serverlist_Thread.IsBusy Then
            PictureBox2.Visible = True
            Refresh_Serverlist_Thread.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause; it only presses Button10, which in turn calls Serverlist_Refresh.
    ''' </summary>
    Private Sub Refresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button10.PerformClick()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        JoinServerToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Centres the loading indicator on the grid's size. For example, a grid 400 high with a
    ''' 32-high picture gives Top = 200 - 16 = 184.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        '//Configure Loading Anim Placement
        PictureBox2.Top = (DataGridView1.Height / 2) - (PictureBox2.Height / 2)
        PictureBox2.Left = (DataGridView1.Width / 2) - (PictureBox2.Width / 2)


    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        JoinServerToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' On a right click the context menu opens only over cells in columns 0 to 3. The clicked row
    ''' is then made the only selected row, even in other columns, so JoinServer reads the row the
    ''' user clicked.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Dim hti As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)

            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.ColumnIndex = 0 Then
                Serverlist_menu.Show(DataGridView1, New Point(e.X, e.Y))
            End If
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.ColumnIndex = 1 Then
                Serverlist_menu.Show(DataGridView1, New Point(e.X, e.Y))
            End If
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.ColumnIndex = 2 Then
                Serverlist_menu.Show(DataGridView1, New Point(e.X, e.Y))
            End If
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.ColumnIndex = 3 Then
                Serverlist_menu.Show(DataGridView1, New Point(e.X, e.Y))
            End If

            Dim ht As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.Cell Then
                If Not DataGridView1.Rows(ht.RowIndex).Selected Then
                    DataGridView1.ClearSelection()
                    DataGridView1.Rows(ht.RowIndex).Selected = True
                End If
            End If


        End If

    End Sub

    ''' <summary>
    ''' Shared across threads: the reader is created in DoWork on the worker thread and then read
    ''' and closed in RunWorkerCompleted on the UI thread.
    ''' </summary>
    Dim xmlFile As XmlReader

    Private Sub Refresh_Serverlist_Thread_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Refresh_Serverlist_Thread.DoWork
        Try
            ' Only the reader is created here; the DataSet is filled from it in
            ' RunWorkerCompleted.
            xmlFile = XmlReader.Create("http://servers.example/serverlistxml.php", New XmlReaderSettings())

        Catch ex2 As Exception
            MsgBox("Error: " & ex2.Message)
        End Try
    End Sub

    Private Sub Refresh_Serverlist_Thread_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Refresh_Serverlist_Thread.RunWorkerCompleted
        Try
            'Create new Dataset and read the file into the set
            Dim ds As New DataSet
            ' When DoWork failed, xmlFile is either Nothing or the previous, already closed
            ' reader. ReadXml then throws, the empty Catch swallows it, and the grid keeps its old
            ' rows.
            ds.ReadXml(xmlFile)
            xmlFile.Close()

            'Set the datagridview datasource to the first table in the dataset (Store).
            DataGridView1.DataSource = ds.Tables(0)

        Catch ex As Exception

        End Try

        ' Runs whether or not loading succeeded, so the indicator never stays visible.
        PictureBox2.Visible = False

    End Sub

    ''' <summary>
    ''' Periodic refresh; the IsBusy check in Serverlist_Refresh skips a tick while a fetch is still
    ''' running.
    ''' </summary>
    Private Sub Refresh_Serverlist_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refresh_Serverlist.Tick
        Serverlist_Refresh()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Accepts user names of 3 to 32 characters inclusive: "ab" is rejected and "abc" passes.
        If Login_Username.Text.Length < 3 Or Login_Username.Text.Length > 32 Then
            MsgBox("Error username must be greather than 3 and less than 32", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim savedPassword = My.Computer.Registry.GetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "login_password", Nothing)
        Dim loginResult
        ' This reads as (Text = savedPassword) = False. A freshly typed password differs from the
        ' saved hash and is hashed before sending. A box that still holds the prefilled hash is
        ' sent unchanged, so the hash is never hashed twice.
        If Login_Password.Text = savedPassword = False Then

            loginResult = PHP("http://ecw.example/admin/User/client/login.php", "POST", "ucusername=" + WebUtility.UrlEncode(Login_Username.Text) + "&ucpassword=" + MD5CalcString(Login_Password.Text))
        Else
            Dim pass As String = "ucusername=" + WebUtility.UrlEncode(Login_Username.Text) + "&ucpassword="
            loginResult = PHP("http://ecw.example/admin/User/client/login.php", "POST", pass & savedPassword)
        End If
        ' The two success replies differ only in the admin flag. Any other reply, including
        ' "ERROR" from PHP, is shown in Login_Err.
        If loginResult = "Successful" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "name", Login_Username.Text)
            ' The stored password changes only when a new one was typed. With remember unchecked
            ' an empty string is stored, and Form1_Load treats that as no saved password.
            If Login_Password.Text = savedPassword = False Then
                If LOGIN_REM_PASS.Checked = True Then
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "login_password", MD5CalcString(Login_Password.Text))
                Else
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "login_password", "")
                End If
            End If
            myAccount = Login_Username.Text
            admin = 0
            Loginbox.Visible = False
            Login_Password.Clear()
            ' Re-enters the join flow, which now passes its logged-in check.
            JoinServerToolStripMenuItem.PerformClick()
        ElseIf loginResult = "Successful (A)" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "name", Login_Username.Text)
            If Login_Password.Text = savedPassword = False Then
                If LOGIN_REM_PASS.Checked = True Then
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "login_password", MD5CalcString(Login_Password.Text))
                Else
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER" & "\" & "Software\ECW\client", "login_password", "")
                End If
            End If
            myAccount = Login_Username.Text
            admin = 1
            Loginbox.Visible = False
            Login_Password.Clear()
            JoinServerToolStripMenuItem.PerformClick()
        Else
            Login_Err.Visible = True
            Login_Err.Text = loginResult
            Login_Password.Clear()
        End If

    End Sub
    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutToolStripMenuItem.Click
        ' Clearing the name makes the next join attempt show the login box again.
        myAccount = String.Empty
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LaunchSinglePlayerToolStripMenuItem.PerformClick()
    End Sub

    Private Sub LaunchSinglePlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchSinglePlayerToolStripMenuItem.Click
        ' Offline launch: online = 0 skips all validation, and a view distance of 0 selects
        ' "Game0.exe".
        Launch_Game(0, 0, 0, 0, 0, 0, 0)
    End Sub
    ''' <summary>
    ''' Launches "Game&lt;view_distance&gt;.exe" from the current directory, adding connect
    ''' arguments when online = 1. Late-bound comparisons with Nothing also match 0 and "", so an
    ''' empty view distance aborts the launch. Names must be at most 15 characters.
    ''' </summary>
    Sub Launch_Game(ByVal name, ByVal ip, ByVal port, ByVal view_distance, ByVal password, ByVal online, ByVal conn_password)
        If online = 1 Then
            If ip = Nothing Then
                MsgBox("An Error Occured. IP NULL", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If port = Nothing Then
                MsgBox("An Error Occured. Port NULL", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If view_distance = Nothing Then
                MsgBox("An error occured, Your view distance in options menu is left empty. Launch aborted", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If name = Nothing Then
                MsgBox("Username not long enough", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf name.Length > 15 Then
                MsgBox("Launch Aborted, Username Too long less than 15", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        Dim isECW As Boolean
        ' For example, a view distance of "3" checks for "Game3.exe" next to the launcher, since
        ' Form1_Load set the current directory.
        isECW = My.Computer.FileSystem.FileExists("Game" & view_distance & ".exe")
        If isECW = False Then
            MsgBox("Your ECW is either out of date, corrupt, missing. This can be caused by a misconfiguration of the view distance in the options menu or a bad install or outdated install to the game. Please double check your settings or reinstall ECW.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try
            If online = 1 Then
                Dim proc As New Process
                proc.StartInfo.WorkingDirectory = (Application.StartupPath)
                proc.StartInfo.FileName = "Game" & view_distance & ".exe"
                ' Double quotes are stripped so the name cannot end the quoted argument early.
                name = Replace(name, ControlChars.Quote, "")
                ' "0" is the no-password marker; JoinServer passes the integer 0, and the
                ' late-bound comparison treats it as equal to "0". Otherwise spaces are removed
                ' from the password before it is quoted.
                If conn_password = "0" Then
                    proc.StartInfo.Arguments = ("+connect " & ip & ":" & port & " " & "+netplayername " & ControlChars.Quote & name & ControlChars.Quote & " /multi")
                Else
                    conn_password = conn_password.replace(" ", Nothing)
                    proc.StartInfo.Arguments = ("+connect " & ip & ":" & port & " " & "+netplayername " & ControlChars.Quote & name & ControlChars.Quote & " " & "+password " & ControlChars.Quote & conn_password & ControlChars.Quote & " /multi")
                End If
                proc.Start()
            Else
                ' Offline mode starts the game with no arguments.
                Process.Start("Game" & view_distance & ".exe")
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the selected server. If nobody is logged in it shows the login box, and Button3_Click
    ''' calls this again after a successful login.
    ''' </summary>
    Private Sub JoinServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JoinServerToolStripMenuItem.Click
        If myAccount = String.Empty Then
            Loginbox.Visible = True
            Exit Sub
        End If
        Dim ip
        Dim haspassword
        Dim vpass
        Dim port
        Dim servername
        Dim row As DataGridViewRow
        If DataGridView1.SelectedRows.Count > 0 Then
            ' With several rows selected, the loop leaves the values from the last row enumerated.
            For Each row In DataGridView1.SelectedRows
                ip = row.Cells(4).Value
                port = row.Cells(5).Value
                servername = row.Cells(0).Value
                haspassword = row.Cells(6).Value
            Next row
            row.Dispose()
        End If
        ' With no selection servername stays Nothing, which compares equal to String.Empty, so the
        ' method just returns.
        If servername = String.Empty Then
            Exit Sub
        End If
        ' Cell 6 is compared to "yes" case-insensitively. An empty or cancelled InputBox aborts
        ' the join.
        If haspassword.tolower = "yes" Then
            vpass = InputBox("Password for " & servername & ":", "Join Server")
            If vpass <> "" Then
                Launch_Game(myAccount, ip, port, distanceviewlist.Text, 0, 1, vpass)
            End If
        Else
            Launch_Game(myAccount, ip, port, distanceviewlist.Text, 0, 1, 0)
        End If
    End Sub

    ''' <summary>
    ''' Keeps its value between WebReqest calls, so a failed request returns the previous call's
    ''' response, or Nothing before any request has succeeded.
    ''' </summary>
    Dim lastResponse = Nothing
    ''' <summary>
    ''' Returns text up to and including the first occurrence of var. For example, ("abc=def", "=")
    ''' gives InStr 4 and length 4+1-1 = 4, so "abc=". A missing one-character var gives length 0
    ''' and an empty result.
    ''' </summary>
    Function trimend(ByVal text, ByVal var)
        Dim str As String = text
        Dim chopstr As String
        chopstr = Mid(str, 1, InStr(1, str, var) + Len(var) - 1)
        trimend = chopstr
    End Function

    ''' <summary>
    ''' Returns the zero-based piece of text split on splitz, so (",", "a,b,c", 1) gives "b". An
    ''' index out of range is swallowed by On Error Resume Next and leaves the result Nothing.
    ''' </summary>
    Function wordquest(ByVal splitz, ByVal text, ByVal number) As String
        On Error Resume Next
        Dim words() As String
        words = Split(text, splitz)
        wordquest = words(number)
        On Error Resume Next

    End Function

    ''' <summary>
    ''' Performs a GET with a 5 second timeout. Only WebException is caught, and on it the stored
    ''' lastResponse is returned unchanged.
    ''' </summary>
    Function WebReqest(ByVal URL) As String
        Dim request As System.Net.HttpWebRequest
        Dim reader As StreamReader

        request = System.Net.HttpWebRequest.Create(URL)
        request.Timeout = 5000 ' Otherwise the web-request will take a long time to time-out on error.

        ' Create a new 'HttpWebRequest' Object to the mentioned URL.
        ' An exception is raised if the URL generates an 404 HTTP response.
        ' Response objects must be closed to free any associated resources.
        Try
            Using response As System.Net.WebResponse = request.GetResponse
                Dim httpResponse As System.Net.HttpWebResponse = response
                Dim responseStream As Stream = httpResponse.GetResponseStream()

                ' Get the response stream into a reader.
                reader = New StreamReader(responseStream)
                ' Read the whole contents and return as a string.
                lastResponse = reader.ReadToEnd()
            End Using

            request = Nothing
        Catch ex As System.Net.WebException
        End Try

        Return lastResponse

    End Function
    ''' <summary>
    ''' Uses Rijndael with a 256-bit block as well as a 256-bit key, CBC mode and zero padding. The
    ''' key and IV strings are taken as ASCII bytes, so each must come to 32 bytes for these sizes.
    ''' </summary>
    Function DecryptRJ256(ByVal prm_key As String, ByVal prm_iv As String, ByVal prm_text_to_decrypt As String)

        Dim sEncryptedString As String = prm_text_to_decrypt
        Dim myRijndael As New System.Security.Cryptography.RijndaelManaged()

        myRijndael.Padding = System.Security.Cryptography.PaddingMode.Zeros
        myRijndael.Mode = System.Security.Cryptography.CipherMode.CBC
        myRijndael.KeySize = 256
        myRijndael.BlockSize = 256
        Dim key() As Byte
        Dim IV() As Byte

        key = System.Text.Encoding.ASCII.GetBytes(prm_key)
        IV = System.Text.Encoding.ASCII.GetBytes(prm_iv)


        Dim decryptor As System.Security.Cryptography.ICryptoTransform = myRijndael.CreateDecryptor(key, IV)
        Dim sEncrypted As Byte() = System.Convert.FromBase64String(sEncryptedString)

        ' New Byte(n) allocates n+1 elements. A single Read fills part of the buffer, and the
        ' bytes it does not fill stay zero.
        Dim fromEncrypt() As Byte = New Byte(sEncrypted.Length) {}

        Dim msDecrypt As System.IO.MemoryStream = New System.IO.MemoryStream(sEncrypted)
        Dim csDecrypt As System.Security.Cryptography.CryptoStream = New System.Security.Cryptography.CryptoStream(msDecrypt, decryptor, System.Security.Cryptography.CryptoStreamMode.Read)

        csDecrypt.Read(fromEncrypt, 0, fromEncrypt.Length)

        ' Keeps only letters, digits, hyphens and slashes, which also removes the zero padding and
        ' the unfilled zero bytes at the end of the buffer.
        Return System.Text.RegularExpressions.Regex.Replace(System.Text.ASCIIEncoding.ASCII.GetString(fromEncrypt), "[^A-Za-z0-9\-/]", "")

    End Function


    ''' <summary>
    ''' Sends data as a form-urlencoded body with the given method and returns the server's text. On
    ''' any exception it shows a message box and returns "ERROR", which Button3_Click then displays
    ''' as a login error.
    ''' </summary>
    Function PHP(ByVal url As String, ByVal method As String, ByVal data As String)
        Try
            'Init variable
            'Init WebRequest And main vars
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(url)

            'Set the method
            request.Method = method

            'Convert the string into an byte array.
            Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(data)

            'Set the content type of the data being posted.
            request.ContentType = "application/x-www-form-urlencoded"

            'Set the content length of the string being posted.
            request.ContentLength = byteArray.Length

            'Get the request stream.
            Dim dataStream As System.IO.Stream = request.GetRequestStream()

            'Write the data to the request stream.
            dataStream.Write(byteArray, 0, byteArray.Length)

            'Close the Stream object.
            dataStream.Close()


            'Get the response
            Dim response As System.Net.WebResponse = request.GetResponse()

            'Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            'Open the stream using a streamreader for easy access.
            Dim reader As New System.IO.StreamReader(dataStream)

            'Read the content.
            Dim responseFromServer As String = reader.ReadToEnd()


            'Clean up
            reader.Close()
            dataStream.Close()
            response.Close()

            Return responseFromServer
        Catch ex As Exception
            Dim err As String
            err = ErrorToString()
            ' ErrorToString returns the current Err message, matched here as exact text to spot a
            ' URL without a scheme.
            If err = "Invalid URI: The format of the URI could not be determined." Then
                MsgBox("ERROR! Must have HTTP:// before the URL.")
            Else
                MsgBox(err)
            End If
            Return "ERROR"
        End Try
    End Function


    ''' <summary>
    ''' Returns the 32-character lowercase hex MD5 of the UTF-8 bytes; "abc" gives
    ''' 900150983cd24fb0d6963f7d28e17f72. This is the form both sent at login and stored in the
    ''' registry.
    ''' </summary>
    Public Function MD5CalcString(ByVal strData As String) As String

        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim byteData As Byte() = System.Text.Encoding.UTF8.GetBytes(strData)
        Dim byteHash As Byte() = md5.ComputeHash(byteData)
        md5 = Nothing

        Return ByteArrayToString(byteHash)

    End Function

    Private Function ByteArrayToString(ByVal arrInput() As Byte) As String
        ' Each byte becomes two uppercase hex digits, lowered at the end, so the output is twice
        ' as long as the initial capacity.
        Dim sb As New System.Text.StringBuilder(arrInput.Length)
        For i As Integer = 0 To arrInput.Length - 1
            sb.Append(arrInput(i).ToString("X2"))
        Next
        Return sb.ToString().ToLower
    End Function


    ''' <summary>
    ''' Copies a directory with every error suppressed, so the caller cannot tell failure from
    ''' success, and no value is returned.
    ''' </summary>
    Function CopyDirectory(ByVal SourcePath As String, ByVal DestinationPath As String, ByVal overwriteexisting As Boolean)
        On Error Resume Next
        My.Computer.FileSystem.CopyDirectory(SourcePath, DestinationPath, overwriteexisting)
        On Error Resume Next
    End Function


End Class
