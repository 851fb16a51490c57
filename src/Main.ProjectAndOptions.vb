' Saves and loads playlist projects as flat key/value entries, and handles the option menus,
' master-volume mute label, playlist font size, update check and browser launch. savetofile writes
' one numbered group of keys per ListView1 row through saveparameters, and openfile reads the same
' keys back through readparameters and rebuilds each row with addfile. Both refuse to run while
' videoexplorerinprogress is True. Both finish by setting the shared filepath and the window
' title. Most option handlers copy a menu item's Checked state into My.Settings.
Imports System.IO
Partial Public Class Main

    Public Sub savetofile(filename) 'fonction générale de sauvegarde de projet
        If videoexplorerinprogress = True Then
            MsgBox("Unable to save while looking for clip lengths. Please wait.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Removing the old file first means the project holds only the keys written below, so rows
        ' from an earlier, longer save (say line5 entries when only three rows remain) cannot
        ' linger past the new filecount.
        If System.IO.File.Exists(filename) Then
            System.IO.File.Delete(filename)
        End If

        ' filecount tells openfile how many "line<n>" groups to read back, counted from 0.
        saveparameters("filecount", ListView1.Items.Count, filename)
        'Sauvegarde dans un fichier
        For Each i As ListViewItem In ListView1.Items
            ' Keys are "line" plus the row index plus the field name, so row 2's path is stored
            ' under "line2path"; openfile must use exactly these spellings.
            saveparameters("line" & i.Index & "name", i.SubItems(1).Text, filename)
            saveparameters("line" & i.Index & "group", i.Tag, filename)
            saveparameters("line" & i.Index & "iconindex", i.ImageIndex, filename)
            saveparameters("line" & i.Index & "path", i.SubItems(1).Tag, filename)
            saveparameters("line" & i.Index & "length", i.SubItems(2).Tag, filename)
            ' SubItems(3).Tag and SubItems(4).Tag are two-slot arrays: slot 0 holds the start or
            ' end position and slot 1 the fade-in or fade-out time.
            saveparameters("line" & i.Index & "startat", i.SubItems(3).Tag(0), filename)
            saveparameters("line" & i.Index & "fadein", i.SubItems(3).Tag(1), filename)
            saveparameters("line" & i.Index & "endat", i.SubItems(4).Tag(0), filename)
            saveparameters("line" & i.Index & "fadeout", i.SubItems(4).Tag(1), filename)
            ' SubItems(5).Tag is a 2-D array with three rows (position, color, name) and one
            ' column per cue, so the count is the upper bound of dimension 2 plus one; three cues
            ' give cuecount 3 and keys line2cue0pos to line2cue2name.
            saveparameters("line" & i.Index & "cuecount", UBound(i.SubItems(5).Tag, 2) + 1, filename)
            For i2 = 0 To UBound(i.SubItems(5).Tag, 2) 'sauvarde de toutes les cues
                saveparameters("line" & i.Index & "cue" & i2 & "pos", i.SubItems(5).Tag(0, i2), filename)
                saveparameters("line" & i.Index & "cue" & i2 & "color", i.SubItems(5).Tag(1, i2), filename)
                saveparameters("line" & i.Index & "cue" & i2 & "name", i.SubItems(5).Tag(2, i2), filename)
            Next
            saveparameters("line" & i.Index & "loop", i.SubItems(6).Text, filename)
            saveparameters("line" & i.Index & "volume", i.SubItems(7).Text, filename)
            saveparameters("line" & i.Index & "comment", i.SubItems(8).Text, filename)
        Next
        ' From here the title and filepath name the file just written.
        filepath = filename 'on définit le fichier projet ouvert actuellement par le nom de fichier saisi
        Me.Text = My.Settings.mainwindowtitle + " - " + filepath
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog <> DialogResult.Cancel Then
            savetofile(SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        If OpenFileDialog2.ShowDialog <> DialogResult.Cancel Then
            openfile(OpenFileDialog2.FileName)
        End If
    End Sub

    Public Sub openfile(filename As String)
        If videoexplorerinprogress = True Then
            MsgBox("Unable to open while looking for clip lengths. Please wait.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Rows and groups are emptied before loading, so opening a project replaces the playlist
        ' and never merges with it.
        ListView1.Items.Clear()
        ListView1.Groups.Clear()
        ' The next line belonged to the cleared list, so the next advance starts at the first row.
        nextline = Nothing
        Dim cue(,) As Object
        For i = 0 To CInt(readparameters("filecount", filename, "")) - 1
            ' Sized from cuecount as 3 rows by cuecount columns, matching the layout savetofile
            ' wrote; a cuecount of 0 gives an empty second dimension and the inner loop does
            ' nothing.
            ReDim cue(2, readparameters("line" & i & "cuecount", filename, "") - 1)
            'recuperation des cues
            For i2 = 0 To UBound(cue, 2)
                cue(0, i2) = readparameters("line" & i & "cue" & i2 & "pos", filename, "")
                cue(1, i2) = readparameters("line" & i & "cue" & i2 & "color", filename, "")
                cue(2, i2) = readparameters("line" & i & "cue" & i2 & "name", filename, "")
            Next
            ' Each row is rebuilt through addfile in the saved field order; missing numeric keys
            ' default to 0, loop to False and volume to 100.
            addfile(readparameters("line" & i & "path", filename, ""), Nothing, readparameters("line" & i & "iconindex", filename, ""), readparameters("line" & i & "group", filename, ""), readparameters("line" & i & "name", filename, ""), readparameters("line" & i & "length", filename, 0), readparameters("line" & i & "startat", filename, 0), readparameters("line" & i & "fadein", filename, 0), readparameters("line" & i & "endat", filename, 0), readparameters("line" & i & "fadeout", filename, 0), cue, readparameters("line" & i & "loop", filename, False), readparameters("line" & i & "volume", filename, 100), readparameters("line" & i & "comment", filename, ""))
        Next
        ' Groups are rebuilt only after every row exists, since each row's group comes from its
        ' saved "group" key.
        actualizegroups() 'on detecte les groupes present dans le projet qu'on vient d'ouvrir

        ' When the temporary project is loaded, filepath and the title show defaultfilepath
        ' instead of the temporary path.
        If filename = tempfilepath Then
            filepath = defaultfilepath
        Else
            filepath = filename 's'assure que le nouveau projet sera sauvegardé en écrasant le projet d'origine
        End If
        Me.Text = My.Settings.mainwindowtitle + " - " + filepath
    End Sub

    Private Sub FadeInToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
        ToolStripMenuItem2.Click, SToolStripMenuItem.Click, SToolStripMenuItem1.Click, SToolStripMenuItem2.Click, SToolStripMenuItem3.Click, SToolStripMenuItem4.Click, SToolStripMenuItem5.Click, _
        SToolStripMenuItem6.Click, SToolStripMenuItem7.Click 'programation du temps de fade-in'
        ' Drops the caption's last character and converts the rest to Double, so a caption such as
        ' "3s" gives 3.
        Dim time As Double = Mid(sender.Text, 1, Len(sender.Text) - 1)
        For Each i As ListViewItem In ListView1.SelectedItems
            ' Slot 1 of the start tag is the fade-in time that savetofile stores as "fadein";
            ' every selected row gets the same value.
            i.SubItems(3).Tag(1) = time
        Next
    End Sub

    Private Sub FadeOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SToolStripMenuItem10.Click, SToolStripMenuItem11.Click, SToolStripMenuItem12.Click, SToolStripMenuItem13.Click, SToolStripMenuItem14.Click, _
        SToolStripMenuItem15.Click, SToolStripMenuItem16.Click, SToolStripMenuItem8.Click, SToolStripMenuItem9.Click 'programation du temps de fade-out
        Dim time As Double = Mid(sender.Text.Replace(".", ","), 1, Len(sender.Text) - 1)
        For Each i As ListViewItem In ListView1.SelectedItems
            ' Slot 1 of the end tag is the fade-out time that savetofile stores as "fadeout".
            i.SubItems(4).Tag(1) = time
        Next
    End Sub

    Private Sub ReopenLastProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReopenLastProjectToolStripMenuItem.Click
        ' Each option handler copies the item's Checked state, as read after the click, into the
        ' matching setting.
        My.Settings.autoopenlastproject = Me.ReopenLastProjectToolStripMenuItem.Checked
    End Sub

    Private Sub PreloadMediasWhenLoadedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreloadMediasWhenLoadedToolStripMenuItem.Click
        My.Settings.preload = Me.PreloadMediasWhenLoadedToolStripMenuItem.Checked
    End Sub

    Private Sub AutoStartPlaybackingWhenLoadedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoStartPlaybackingWhenLoadedToolStripMenuItem.Click
        My.Settings.autoplay = Me.AutoStartPlaybackingWhenLoadedToolStripMenuItem.Checked
    End Sub

    Private Sub LockedIfPlayingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LockedIfPlayingToolStripMenuItem.Click
        My.Settings.lockedifplaying = Me.LockedIfPlayingToolStripMenuItem.Checked
    End Sub

    Private Sub PlaylistModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlaylistModeToolStripMenuItem.Click
        My.Settings.playlistmode = Me.PlaylistModeToolStripMenuItem.Checked
    End Sub

    Private Sub PlaylistModeIfPauseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlaylistModeIfPauseToolStripMenuItem.Click
        My.Settings.playlistmodeifpause = Me.PlaylistModeIfPauseToolStripMenuItem.Checked
    End Sub

    Private Sub SFadeoutOnStopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SFadeoutOnStopToolStripMenuItem.Click
        My.Settings.fadeoutonstop = Me.SFadeoutOnStopToolStripMenuItem.Checked
    End Sub

    Private Sub ShowThousandthsOfSecondToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowThousandthsOfSecondToolStripMenuItem.Click
        My.Settings.thousandthssec = Me.ShowThousandthsOfSecondToolStripMenuItem.Checked
    End Sub

    Private Sub WebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebsiteToolStripMenuItem.Click
        openinbrowser("https://www.vendor.example")
    End Sub

    ''' <summary>
    ''' Mono on Linux cannot open a URL through Process.Start alone, so there the browser is reached
    ''' through xdg-open.
    ''' </summary>
    Private Sub openinbrowser(url As String)
        ' Unix platforms go through xdg-open; every other platform passes the URL straight to
        ' Process.Start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", url)
        Else
            System.Diagnostics.Process.Start(url)
        End If
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Try
            ' Downloads the published version text to the temp folder, overwriting any earlier
            ' copy, with a 10000 ms timeout.
            My.Computer.Network.DownloadFile("http://projects.vendor.example/deprecated/AAP/AAPUpdate.azk", My.Computer.FileSystem.SpecialDirectories.Temp + "\AAPUpdate.azk", "anonymous", "", False, 10000, True)  'recuperation de la mise à jour
            Dim texte As String = System.IO.File.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp + "\AAPUpdate.azk") 'reading text from the update file
            ' Plain string inequality, so any difference from the stored version, not only a
            ' higher one, offers the download.
            If texte <> My.Settings.version Then
                If (MsgBox("There's a new version published : " + texte + ". Your version is : " + My.Settings.version + "." + vbCrLf + "Would you like to download it ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes) Then
                    openinbrowser("https://projects.vendor.example/deprecated/AAP/AdvancedAudioPlayer.zip")
                End If
            Else
                MsgBox("AdvancecAudioPlayer is up to date.", MsgBoxStyle.Information) 'if already up to date
            End If
        Catch ex As Exception
            MsgBox("No Internet Connection.", MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click 'permet de cliquer sur le bouton pour couper le volume
        ' A disabled slider is the muted state; the other hover and click handlers test
        ' TrackBar1.Enabled for the same reason.
        If TrackBar1.Enabled Then
            TrackBar1.Enabled = False
            ' The level is stashed in the label's Tag before the slider goes to 0, because the
            ' unmute branch restores it from there.
            Label2.Tag = TrackBar1.Value
            TrackBar1.Value = 0
            Label2.ForeColor = Color.Red
        Else
            TrackBar1.Enabled = True
            ' Restores the level saved when muting; Label2.Tag is set only in the mute branch, so
            ' unmute depends on a mute having come first.
            TrackBar1.Value = Label2.Tag
            Label2.ForeColor = Color.White
        End If
    End Sub

    Private Sub Label2_MouseEnter(sender As Object, e As EventArgs) Handles Label2.MouseEnter
        If TrackBar1.Enabled Then
            Label2.Text = "Mute"
        Else
            Label2.Text = "MUTED"
        End If
    End Sub

    Private Sub Label2_MouseLeave(sender As Object, e As EventArgs) Handles Label2.MouseLeave
        If TrackBar1.Enabled Then
            Label2.Text = "Master" + vbCrLf + "Volume"
        Else
            Label2.Text = "MUTED"
        End If
    End Sub

    Private Sub Label2_MouseMove(sender As Object, e As Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        If TrackBar1.Enabled Then
            Label2.Text = "Mute"
        Else
            ' While hovering, the label names the action a click would take rather than the
            ' current state.
            Label2.Text = "Unmute"
        End If
    End Sub

    Private Sub MainListFontSizeToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles MainListFontSizeToolStripMenuItem.DropDownOpened 'gestion de la taille de la police de la playlist
        For Each i As Object In MainListFontSizeToolStripMenuItem.DropDownItems
            ' The check skips entries that aren't ToolStripMenuItem, such as the size text box,
            ' which is filled below instead.
            If TypeOf i Is ToolStripMenuItem Then
                ' Ticks only the preset whose caption, read as Single, equals the list's current
                ' font size.
                i.Checked = ListView1.Font.Size = CSng(i.Text)
            End If
        Next
        ToolStripTextBox1.Text = ListView1.Font.Size
    End Sub

    Private Sub FontSizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click, ToolStripMenuItem4.Click, ToolStripMenuItem5.Click, ToolStripMenuItem6.Click, ToolStripMenuItem7.Click, ToolStripMenuItem8.Click, ToolStripMenuItem9.Click, ToolStripMenuItem10.Click, ToolStripMenuItem11.Click, ToolStripMenuItem12.Click, _
        ToolStripMenuItem13.Click
        ' The clicked preset's caption is both stored as the setting and used as the size in
        ' points.
        My.Settings.fontsize = sender.Text
        ListView1.Font = New Font("Microsoft Sans Serif", sender.Text)
    End Sub

    Private Sub ToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sizes that IsNumeric rejects are ignored, leaving the font and the setting
            ' unchanged.
            If IsNumeric(ToolStripTextBox1.Text) Then
                My.Settings.fontsize = ToolStripTextBox1.Text
                ListView1.Font = New Font("Microsoft Sans Serif", ToolStripTextBox1.Text)
            End If
        End If
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
