Imports ICSharpCode.SharpZipLib.Zip

Public Class BackUpTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own work folder, named by a
    ''' fresh GUID.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "backup-tests-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Work)
    End Sub

    <Fact>
    Public Sub BackUpWithoutFolderIsRefused()
        Using w As New MessageWatcher, f As New BackUpForm
            f.Show()
            ' With an empty folder, BackUp is refused with a message.
            f.BackUpDirectoryTextBox.Text = ""
            f.BackUpButton.PerformClick()
            Assert.Equal({"BackUp Path should be selected"}, w.Messages)
        End Using
    End Sub

    ''' <summary>The program run as a user runs it: type a folder, click BackUp, answer the message.</summary>
    <Fact>
    Public Sub BackUpWritesTheArchiveAndEnds()
        Dim app As String = AppDomain.CurrentDomain.BaseDirectory
        ' The program is given an SMGS.mdb in its own folder, so the test can check for that file
        ' in the archive.
        File.WriteAllText(Path.Combine(app, "SMGS.mdb"), "database")
        Dim target As String = Directory.CreateDirectory(Path.Combine(Work, "target")).FullName
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(app, "DigitalSchoolBackUp.exe") & """") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        Try
            ' The `--sync` option makes xdotool wait until the window exists. The first line of
            ' its output is that window's id.
            Dim window As String = Xdo("search --sync --onlyvisible --pid " & program.Id & " --name ""^Digital School BackUp$""").Split(ChrW(10))(0)
            ' The clicks and typing go to window positions measured from the window's corner:
            ' first click, then type the folder path, then click again.
            Xdo("mousemove --window " & window & " 100 50 click 1")
            Xdo("type " & target)
            Xdo("mousemove --window " & window & " 50 83 click 1")
            ' "BackUp Completed" shows once the archive is written; answering it ends the program.
            For i As Integer = 1 To 40
                If Directory.GetFiles(target, "SMGS_*.zip").Length > 0 Then Exit For
                Threading.Thread.Sleep(250)
            Next
            ' The Return key is tried up to ten times, with a 0.5 s pause before each and a 1 s
            ' wait for the program to exit.
            For i As Integer = 1 To 10
                Threading.Thread.Sleep(500)
                Xdo("mousemove --window " & window & " 164 64 key Return")
                If program.WaitForExit(1000) Then Exit For
            Next
            Assert.True(program.HasExited)
        Finally
            ' A program still running is killed, so a failed test leaves no process behind.
            If Not program.HasExited Then program.Kill()
        End Try
        ' Single fails unless exactly one archive was written.
        Dim archive As String = Directory.GetFiles(target, "SMGS_*.zip").Single
        Using z As New ZipFile(archive)
            Assert.Equal("SMGS.mdb", z(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub ZipDataStoresTheDatabaseOnly()
        Dim source As String = Directory.CreateDirectory(Path.Combine(Work, "app")).FullName
        File.WriteAllText(Path.Combine(source, "SMGS.mdb"), "database")
        File.WriteAllText(Path.Combine(source, "other.txt"), "other")
        ' Of the two files in the folder, only SMGS.mdb goes into the archive.
        clsZip.ZipData(source, Path.Combine(Work, "SMGS_1.zip"))
        Using z As New ZipFile(Path.Combine(Work, "SMGS_1.zip"))
            Assert.Equal(1, z.Count)
            Assert.Equal("SMGS.mdb", z(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub ZipItIsReadBackByUnzipIt()
        Dim source As String = Directory.CreateDirectory(Path.Combine(Work, "db")).FullName
        File.WriteAllText(Path.Combine(source, "SMGS.mdb"), "database bytes")
        clsZip.ZipIT(source, Path.Combine(Work, "b.zip"))
        ' UnzipIT writes the database as tempDb.mdb in the output folder.
        Assert.True(clsZip.UnzipIT(Path.Combine(Work, "b.zip"), Work & "/out/"))
        Assert.Equal("database bytes", File.ReadAllText(Path.Combine(Work, "out", "tempDb.mdb")))
    End Sub

    <Fact>
    Public Sub UnzipItRefusesAnotherFirstEntry()
        Dim source As String = Directory.CreateDirectory(Path.Combine(Work, "x")).FullName
        File.WriteAllText(Path.Combine(source, "notes.txt"), "x")
        clsZip.ZipIT(source, Path.Combine(Work, "x.zip"))
        Using w As New MessageWatcher
            ' When the first entry is not SMGS.mdb, UnzipIT returns False and shows a message.
            Assert.False(clsZip.UnzipIT(Path.Combine(Work, "x.zip"), Work & "/out2/"))
            Assert.Equal({"Invalid BackUp File"}, w.Messages)
        End Using
    End Sub
End Class
