Imports WMPLib

Partial Public Class Main

    Private Const defaultfilepath As String = "Untitled.aap" 'default path of a file not opened or saved

#Region "Command line"
    Public Sub gotocue(cuenumber As Integer)
        'Used by keyboard shortcuts for cues
        If UBound(playedline.SubItems(5).Tag, 2) >= cuenumber AndAlso playedline.SubItems(5).Tag(0, cuenumber) <> -1 Then
            AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = playedline.SubItems(5).Tag(0, cuenumber)
            AxWindowsMediaPlayer1.Ctlcontrols.play()
        End If
    End Sub

    Private Sub AxWindowsMediaPlayer1_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) _
        Handles AxWindowsMediaPlayer1.PlayStateChange

        ' A stop fade is over once its clip stops, whatever stops it, or another clip loads.
        If e.newState = WMPPlayState.wmppsStopped Or e.newState = WMPPlayState.wmppsTransitioning Then stopasked = -1

        ' When stopping or pausing ends a clip in playlist mode, the next line loads.
        If PlaylistModeToolStripMenuItem.Checked And
            (e.newState = WMPPlayState.wmppsStopped Or (e.newState = WMPPlayState.wmppsPaused And PlaylistModeIfPauseToolStripMenuItem.Checked)) Then

            'Continuous play mode
            'Not done when preloading
            If Not preloadinginprogress Then
                nextfile()
            End If
        End If

        'PRELOADING
        If PreloadMediasWhenLoadedToolStripMenuItem.Checked Then

            If e.newState = WMPPlayState.wmppsReady And Not preloadinginprogress Then
                'Start preload
                AxWindowsMediaPlayer1.settings.volume = 0
                ' Preloading plays the clip muted until it reaches the playing state, then stops
                ' it.
                preloadinginprogress = True
                Label14.Text = "Preloading"

            ElseIf e.newState = WMPPlayState.wmppsPlaying And preloadinginprogress Then
                'Preloading done, stop and go back to the start of the played file
                AxWindowsMediaPlayer1.Ctlcontrols.stop()
                ' SubItems(3).Tag(0) is the clip's start position. Playback is returned there
                ' rather than to zero.
                AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = playedline.SubItems(3).Tag(0)
                AxWindowsMediaPlayer1.settings.volume = 0
                ' The flag is cleared only after stop(), so a stopped state raised while it is
                ' still set does not advance the playlist.
                preloadinginprogress = False
                Label14.Text = "Preloaded"
            End If
        End If
    End Sub

    Public Sub nextfile(Optional startplayback As Boolean = False, Optional newplayedline As ListViewItem = Nothing)
        ' An empty list leaves playedline and nextline untouched.
        If ListView1.Items.Count <> 0 Then
            ' With the lock option on, nothing changes while a clip is playing.
            If Not LockedIfPlayingToolStripMenuItem.Checked Or
            AxWindowsMediaPlayer1.playState <> WMPPlayState.wmppsPlaying Then
                'If specified playedline, else if nextline is nothing, start at beginning, else, next file
                If newplayedline IsNot Nothing Then
                    'If specified, playedline more specifically
                    playedline = newplayedline
                    ' On the last line, nextline is left unchanged, so it may still be the played
                    ' line itself.
                    If playedline.Index < ListView1.Items.Count - 1 Then
                        nextline = ListView1.Items(playedline.Index + 1)
                    End If
                ElseIf nextline Is Nothing Then
                    'If there isn't any next line, playedline is the first line.
                    playedline = ListView1.Items(0)
                    If ListView1.Items.Count >= 2 Then
                        nextline = ListView1.Items(1)
                    End If
                Else
                    'Else, played line is the next line
                    playedline = nextline
                    If playedline.Index < ListView1.Items.Count - 1 Then
                        nextline = ListView1.Items(playedline.Index + 1)
                    End If
                End If

                'Actualize of the cue buttons colors
                Dim cuebuttons() As Button = {Button5, Button6, Button7, Button8}
                Dim i As Integer
                For i = 0 To 3
                    ' The Tag array may have fewer than four cue columns; AndAlso avoids reading
                    ' past UBound.
                    If i <= UBound(playedline.SubItems(5).Tag, 2) AndAlso playedline.SubItems(5).Tag(0, i) <> -1 Then
                        cuebuttons(i).Enabled = True
                        ' An empty label falls back to a 1-based name, e.g. i = 0 shows "Cue #1".
                        cuebuttons(i).Text = IIf(playedline.SubItems(5).Tag(2, i) <> "", playedline.SubItems(5).Tag(2, i), "Cue #" & i + 1)
                        cuebuttons(i).ForeColor = Color.FromArgb(playedline.SubItems(5).Tag(1, i))
                    Else
                        cuebuttons(i).Enabled = False
                        cuebuttons(i).Text = "Cue"
                        cuebuttons(i).ForeColor = Color.White
                    End If
                Next

                refreshlinecolors()

                'Once all actualizations are done, play the file.
                AxWindowsMediaPlayer1.URL = playedline.SubItems(1).Tag
                AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = playedline.SubItems(3).Tag(0)
                ' Preload mode must start playback, because preloading only completes when the
                ' playing state arrives.
                If startplayback Or PreloadMediasWhenLoadedToolStripMenuItem.Checked _
                    Or AutoStartPlaybackingWhenLoadedToolStripMenuItem.Checked Then
                    AxWindowsMediaPlayer1.Ctlcontrols.play()
                End If

                If PreloadMediasWhenLoadedToolStripMenuItem.Checked Then
                    Label14.Text = "Preloading..."
                    AxWindowsMediaPlayer1.settings.volume = 0
                Else
                    Label14.Text = "Ready"
                End If
            End If
        End If
    End Sub

    Public Sub refreshlinecolors()
        'refresh the colors of the lines
        'red on next line
        'green on played line
        'lines played grey
        'other lines white
        For Each item As ListViewItem In ListView1.Items
            ' The played line is tested first, so if nextline is the same item it shows green.
            If item Is playedline Then 'if on played
                item.ForeColor = Color.White
                item.BackColor = Color.DarkGreen
            ElseIf item Is nextline Then 'if on next
                item.ForeColor = Color.White
                item.BackColor = Color.DarkRed
            Else 'other ones
                item.BackColor = Color.FromArgb(16, 16, 16)
                ' Lines above the played line count as already played. This reads
                ' playedline.Index, so playedline must be set.
                If item.Index < playedline.Index Then 'played ones
                    item.ForeColor = Color.FromArgb(128, 128, 128)
                Else
                    item.ForeColor = Color.White
                End If
            End If
        Next
    End Sub

    Private Sub Main_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Space for play/pause
        If e.KeyCode = Keys.Space Then
            ' Both Space while playing and Enter without Ctrl click Button3; Ctrl+Space pauses
            ' instead.
            ListView1.Focus()
            If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying Then
                If Not e.Control Then
                    Button3.PerformClick()
                Else
                    AxWindowsMediaPlayer1.Ctlcontrols.pause()
                End If
            Else
                AxWindowsMediaPlayer1.Ctlcontrols.play()
            End If
        End If

        Select Case e.KeyCode
            Case Keys.NumPad0
                ' Numpad digits append to nextgoto; nothing here reads or clears it.
                nextgoto &= "0"
            Case Keys.NumPad1
                nextgoto &= "1"
            Case Keys.NumPad2
                nextgoto &= "2"
            Case Keys.NumPad3
                nextgoto &= "3"
            Case Keys.NumPad4
                nextgoto &= "4"
            Case Keys.NumPad5
                nextgoto &= "5"
            Case Keys.NumPad6
                nextgoto &= "6"
            Case Keys.NumPad7
                nextgoto &= "7"
            Case Keys.NumPad8
                nextgoto &= "8"
            Case Keys.NumPad9
                nextgoto &= "9"
        End Select

        If Not e.Control And e.KeyCode = Keys.Enter Then
            Button3.PerformClick()
        End If
    End Sub
#End Region

#Region "Video/Audio settings menu"
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        'Display of the volume chosen with the scroll bar, in dB
        Label4.Text = (20 * Math.Floor(100 * Math.Log10(TrackBar1.Value / 100)) / 100) & " dB"
    End Sub

    Private Sub FullScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullScreenToolStripMenuItem.Click
        'Full screen mode
        If FullScreenToolStripMenuItem.Checked Then
            ' The windowed bounds are stored before any change so unchecking can restore them.
            windowedpos.Size = Me.Size
            windowedpos.Location = Me.Location

            Me.FormBorderStyle = FormBorderStyle.None
            Me.Location = New Point(0, 0)
            ' Fullscreen always covers the primary screen, whichever screen the window was on.
            Me.Size = Screen.PrimaryScreen.Bounds.Size
            ' TopMost keeps the borderless window above other windows, including the taskbar.
            Me.TopMost = True
        Else
            Me.FormBorderStyle = FormBorderStyle.Sizable
            Me.Location = windowedpos.Location
            Me.Size = windowedpos.Size
            Me.TopMost = False
        End If
    End Sub
#End Region

#Region "Main menu Item"
    Private Sub ItemToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles ItemToolStripMenuItem.DropDownOpened
        'We need the code to be in the open event because if there is items added after the constructor,
        'the system won't find it to actualize them.
        'FOR EACH ITEMTOOLSTRIP ELEMENT IN THE ITEM MENU, THAT MUST BE CLICKED ON THING TO BE USEFUL
        'THE PROPERTY "ENABLED" IS SET AS "TRUE" IF LISTVIEW1.SELECTEDITEMS.COUNT is > 0
        'ENABLED IS A BASIC PROPERTY OF CONTROLS LIKE BUTTONS AND OTHERS.
        For Each element In ItemToolStripMenuItem.DropDownItems
            element.Enabled = ListView1.SelectedItems.Count > 0
        Next

        If ListView1.SelectedItems.Count = 1 Then
            ' CBool needs SubItems(6).Text to be "True", "False" or numeric; other text throws.
            LoopToolStripMenuItem.Checked = CBool(ListView1.SelectedItems(0).SubItems(6).Text)
        Else
            LoopToolStripMenuItem.Checked = False
        End If

        'ACTUALIZES THE GROUPS SUBMENU OF THE ITEM MENU

        GroupToolStripMenuItem.DropDownItems.Clear()

        'A ToolStripmenuitem used as a button like here
        'is defined with an assignation to it, and added to the list.
        'Code is also run when it is clicked on via a handler: AddHandler
        Dim buttonnewgroup As New ToolStripMenuItem
        buttonnewgroup.Text = "New Group..."
        GroupToolStripMenuItem.DropDownItems.Add(buttonnewgroup)
        AddHandler buttonnewgroup.Click, AddressOf createnewgroup

        'this one is a ToolStripMenuItem that is also used as a button, from earlier
        'It is the "clear group", which sets the tag to the previous group and actualizes the groups
        Dim buttonclear As New ToolStripMenuItem
        buttonclear.Text = "(Default Group)"
        GroupToolStripMenuItem.DropDownItems.Add(buttonclear)
        AddHandler buttonclear.Click, AddressOf cleargroup


        'Then, add a separator to be clear
        Dim separator1 As New ToolStripSeparator
        GroupToolStripMenuItem.DropDownItems.Add(separator1)

        'Then add the list of groups of items to the submenu

        Dim mygrouplist As New List(Of String)

        ' Headers can repeat (see actualizegroups), so only the first group with a given name gets
        ' a button. Its check mark reflects only items in that first group.
        For Each group As ListViewGroup In ListView1.Groups

            If Not mygrouplist.Contains(group.Header) Then

                mygrouplist.Add(group.Header)

                Dim button As New ToolStripMenuItem
                button.Text = group.Header
                GroupToolStripMenuItem.DropDownItems.Add(button)
                AddHandler button.Click, AddressOf assigntogroup


                'Here, we add a check to the button of the group if a selected
                'item is in it.

                For Each selitem As ListViewItem In ListView1.SelectedItems
                    If selitem.Group Is group Then
                        button.Checked = True
                    End If
                Next
            End If
        Next

    End Sub


#End Region

#Region "Main menu Help"
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        about.ShowDialog()
    End Sub
#End Region

#Region "Context menu"
    Private Sub MoveUpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveUpToolStripMenuItem.Click
        'Move the line up 
        'The list is that way : first are the selectedItem first to last, then not selected.
        'That is used in the selecteditems currently for shift and deletion
        Dim newselitems As New List(Of ListViewItem)
        Dim pos As Integer
        Dim line As ListViewItem

        'Run to move items if needed
        For Each line In ListView1.SelectedItems
            ' An item already at the top is not moved and is left out of newselitems, so it ends
            ' up deselected.
            If line.Index > 0 Then
                pos = line.Index
                ListView1.Items.Remove(line)
                ListView1.Items.Insert(pos - 1, line)
                newselitems.Add(line)
            End If
        Next

        ' After any reorder, the 1-based numbers in the first column and the groups must both be
        ' rebuilt from the new order.
        actualizeindices()
        actualizegroups()

        'Actualize old items and new items
        For Each item As ListViewItem In ListView1.Items
            item.Selected = newselitems.Contains(item)
        Next
    End Sub

    Private Sub MoveDownToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveDownToolStripMenuItem.Click
        'Move the line down
        'The list is that way : first are the selectedItem first to last, then not selected.
        'That is used in the selecteditems currently for shift and deletion

        'We make a copy of the list of selected items to be able to iterate behind our back
        'while playing with the listview items.
        Dim newselitems As New List(Of ListViewItem)
        ' The reversed copy moves the lowest item first. Otherwise an upper item moving down would
        ' swap places with a selected item below it.
        For Each line As ListViewItem In ListView1.SelectedItems
            newselitems.Insert(0, line)
        Next

        For Each line As ListViewItem In newselitems 'read from last to first to allow moves down
            If line.Index < ListView1.Items.Count - 1 Then
                Dim pos As Integer = line.Index
                ListView1.Items.Remove(line)
                ListView1.Items.Insert(pos + 1, line) 'index could have changed if got to the back down but already done
                line.Selected = True 'Needed, don't remove
            End If
        Next

        actualizeindices()
        actualizegroups()

        'Actualize old items and new items
        For Each item As ListViewItem In ListView1.Items
            ' Every originally selected item is reselected, including one already at the bottom
            ' that did not move.
            item.Selected = newselitems.Contains(item)
        Next
    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateToolStripMenuItem.Click
        'Duplicate line, duh
        Dim newitem As ListViewItem = Nothing
        For Each line As ListViewItem In ListView1.SelectedItems
            ' Not line.Clone: Mono's clone keeps the original row as its cells' owner, so they are
            ' drawn on that row. The copy shares the original's tags, as .NET's Clone does.
            newitem = New ListViewItem(line.Text, line.ImageIndex) With {.Tag = line.Tag}
            For i = 1 To line.SubItems.Count - 1
                newitem.SubItems.Add(line.SubItems(i).Text).Tag = line.SubItems(i).Tag
            Next
            ' The clone goes right after its original, so the Insert index is taken from the
            ' original's current position.
            If line.Index < ListView1.Items.Count - 1 Then 'if in the middle of the pack, put it in suite
                ListView1.Items.Insert(line.Index + 1, newitem)
            Else
                ListView1.Items.Add(newitem)
            End If
        Next

        actualizeindices()
        actualizegroups()

        ' After the loop only the last clone is selected. The count check also keeps a Nothing
        ' newitem from being used when nothing was selected.
        If ListView1.SelectedItems.Count = 1 Then
            'If only one thing duplicated, unselect the old one.
            ListView1.SelectedItems.Clear()
            newitem.Selected = True
            newitem.EnsureVisible()
        End If
    End Sub

    Public Sub createnewgroup()
        'Create a new group for the selected items

        If ListView1.SelectedItems(ListView1.SelectedItems.Count - 1).Index -
                ListView1.SelectedItems(0).Index <> ListView1.SelectedItems.Count - 1 Then
            MsgBox("You can only assign to a group contiguous elements")
        Else
            Dim answer As String = InputBox("Name of your group ?", "", "", -1, -1)
            ' InputBox returns "" on Cancel, so nothing changes then.
            If answer <> "" Then
                For Each element As ListViewItem In ListView1.SelectedItems
                    element.Tag = answer
                Next
                actualizegroups()
            End If
        End If
    End Sub

    Public Sub cleargroup()
        'remove the selected items from their group ...
        'aka put them in the group of the line before
        Dim previousgroup As String = ""
        ' The first line has no line above it, so it falls into the "" group.
        If ListView1.SelectedItems(0).Index > 0 Then
            previousgroup = ListView1.Items(ListView1.SelectedIndices(0) - 1).Tag
        End If

        For Each element As ListViewItem In ListView1.SelectedItems
            element.Tag = previousgroup
        Next
        actualizegroups()
    End Sub

    Public Sub assigntogroup(sender As Object, e As EventArgs)
        'assign the selected items to the group named by the sender
        Dim newselitems As New List(Of ListViewItem)
        For Each element As ListViewItem In ListView1.SelectedItems
            element.Tag = sender.Text
            newselitems.Add(element)
        Next
        actualizegroups()

        'Actualize old items and new items
        For Each item As ListViewItem In ListView1.Items
            item.Selected = newselitems.Contains(item)
        Next
    End Sub

    Public Sub actualizegroups()
        ' Mono lays the list out after each row's group change, while the other rows still point
        ' at the cleared groups, and fails; the update block lays it out once at the end.
        ListView1.BeginUpdate()
        ListView1.Groups.Clear()
        Dim curgroup As ListViewGroup = Nothing

        For Each item As ListViewItem In ListView1.Items
            ' A new group starts whenever an item's Tag differs from the item before it, so equal
            ' names that are not adjacent become separate groups with the same header. For
            ' example, tags A, A, B, A give three groups: A, B, A.
            If curgroup Is Nothing OrElse item.Tag <> curgroup.Header Then
                Dim group As New ListViewGroup
                ListView1.Groups.Add(group)
                group.Header = item.Tag
                curgroup = group
            End If
            item.Group = curgroup
        Next
        ListView1.EndUpdate()
    End Sub

    Public Sub actualizeindices()
        'Resets the indices of items
        Dim i As Integer = 1
        For Each element As ListViewItem In ListView1.Items
            element.Text = i
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Handles MouseUp, so seeking happens once when the thumb is released.
    ''' </summary>
    Private Sub TrackBar2_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBar2.MouseUp
        'Scroll the position bar
        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = TrackBar2.Value / 10 + playedline.SubItems(3).Tag(0)
        editingposition = False
    End Sub

    Private Sub TrackBar2_MouseDown(sender As Object, e As MouseEventArgs) Handles TrackBar2.MouseDown
        editingposition = True
    End Sub

    Private Sub DefineAsNextLineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefineAsNextLineToolStripMenuItem.Click
        'direct next line definition
        nextline = ListView1.SelectedItems(0)
        ' The line is deselected right after being chosen.
        ListView1.SelectedItems(0).Selected = False
        refreshlinecolors()
    End Sub

    Private Sub FixRibbonHeightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FixRibbonHeightToolStripMenuItem.Click
        'container top right and bottom
        SplitContainer1.IsSplitterFixed = FixRibbonHeightToolStripMenuItem.Checked
        ' Stored in settings so the splitter lock persists across sessions.
        My.Settings.fixribbonheight = FixRibbonHeightToolStripMenuItem.Checked
    End Sub
#End Region

#Region "In out"
    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
        ' Application.Exit raises FormClosing, so the checks there still apply and can cancel
        ' quitting.
        Application.Exit()
    End Sub

    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' A closing that is refused here cancels before any saving happens.
        If videoexplorerinprogress Then
            MsgBox("Unable to close while looking for clip lengths. Please wait.", vbCritical)
            e.Cancel = True
            Exit Sub
        End If

        ' Choosing No keeps the form open; Yes continues to the save step.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying _
            AndAlso MsgBox("A file is still playing. Quit anyway ?",
                vbCritical + MsgBoxStyle.YesNo + vbQuestion) = vbNo Then
            e.Cancel = True
            Exit Sub
        End If

        ' An untitled list is saved to tempfilepath without asking and reopened next time.
        If filepath = defaultfilepath Then
            'There wasn't any opened file when quitting
            'Save the list to the temp file for next opening ...
            savetofile(tempfilepath)
            My.Settings.lastopenedproject = tempfilepath
        Else
            'There was already a file loaded
            'Ask if erase the opened file, don't quit, or quit but also save the state of the file
            Select Case MsgBox("Save modifications to " & filepath & " ?",
                               vbQuestion + MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    savetofile(filepath)
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
            'Save the currently opened file for next opening
            My.Settings.lastopenedproject = filepath
        End If

        'Saving settings to file for next opening
        My.Settings.Save()
    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        'Create a new file, by clearing and applying default filepath
        ListView1.Items.Clear()
        ListView1.Groups.Clear()
        ' The next line belonged to the cleared list, so the next advance starts at the first row.
        nextline = Nothing
        ' Resetting to the default path makes Save go through Save As and makes closing save to
        ' the temp file.
        filepath = defaultfilepath
        Text = My.Settings.mainwindowtitle & " - " & filepath
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        'Normal save

        If filepath = defaultfilepath Then
            'If default filepath opened, then asks for a new filepath using the save as dialog
            SaveAsToolStripMenuItem_Click(sender, e)
        Else
            'If an other file opened, directly save to it
            savetofile(filepath)
        End If
    End Sub
#End Region

End Class
