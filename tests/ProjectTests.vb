Imports System.IO
Imports AdvancedAudioPlayer

' Start, import, remove, save, open, new, closing.
<Collection("program")>
Public Class ProjectTests
    ''' <summary>
    ''' The window caption is this prefix followed by the path of the current project.
    ''' </summary>
    Private Const title As String = "Advanced Audio Player - "

    <Fact>
    Public Sub StartTakesSettingsAndReopensTheLastProject()
        Fresh(2)
        Dim project = Path.Combine(folder, "last.aap")
        Ui(Sub() form.savetofile(project))
        ' These settings are written before the restart so the new form starts with them applied.
        Settings.playlistmode = True : Settings.fontsize = 14 : Settings.autoopenlastproject = True
        Start(restart:=True)
        Ui(Sub()

               Assert.Same(form, Global.AdvancedAudioPlayer.My.MyProject.Forms.Main)
               Assert.True(form.PlaylistModeToolStripMenuItem.Checked)
               Assert.True(form.ReopenLastProjectToolStripMenuItem.Checked)
               Assert.Equal(14.0F, form.ListView1.Font.Size)
               ' The list is still empty when startup returns, and the last project fills it a
               ' moment later, which is why the test waits.
               Assert.Equal(0, form.ListView1.Items.Count)
               WaitFor(Function() form.ListView1.Items.Count = 1)
               Assert.Equal(title & project, form.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub ImportClipsNamesThemAndFindsTheirLengths()
        Fresh()
        ' bad.wav holds plain text rather than audio, yet it is still imported as a row.
        Wav("two", 2) : Wav("three", 3) : File.WriteAllText(Path.Combine(folder, "bad.wav"), "x")
        Ui(Sub()
               form.OpenFileDialog1.InitialDirectory = folder
               ' The dialog's answer is a list of quoted file names; rows take these names without
               ' the extension, in the order given.
               Answer(Sub() form.ImportClipsToolStripMenuItem.PerformClick(), """two.wav"" ""bad.wav"" ""three.wav""")
               Assert.Equal({"two", "bad", "three"}, Names())
               Assert.True(Row(0).Selected AndAlso Row(1).Selected)
               WaitFor(Function() Not form.videoexplorerinprogress)
               ' After the background length search finishes, both the length column and the
               ' end-point column show each clip's length, and the end-point tag keeps it in
               ' seconds.
               Assert.Equal({"00:00:02:000", "00:00:02:000"}, {Row(0).SubItems(2).Text, Row(0).SubItems(4).Text})
               Assert.Equal({"00:00:03:000", "00:00:03:000"}, {Row(2).SubItems(2).Text, Row(2).SubItems(4).Text})
               Assert.Equal(3.0, Row(2).SubItems(4).Tag(0), 3)
           End Sub)
    End Sub

    <Fact>
    Public Sub RemoveClipsRemovesTheClipPicked()
        Fresh(1, 1, 1)
        Ui(Sub()
               form.PlaylistToolStripMenuItem.ShowDropDown()
               ' The Remove Clips submenu has one entry per row, so entry 1 removes the middle
               ' clip, c1.
               Assert.Equal(3, form.RemoveClipsToolStripMenuItem.DropDownItems.Count)
               form.RemoveClipsToolStripMenuItem.DropDownItems(1).PerformClick()
               form.PlaylistToolStripMenuItem.HideDropDown()
               Assert.Equal({"c0", "c2"}, Names())
           End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsThenOpenRebuildsEveryRow()
        Fresh(2)
        Dim project = Path.Combine(folder, "saved.aap")
        Ui(Sub()
               ' The cue name a=b contains the key separator and the note contains a line break,
               ' so both have to survive the key=value file format.
               Dim cues = New Object(,) {{1.5, 2}, {Color.Red.ToArgb, Color.Blue.ToArgb}, {"a=b", ""}}
               form.addfile(Wav("intro", 3), Nothing, 0, "Intro", "Opening", 3, 0.5, 1, 2.5, 0.25, cues, True, 80, "two" & vbCrLf & "lines")
               Dim before = {Describe(0), Describe(1)}
               Answer(Sub() form.SaveToolStripMenuItem.PerformClick(), project)
               Assert.Equal(title & project, form.Text)
               ' Once the project has a path, a second Save is answered with nothing, since it is
               ' not expected to ask for a file name.
               Answer(Sub() form.SaveToolStripMenuItem.PerformClick())
               form.ListView1.Items.Clear()
               Answer(Sub() form.OpenToolStripMenuItem.PerformClick(), project)
               Assert.Equal(before, {Describe(0), Describe(1)})
               ' Groups are rebuilt on open, including the Intro group created by the added row.
               Assert.Equal({"Default", "Intro"}, form.ListView1.Groups.Cast(Of ListViewGroup).Select(Function(g) g.Header))
           End Sub)
    End Sub

    <Fact>
    Public Sub OpenRefusesAMissingMediaFile()
        Fresh(1)
        Dim project = Path.Combine(folder, "missing.aap")
        Ui(Sub() form.savetofile(project))
        File.Delete(Path.Combine(folder, "c0.wav"))
        Ui(Sub()
               Dim said = Answer(Sub() form.openfile(project), "OK")
               ' A missing media file stops the open with an error naming its path, and no rows
               ' are loaded, not even the ones that could have been.
               Assert.StartsWith("Error : file " & folder & "/c0.wav not found.", said(0))
               Assert.Equal(0, form.ListView1.Items.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub NewEmptiesTheListAndUntitlesIt()
        Fresh(1, 1)
        Ui(Sub()
               form.nextfile()
               form.savetofile(Path.Combine(folder, "old.aap"))
               form.NewToolStripMenuItem.PerformClick()
               Assert.Equal(0, form.ListView1.Items.Count)
               ' A new project is untitled, so the Save below asks for a file name, and that
               ' prompt is cancelled.
               Assert.Equal(title & "Untitled.aap", form.Text)
               form.addfile(Wav("fresh", 1), Nothing)
               form.nextfile()
               Assert.EndsWith("fresh.wav", Player.URL)
               Answer(Sub() form.SaveToolStripMenuItem.PerformClick(), "Cancel")
           End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAsksFirstThenKeepsTheList()
        Fresh(5)
        Ui(Sub()
               ' Closing is refused while clip lengths are still being looked up.
               form.videoexplorerinprogress = True
               Assert.Equal({"Unable to close while looking for clip lengths. Please wait."}, Answer(Sub() form.QuitToolStripMenuItem.PerformClick(), "OK"))
               form.videoexplorerinprogress = False
               form.Button1.PerformClick()
               WaitFor(AddressOf Playing)
               ' While a clip plays, Quit asks first; No keeps the window open and Yes closes it.
               Assert.Equal({"A file is still playing. Quit anyway ?"}, Answer(Sub() form.QuitToolStripMenuItem.PerformClick(), "No"))
               Answer(Sub() form.QuitToolStripMenuItem.PerformClick(), "Yes")
           End Sub)
        Assert.True(form.IsDisposed)
        ' The untitled list is kept in lastproject.aap, whose lines take the form line0name=c0.
        Dim kept = Settings.lastopenedproject
        Assert.EndsWith("lastproject.aap", kept)
        Assert.Contains("line0name=c0", File.ReadAllText(kept))

        Fresh(1)
        Dim titled = Path.Combine(folder, "titled.aap")
        Ui(Sub()
               form.savetofile(titled)
               ' Switching mode counts as a change, so closing asks whether to save; Cancel keeps
               ' the form open.
               form.Button4.PerformClick()
               Assert.Equal({"Save modifications to " & titled & " ?"}, Answer(Sub() form.Close(), "Cancel"))
               Assert.False(form.IsDisposed)
               File.Delete(titled)
               ' Yes writes the project again to its path even though that file was deleted, and
               ' records it as the last opened project.
               Answer(Sub() form.Close(), "Yes")
           End Sub)
        Assert.True(File.Exists(titled))
        Assert.Equal(titled, Settings.lastopenedproject)
    End Sub
End Class
