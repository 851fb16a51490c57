Imports System.IO
Imports AdvancedAudioPlayer

' Line editor, item menu, view, playlist and playback options.
<Collection("program")>
Public Class EditTests
    <Fact>
    Public Sub LineEditorWritesEveryFieldBackIntoTheRow()
        Fresh(10, 10)
        Dim project = Path.Combine(folder, "edited.aap")
        Ui(Sub()
               ' Selecting two rows and clicking Edit Window opens one editor per selected row;
               ' they are ordered here by the row each edits.
               Row(0).Selected = True : Row(1).Selected = True
               form.EditWindowToolStripMenuItem.PerformClick()
               Dim editors = Application.OpenForms.OfType(Of lineeditor).OrderBy(Function(f) f.linetoedit).ToList
               Dim editor = editors(0)
               ' Each editor's title is the row number, then the name.
               Assert.Equal({"1 - c0", "2 - c1"}, editors.Select(Function(f) f.Text))
               editor.TextBox1.Text = "Song" : editor.NumericUpDown1.Value = 1.5D : editor.NumericUpDown2.Value = 0.5D
               editor.NumericUpDown3.Value = 9.25D : editor.NumericUpDown4.Value = 2 : editor.CheckBox1.Checked = True
               editor.NumericUpDown5.Value = 70 : editor.TextBox2.Text = "note"
               ' Red and #00FF00 are kept as ARGB -65536 and -16711936. The third row has no
               ' position, so it is dropped, which leaves 2 Cues.
               editor.DataGridView1.Rows.Add("3", "Red", "Verse")
               editor.DataGridView1.Rows.Add("5.5", "#00FF00", "")
               editor.DataGridView1.Rows.Add("", "Blue", "no position")
               editor.Button1.PerformClick()
               ' This change is discarded by Cancel, so row 1 still reads c1.
               editors(1).TextBox1.Text = "Cancelled"
               editors(1).Button2.PerformClick()
               Assert.True(editor.IsDisposed AndAlso editors(1).IsDisposed)
               ' Describe's line holds the group, then each subitem's text and its flattened tag.
               ' The cue table flattens row by row: positions 3 and 5.5, then both colours, then
               ' the texts Verse and an empty one.
               Dim edited = "Default|1|Song|00:00:10:000|00:00:01:500|1.5,0.5|00:00:09:250|9.25,2|2 Cues|3,5.5,-65536,-16711936,Verse,|True|70|note"
               Assert.Equal({edited, "c1"}, {Describe(0), Row(1).SubItems(1).Text})
               ' Saving and reopening the project must give back the same line, so every text and
               ' tag survives the file.
               form.savetofile(project) : form.openfile(project)
               Assert.Equal(edited, Describe(0))
               Row(0).Selected = True
               form.openeditor()
               Dim grid = Application.OpenForms.OfType(Of lineeditor).Single.DataGridView1
               ' A colour typed as a name comes back as #RRGGBB, since only its ARGB value is
               ' stored.
               Assert.Equal("#FF0000", grid.Rows(0).Cells(1).Value)
               ' The two cues plus the grid's trailing new row.
               Assert.Equal(3, grid.Rows.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub ItemMenuFollowsTheSelectionAndSetsLoopAndFades()
        Fresh(5, 5)
        Ui(Sub()
               ' Opening the drop-down sets the entries from the selection; with no row selected,
               ' Edit Window is off.
               form.ItemToolStripMenuItem.ShowDropDown()
               Assert.False(form.EditWindowToolStripMenuItem.Enabled)
               form.ItemToolStripMenuItem.HideDropDown()
               Row(1).Selected = True
               form.ItemToolStripMenuItem.ShowDropDown()
               Assert.True(form.MoveUpToolStripMenuItem.Enabled)
               Assert.False(form.LoopToolStripMenuItem.Checked)
               form.LoopToolStripMenuItem.PerformClick()
               form.ItemToolStripMenuItem.HideDropDown()
               ' Reopening the menu rereads the selected row, so the check mark now shows the loop
               ' as on.
               form.ItemToolStripMenuItem.ShowDropDown()
               Assert.True(form.LoopToolStripMenuItem.Checked)
               form.ItemToolStripMenuItem.HideDropDown()
               ' These fade entries are labelled 2s and 3s. They set the second tag value of the
               ' selected row's columns 3 and 4 to 2 and 3.
               form.SToolStripMenuItem1.PerformClick()
               form.SToolStripMenuItem11.PerformClick()
               Assert.Equal({"2s", "3s"}, {form.SToolStripMenuItem1.Text, form.SToolStripMenuItem11.Text})
               Assert.Equal({"True", "2", "3"}, {Row(1).SubItems(6).Text, CStr(Row(1).SubItems(3).Tag(1)), CStr(Row(1).SubItems(4).Tag(1))})
           End Sub)
    End Sub

    <Fact>
    Public Sub GroupsAreRunsOfContiguousRowsWithOneName()
        Fresh(1, 1, 1, 1)
        Ui(Sub()
               Dim pick = Function(text As String)
                              form.ItemToolStripMenuItem.HideDropDown()
                              form.ItemToolStripMenuItem.ShowDropDown()
                              Return form.GroupToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = text)
                          End Function
               Dim headers = Function() form.ListView1.Groups.Cast(Of ListViewGroup).Select(Function(g) g.Header)
               ' Rows 0 and 2 are not contiguous, so New Group... refuses and shows a message box
               ' instead.
               Row(0).Selected = True : Row(2).Selected = True
               Assert.Equal({"You can only assign to a group contiguous elements"}, Answer(Sub() pick("New Group...").PerformClick(), "OK"))
               Row(2).Selected = False : Row(1).Selected = True
               ' Rows 0 and 1 form a run, and the input box's answer A names the new group.
               Assert.Contains("Name of your group ?", Answer(Sub() pick("New Group...").PerformClick(), "A")(0))
               Row(0).Selected = False : Row(1).Selected = False : Row(3).Selected = True
               ' Row 3 joins A but is not contiguous with rows 0 and 1. It therefore forms a
               ' second group with the same header, with row 2 left in Default between them.
               pick("A").PerformClick()
               Assert.Equal({"A", "Default", "A"}, headers())
               Row(3).Selected = False : Row(2).Selected = True
               pick("(Default Group)").PerformClick()
               form.ItemToolStripMenuItem.HideDropDown()
               Assert.Equal({"A"}, headers())
           End Sub)
    End Sub

    <Fact>
    Public Sub MoveAndDuplicateKeepTheRowsNumbered()
        Fresh(1, 1, 1)
        Ui(Sub()
               Dim selected = Function() form.ListView1.SelectedIndices.Cast(Of Integer).ToArray
               Row(0).Selected = True
               ' Moving the first row up changes no order and clears the selection.
               form.MoveUpToolStripMenuItem.PerformClick()
               Assert.Equal({"c0", "c1", "c2"}, Names())
               Assert.Empty(selected())
               Row(2).Selected = True
               ' Moving the last row down leaves it in place and still selected.
               form.MoveDownToolStripMenuItem.PerformClick()
               Assert.Equal({2}, selected())
               ' Moving up swaps two rows and keeps the moved row selected at its new index.
               form.MoveUpToolStripMenuItem.PerformClick()
               Assert.Equal({"c0", "c2", "c1"}, Names())
               Assert.Equal({1}, selected())
               ' Duplicate inserts the copy right after the row and selects the copy.
               form.DuplicateToolStripMenuItem.PerformClick()
               Assert.Equal({"c0", "c2", "c2", "c1"}, Names())
               Assert.Equal({2}, selected())
               ' The descriptions start "Default|2|" and "Default|3|", 10 characters each, so
               ' everything after that must match.
               Assert.Equal(Describe(1).Substring(10), Describe(2).Substring(10))
               ' The copy's name cell must be laid out on the same line as the copy's row.
               Assert.Equal(Row(2).Bounds.Y, Row(2).SubItems(1).Bounds.Y)
               ' The number column is renumbered 1 to 4 after the insert.
               Assert.Equal({"1", "2", "3", "4"}, form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
           End Sub)
    End Sub

    <Fact>
    Public Sub FullScreenAndTheRemainingScreen()
        Fresh(5)
        Ui(Sub()
               Dim bounds = form.Bounds
               form.FullScreenToolStripMenuItem.PerformClick()
               ' Full screen removes the border, stays on top and takes the primary screen's size.
               ' A second click restores the earlier border, topmost state and bounds.
               Assert.Equal({FormBorderStyle.None, True, True}, {form.FormBorderStyle, form.TopMost, form.Size = Screen.PrimaryScreen.Bounds.Size})
               form.FullScreenToolStripMenuItem.PerformClick()
               Assert.Equal({FormBorderStyle.Sizable, False, True}, {form.FormBorderStyle, form.TopMost, form.Bounds = bounds})
               form.RemainingScreenToolStripMenuItem.PerformClick()
               Dim window = Application.OpenForms.OfType(Of remaining).Single
               ' On a 5 s clip a little way into play, the remaining time shown starts with
               ' 00:00:04.
               form.Button1.PerformClick() : WaitFor(AddressOf Playing) : Wait(100)
               Assert.StartsWith("End" & vbCrLf & "00:00:04", window.Label1.Text)
               ' The Up key enlarges the remaining-time font; one press from the window's starting
               ' size gives 102.
               Raise(window, "OnKeyDown", New KeyEventArgs(Keys.Up))
               Assert.Equal(102, window.Label1.Font.Size)
               window.Close()
               ' Closing the window clears the menu's check mark.
               Assert.False(form.RemainingScreenToolStripMenuItem.Checked)
           End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistOptionsRibbonThousandthsAndFontSize()
        Fresh(5)
        Ui(Sub()
               form.FixRibbonHeightToolStripMenuItem.PerformClick()
               form.ShowThousandthsOfSecondToolStripMenuItem.PerformClick()
               ' Both items take effect at once and are stored in the settings.
               Assert.Equal({True, True, True}, {form.SplitContainer1.IsSplitterFixed, Settings.fixribbonheight, Settings.thousandthssec})
               form.Button1.PerformClick() : WaitFor(AddressOf Playing) : Wait(100)
               ' With thousandths on, the time label shows three digits after the seconds; 100 ms
               ' into play it is still under one second.
               Assert.Matches("^00:00:00:\d{3}$", form.Label5.Text)
               ' This size entry sets both the list font and the setting to 12, and it is shown
               ' checked when the menu is next opened.
               form.ToolStripMenuItem7.PerformClick()
               Assert.Equal({12.0F, 12.0F}, {form.ListView1.Font.Size, Settings.fontsize})
               form.PlaylistToolStripMenuItem.ShowDropDown()
               form.MainListFontSizeToolStripMenuItem.ShowDropDown()
               Assert.Equal({True, False}, {form.ToolStripMenuItem7.Checked, form.ToolStripMenuItem8.Checked})
               Assert.Equal("12", form.ToolStripTextBox1.Text)
               form.ToolStripTextBox1.Text = "15"
               ' Typing a size into the menu's text box and pressing Enter applies it, here 15, to
               ' the list and the setting.
               Raise(form.ToolStripTextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
               form.PlaylistToolStripMenuItem.HideDropDown()
               Assert.Equal({15.0F, 15.0F}, {form.ListView1.Font.Size, Settings.fontsize})
           End Sub)
    End Sub

    <Fact>
    Public Sub PlaybackOptionsAreKeptInSettings()
        Fresh()
        Ui(Sub()
               ' Starting from the defaults Fresh restored, one click on each playback entry must
               ' leave every one of the six settings True.
               For Each item As ToolStripMenuItem In form.PlaybackingToolStripMenuItem.DropDownItems
                   item.PerformClick()
               Next
           End Sub)
        Assert.Equal({True, True, True, True, True, True}, {Settings.preload, Settings.autoplay, Settings.lockedifplaying, Settings.playlistmode, Settings.playlistmodeifpause, Settings.fadeoutonstop})
    End Sub
End Class
