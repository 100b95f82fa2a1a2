''' <summary>Login, the main window and its administrator checks.</summary>
Public Class StartTests
    ''' <summary>
    ''' Each test starts from a rebuilt database that holds this academic year, so the login form
    ''' has Year to offer, as the second test checks.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        Exec("insert into ACADEMIC values(?,?,?)", Year, New Date(2026, 6, 1), New Date(2027, 4, 30))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndTheLoginStays()
        ' The watcher collects the message box texts shown while it is in scope. A refused login
        ' must show exactly one message and leave the login form visible.
        Using w As New MessageWatcher
            Dim login As New frmlogin
            login.Show()
            login.UserTextBox.Text = "Admin"
            login.PasswordTextBox.Text = "wrong"
            login.LoginButton.PerformClick()
            Assert.Equal({"Invalid User or Password"}, w.Messages)
            Assert.True(login.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AdminOpensTheMainWindowTitledWithTheSchool()
        Exec("insert into schoolname(schname, cityortown) values(?,?)", "Green Valley School", "Pune")
        Dim login As New frmlogin
        login.Show()
        ' The year box is filled when the form is shown, so it already reads Year before anyone
        ' logs in.
        Assert.Equal(Year, login.AcademicYearComboBox.Text)
        login.UserTextBox.Text = "Admin"
        login.PasswordTextBox.Text = "admin"
        login.LoginButton.PerformClick()
        ' Pumping messages lets the main window opened by the login finish loading before its
        ' title is read.
        Application.DoEvents()
        Assert.Equal("Admin", P_user)
        Assert.Equal(Year, acadamicyear)
        Assert.Equal("Green Valley School", My.Forms.MainForm.ScreenTitle1.Text)
    End Sub

    <Fact>
    Public Sub OtherUsersAreNotAdministrators()
        P_user = "clerk"
        Dim main As New MainForm
        main.Show()
        ' Each of the four administrator-only items is clicked in turn. The label is cleared
        ' before every click, so a message left over from the previous item cannot pass for a new
        ' refusal.
        For Each item As ToolStripMenuItem In {main.SCHOOLINFOToolStripMenuItem, main.USERPRIVILEGESToolStripMenuItem, main.PROMOTIONToolStripMenuItem, main.WITHDRAWALToolStripMenuItem}
            main.MessageLabel.Text = ""
            item.PerformClick()
            Assert.Equal("You Are Not Administrator", main.MessageLabel.Text)
        Next
        Using w As New MessageWatcher
            main.ToolStripButton2.PerformClick()
            Assert.Equal({"Help file not found"}, w.Messages)
        End Using
    End Sub

    ''' <summary>The program as a user starts it: log in, then EXIT ends the whole program.</summary>
    <Fact>
    Public Sub LoginThenExitEndsTheProgram()
        ' The built program runs under mono in a process of its own. Its output is redirected so
        ' it does not write to the test's console.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "STUDENTMANAGEMENTSYSTEM.exe") & """") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        Try
            ' The synchronous search waits until a visible window named Login belongs to this
            ' process. The first line of its output is taken as that window.
            Dim login As String = Xdo("search --sync --onlyvisible --pid " & program.Id & " --name ^Login$").Split(ChrW(10))(0)
            ' Clicking inside the window gives it focus before typing. The half-second pause lets
            ' that focus settle.
            Xdo("mousemove --window " & login & " 170 30 click 1")
            Threading.Thread.Sleep(500)
            Xdo("type Admin")
            Xdo("key Tab")
            Xdo("type admin")
            Xdo("key Return")
            Dim main As String = Xdo("search --sync --onlyvisible --pid " & program.Id & " --name ^MainForm$").Split(ChrW(10))(0)
            ' The EXIT click is tried up to ten times, each followed by a wait of up to 1.5
            ' seconds for the process to end, because the main window may not take clicks as soon
            ' as it is found.
            For i As Integer = 1 To 10
                Threading.Thread.Sleep(500)
                Xdo("mousemove --window " & main & " 100 340 click 1")
                If program.WaitForExit(1500) Then Exit For
            Next
            Assert.True(program.HasExited)
        Finally
            ' A process still running after a failed assert is killed, so it does not outlive the
            ' test.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub
End Class
