' Logs file system events from FileSystemWatcher1 into four rich text panes, one for each change
' type, and copies each pane to its own .rtf file in the root of C:. Each handler appends a line
' with the change type, a timestamp and the path, sets the shared NazivArh and SadrzajArh fields,
' and then calls Write to rewrite that pane's file. Form1_Load must run first, because it makes
' sure the backup folders exist and creates the four empty log files. On closing, the four files
' are moved into the backup folders under a timestamped name.
Imports System.IO

Public Class Form1
    Dim oWrite As StreamWriter
    Dim oRead As StreamReader
    ''' <summary>
    ''' Base file name set by each handler; Write builds the path as C:\ followed by this name and
    ''' .rtf.
    ''' </summary>
    Dim NazivArh As String
    ''' <summary>
    ''' Rewrites the whole file from SadrzajArh on each call, so the file always matches the full pane text.
    ''' NazivArh and SadrzajArh must be set before calling.
    ''' </summary>
    Private Sub Write()
        oWrite = New StreamWriter("C:\" + NazivArh + ".rtf")
        ' WriteLine adds a line break after the text, which already ends with the handler's
        ' vbNewLine, so the file ends with one extra empty line.
        oWrite.WriteLine(SadrzajArh)
        oWrite.Close()
    End Sub


    ''' <summary>
    ''' Declared without a type, so it holds an Object; the handlers always store a pane's String
    ''' text in it.
    ''' </summary>
    Dim SadrzajArh

    Private Sub FileSystemWatcher1_Changed(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Changed
        ' Events reach this handler on the UI thread because the watcher's SynchronizingObject is
        ' the form, so the handlers run one at a time and the shared fields NazivArh and SadrzajArh are not
        ' interleaved.
        RichTextBox1.AppendText(e.ChangeType.ToString + ", " + Format(Now, "dd/MM/yyyy HH:mm") + Space(1) + e.FullPath + vbNewLine)
        NazivArh = "ChangedFi"
        SadrzajArh = RichTextBox1.Text
        Write()
    End Sub

    Private Sub FileSystemWatcher1_Created(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Created
        RichTextBox2.AppendText(e.ChangeType.ToString + ", " + Format(Now, "dd/MM/yyyy HH:mm") + Space(1) + e.FullPath + vbNewLine)
        NazivArh = "CreateFi"
        SadrzajArh = RichTextBox2.Text
        Write()
    End Sub

    Private Sub FileSystemWatcher1_Deleted(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Deleted
        RichTextBox3.AppendText(e.ChangeType.ToString + ", " + Format(Now, "dd/MM/yyyy HH:mm") + Space(1) + e.FullPath + vbNewLine)
        NazivArh = "DeleteFi"
        SadrzajArh = RichTextBox3.Text
        Write()
    End Sub

    ''' <summary>
    ''' e.FullPath is the path after the rename.
    ''' </summary>
    Private Sub FileSystemWatcher1_Renamed(ByVal sender As System.Object, ByVal e As System.IO.RenamedEventArgs) Handles FileSystemWatcher1.Renamed
        RichTextBox4.AppendText(e.ChangeType.ToString + ", " + Format(Now, "dd/MM/yyyy HH:mm") + Space(1) + e.FullPath + vbNewLine)
        NazivArh = "RenameFi"
        SadrzajArh = RichTextBox4.Text
        Write()
    End Sub

    Private Sub ExportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem1.Click
        Dim oWriteExport As StreamWriter
        Dim oRead As StreamReader
        ' Export writes only the Changed pane to a fixed file and replaces that file; Write adds
        ' no trailing line break, unlike WriteLine in the event logs.
        oWriteExport = New StreamWriter("C:\sample.rtf")
        oWriteExport.Write(RichTextBox1.Text)
        oWriteExport.Close()

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim DatumGodina As String
        Dim DatumMje As String
        Dim DatumDa As String
        Dim DatumSat As String
        Dim DatumMin As String
        Dim DatumSec As String
        Dim DatumAll As String
        Dim Naziv As String
        DatumGodina = Format(Now, "yyyy")
        DatumMje = Format(Now, "MM")
        DatumDa = Format(Now, "dd")
        DatumSat = Format(Now, "HH")
        DatumMin = Format(Now, "mm")
        DatumSec = Format(Now, "ss")
        ' Joins the parts into 14 digits: four for the year, then two each for month, day, hour,
        ' minute and second, so the names sort by time.
        DatumAll = DatumGodina + DatumMje + DatumDa + DatumSat + DatumMin + DatumSec
        Naziv = DatumAll + "ChangedFi"
        ' Each move needs the source file created in Form1_Load and the target folder. File.Move
        ' throws if the target name already exists, which happens when two closings fall within
        ' the same second. All four moves use the same Naziv and differ only by folder.
        IO.File.Move("C:\ChangedFi.rtf", "C:\backup\changed\" + Naziv + ".rtf")
        IO.File.Move("C:\CreateFi.rtf", "C:\backup\create\" + Naziv + ".rtf")
        IO.File.Move("C:\DeleteFi.rtf", "C:\backup\delete\" + Naziv + ".rtf")
        IO.File.Move("C:\RenameFi.rtf", "C:\backup\rename\" + Naziv + ".rtf")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vratiMessageBox As MsgBoxResult

        ' A missing folder first shows a message and then is created; CreateDirectory also creates
        ' C:\backup when it is absent.
        If IO.Directory.Exists("C:\backup\changed\") = False Then
            vratiMessageBox = MsgBox("Direktorij za Change backup ne postoji", MsgBoxStyle.OkOnly, "Poruka")
            IO.Directory.CreateDirectory("C:\backup\changed\")
        End If

        If IO.Directory.Exists("C:\backup\create\") = False Then

            vratiMessageBox = MsgBox("Direktorij za Create backup ne postoji", MsgBoxStyle.OkOnly, "Poruka")
            IO.Directory.CreateDirectory("C:\backup\create\")
        End If

        If IO.Directory.Exists("C:\backup\rename\") = False Then
            vratiMessageBox = MsgBox("Direktorij za Rename backup ne postoji", MsgBoxStyle.OkOnly, "Poruka")
            IO.Directory.CreateDirectory("C:\backup\rename\")
        End If

        If IO.Directory.Exists("C:\backup\delete\") = False Then
            vratiMessageBox = MsgBox("Direktorij za Delete backup ne postoji", MsgBoxStyle.OkOnly, "Poruka")
            IO.Directory.CreateDirectory("C:\backup\delete\")
        End If

        ' File.Create empties any log left from an earlier session, and Close releases the handle
        ' so that Write can open the file again.
        IO.File.Create("C:\ChangedFi.rtf").Close()
        IO.File.Create("C:\CreateFi.rtf").Close()
        IO.File.Create("C:\DeleteFi.rtf").Close()
        IO.File.Create("C:\RenameFi.rtf").Close()
    End Sub

   
End Class
