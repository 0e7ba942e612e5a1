' The four jobs of Form1, run in one class so that they never run in parallel: each test
' moves the process into a fresh working folder, where the form's C:\... paths are file names.
Public Class Form1Tests
    ''' <summary>
    ''' The folder the form watches, created inside each working folder so that the test's file
    ''' actions reach it.
    ''' </summary>
    Const Watched As String = "C:\Dokumente und Einstellungen\Wellevio\Desktop"
    ''' <summary>
    ''' The four log files the form writes, one for each kind of change, read by these names from
    ''' the working folder.
    ''' </summary>
    ReadOnly Logs As String() = {"C:\ChangedFi.rtf", "C:\CreateFi.rtf", "C:\DeleteFi.rtf", "C:\RenameFi.rtf"}

    ' Shows a new Form1 in a fresh working folder that holds the watched and the backup folders.
    Private Function StartForm() As WindowsApplication1.Form1
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each name In {Watched, "C:\backup\changed\", "C:\backup\create\", "C:\backup\rename\", "C:\backup\delete\"}
            Directory.CreateDirectory(Path.Combine(folder, name))
        Next
        Directory.SetCurrentDirectory(folder)
        ' Leaves stale text in one log so that the first test can show that starting the form
        ' empties it.
        File.WriteAllText("C:\ChangedFi.rtf", "left from an earlier run")
        Dim form = New WindowsApplication1.Form1()
        form.Show()
        ' Lets the form finish loading before a test touches the watched folder.
        Application.DoEvents()
        Return form
    End Function

    ' Pumps the form's events until the file holds the text, or ten seconds have passed.
    Private Function WaitFor(file As String, text As String) As String
        Dim content = ""
        Dim until = Now.AddSeconds(10)
        ' On timeout the loop ends and the last content read is still returned, so the caller's
        ' assertion fails and shows what the log held.
        Do While Now < until
            ' Processes the form's pending messages, so it can handle watcher events while the
            ' test waits on this thread.
            Application.DoEvents()
            If IO.File.Exists(file) Then content = IO.File.ReadAllText(file)
            If content.Contains(text) Then Exit Do
            Threading.Thread.Sleep(50)
        Loop
        Return content
    End Function

    <Fact>
    Public Sub StartOpensFourPanesAndEmptiesTheLogs()
        Dim form = StartForm()
        Try
            Assert.Equal("Lorravia File System Watcher", form.Text)
            Assert.Equal(4, form.Controls.OfType(Of RichTextBox)().Count())
            Assert.Equal("Export", form.MainMenuStrip.Items(0).Text)
            For Each log In Logs
                Assert.Equal("", File.ReadAllText(log))
            Next
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WatchLogsEachKindInItsOwnFile()
        Dim form = StartForm()
        Try
            Dim created = Path.Combine(Watched, "a.txt"), renamed = Path.Combine(Watched, "b.txt")
            File.WriteAllText(created, "one")
            ' The log line must start with the kind, then a date of two, two and four digits, an
            ' hours:minutes time and the file's full path.
            Assert.Matches("^Created, \d\d/\d\d/\d{4} \d\d:\d\d " & Text.RegularExpressions.Regex.Escape(created), WaitFor("C:\CreateFi.rtf", "a.txt"))
            File.AppendAllText(created, "two")
            Assert.StartsWith("Changed, ", WaitFor("C:\ChangedFi.rtf", "a.txt"))
            ' Mono's File.Move links and unlinks; a user's mv renames.
            Diagnostics.Process.Start("mv", """" & created & """ """ & renamed & """").WaitForExit()
            Assert.StartsWith("Renamed, ", WaitFor("C:\RenameFi.rtf", "b.txt"))
            File.Delete(renamed)
            Assert.StartsWith("Deleted, ", WaitFor("C:\DeleteFi.rtf", "b.txt"))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ExportWritesTheChangedPane()
        Dim form = StartForm()
        Try
            File.WriteAllText(Path.Combine(Watched, "a.txt"), "one")
            Dim changed = WaitFor("C:\ChangedFi.rtf", "a.txt")
            CType(form.MainMenuStrip.Items(0), ToolStripMenuItem).DropDownItems(0).PerformClick()
            ' The log ends with a line break that the exported pane text lacks, so one is added
            ' before comparing.
            Assert.Equal(changed, File.ReadAllText("C:\sample.rtf") & Environment.NewLine)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CloseMovesTheLogsIntoDatedBackups()
        Dim form = StartForm()
        File.WriteAllText(Path.Combine(Watched, "a.txt"), "one")
        Dim created = WaitFor("C:\CreateFi.rtf", "a.txt")
        ' Closing is what this test checks, so it runs outside a Finally.
        form.Close()
        For Each log In Logs
            Assert.False(File.Exists(log))
        Next
        ' Backslashes are literal in these names, so the pattern matches one file whose name
        ' starts with the create backup path and ends in ChangedFi.rtf.
        Dim backup = Directory.GetFiles(".", "C:\backup\create\*ChangedFi.rtf").Single()
        Assert.Matches("C:\\backup\\create\\\d{14}ChangedFi\.rtf$", backup)
        ' The file named after the changed log in the create backup must hold what the create log
        ' held.
        Assert.Equal(created, File.ReadAllText(backup))
        ' Each of the other three backup folders must hold exactly one such file.
        For Each kind In {"changed", "delete", "rename"}
            Assert.Single(Directory.GetFiles(".", "C:\backup\" & kind & "\*ChangedFi.rtf"))
        Next
    End Sub
End Class
