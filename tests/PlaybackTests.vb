Imports AdvancedAudioPlayer
Imports WMPLib

' Modes, transport, live display, next row, cues, position bar, master volume.
<Collection("program")>
Public Class PlaybackTests
    <Fact>
    Public Sub DoubleClickEditsInEditModeAndPlaysInLiveMode()
        Fresh(5, 5)
        Ui(Sub()
               Row(1).Selected = True
               ' In edit mode a double-click opens the line editor on the selected row, index 1.
               Raise(form.ListView1, "OnMouseDoubleClick", Mouse)
               Dim editor = Application.OpenForms.OfType(Of lineeditor).Single
               Assert.Equal(1, editor.linetoedit)
               editor.Close()
               ' Switching to live mode turns off multiple selection, and a double-click then
               ' plays the selected row instead of editing it.
               form.Button4.PerformClick()
               Assert.Equal("Live Mode", form.Button4.Text)
               Assert.False(form.ListView1.MultiSelect)
               Raise(form.ListView1, "OnMouseDoubleClick", Mouse)
               WaitFor(AddressOf Playing)
               Assert.EndsWith("c1.wav", Player.URL)
           End Sub)
    End Sub

    <Fact>
    Public Sub PlayPauseStopAndTheirKeys()
        Fresh(5, 5, 5)
        Ui(Sub()
               Dim key = Sub(k As Keys) Raise(form, "OnKeyDown", New KeyEventArgs(k))
               form.Button1.PerformClick()
               Assert.False(form.editmode)
               WaitFor(AddressOf Playing)
               Assert.EndsWith("c0.wav", Player.URL)
               form.Button2.PerformClick()
               Assert.Equal(WMPPlayState.wmppsPaused, Player.playState)
               ' Space resumes from pause, Ctrl+Space pauses, and Space while playing stops, so
               ' the two presses on the next line go paused, playing, stopped.
               key(Keys.Space)
               Assert.True(Playing)
               key(Keys.Space Or Keys.Control)
               Assert.Equal(WMPPlayState.wmppsPaused, Player.playState)
               key(Keys.Space) : key(Keys.Space)
               Assert.Equal(WMPPlayState.wmppsStopped, Player.playState)
               ' Enter pressed right after Play is expected to leave the player stopped.
               form.Button1.PerformClick() : key(Keys.Enter)
               Assert.Equal(WMPPlayState.wmppsStopped, Player.playState)
               ' With "1s Fadeout on stop", Stop lowers the gain over a second of play, then stops.
               form.SFadeoutOnStopToolStripMenuItem.Checked = True
               form.Button1.PerformClick() : form.Button3.PerformClick()
               Wait(300)
               Assert.Equal("Stopping...", form.Label14.Text)
               ' 300 ms into the one-second fade the gain has left full volume but has not yet
               ' reached zero, hence the wide range.
               Assert.InRange(Player.settings.volume, 1, 90)
               WaitFor(Function() Player.playState = WMPPlayState.wmppsStopped)
               ' A loop back to the start within that second ends the fade too.
               Row(0).SubItems(4).Tag = {4.0, 0.0} : Row(0).SubItems(6).Text = "True"
               form.Button1.PerformClick() : WaitFor(AddressOf Playing)
               Player.Ctlcontrols.currentPosition = 3.6 : form.Button3.PerformClick()
               WaitFor(Function() Player.playState = WMPPlayState.wmppsStopped)
               ' So does a row the player ends by itself (its end point lies past the file's end):
               ' the next row played is not faded.
               Row(1).SubItems(4).Tag = {9.0, 0.0} : form.nextfile(True, Row(1)) : WaitFor(AddressOf Playing)
               Player.Ctlcontrols.currentPosition = 4.6 : form.Button3.PerformClick()
               WaitFor(Function() Player.playState = WMPPlayState.wmppsStopped)
               ' After 1.2 s, more than the fade's length, the next row must still be at full
               ' play, which shows the earlier fade did not carry over to it.
               form.nextfile(True, Row(2)) : WaitFor(AddressOf Playing) : Wait(1200)
               Assert.Equal({"Playing", "True"}, {form.Label14.Text, Playing.ToString})
           End Sub)
    End Sub

    <Fact>
    Public Sub LiveDisplayCountsToTheNextCueAndFromTheEndWhenPaused()
        ' A 60 s clip gives the position bar a maximum of 600, so the bar counts tenths of a
        ' second, and a position of 10 s reads 100.
        Fresh(60)
        Ui(Sub()
               ' A cue table has one row each for times, colours and names, with one column per
               ' cue; here there is a single red cue named Verse at 14 s.
               Row(0).SubItems(5).Tag = New Object(,) {{14}, {Color.Red.ToArgb}, {"Verse"}}
               form.Button1.PerformClick()
               WaitFor(AddressOf Playing) : Wait(200)
               Assert.Equal("C1 : Verse", form.Label6.Text)
               Assert.Equal(Color.Red.ToArgb, form.Label1.ForeColor.ToArgb)
               ' About a second into play, Label1 counts down to the 14 s cue and takes its
               ' colour, while Label5 shows the time elapsed.
               Assert.StartsWith("00:00:13", form.Label1.Text)
               Assert.StartsWith("00:00:00", form.Label5.Text)
               Assert.Equal({"Playing", "600"}, {form.Label14.Text, form.TrackBar2.Maximum.ToString})
               form.Button2.PerformClick()
               Player.Ctlcontrols.currentPosition = 10 : Wait(200)
               ' While paused, Label1 instead shows the time left to the end as a negative value:
               ' 60 − 10 = 50 s.
               Assert.Equal({"Paused", "-00:00:50", "100"}, {form.Label14.Text, form.Label1.Text, form.TrackBar2.Value.ToString})
           End Sub)
    End Sub

    <Fact>
    Public Sub TimerFadesLoopsAndStopsAtTheEndPoint()
        Fresh(10)
        Ui(Sub()
               ' SubItems(3).Tag holds the start point and fade-in length, and SubItems(4).Tag
               ' holds the end point and fade-out length; here that is a 2 s fade-in from 0 and a
               ' 4 s fade-out ending at 8 s.
               Row(0).SubItems(3).Tag = {0.0, 2.0} : Row(0).SubItems(4).Tag = {8.0, 4.0}
               form.Button1.PerformClick() : WaitFor(AddressOf Playing)
               Player.Ctlcontrols.currentPosition = 1 : Wait(100)
               Assert.Equal("Fading In...", form.Label14.Text)
               ' At 1 s the fade-in is halfway through, so the gain is near 50.
               Assert.InRange(Player.settings.volume, 45, 65)
               Player.Ctlcontrols.currentPosition = 7 : Wait(100)
               Assert.Equal("Fading Out...", form.Label14.Text)
               ' At 7 s, 1 s of the 4 s fade-out is left, so the gain is near a quarter of full
               ' volume.
               Assert.InRange(Player.settings.volume, 12, 25)
               Row(0).SubItems(3).Tag = {1.0, 0.0} : Row(0).SubItems(6).Text = "True"
               ' Just before the 8 s end point with looping on, play jumps back to the 1 s start
               ' point and continues.
               Player.Ctlcontrols.currentPosition = 7.95 : Wait(200)
               Assert.True(Playing)
               Assert.InRange(Player.Ctlcontrols.currentPosition, 1, 2)
               ' Without loop it stops there; the player goes back to 0, below the start point.
               Row(0).SubItems(6).Text = "False"
               Player.Ctlcontrols.currentPosition = 7.95 : Wait(200)
               Assert.Equal({"Ready", "0"}, {form.Label14.Text, form.TrackBar2.Value.ToString})
               Assert.Equal(WMPPlayState.wmppsStopped, Player.playState)
           End Sub)
    End Sub

    <Fact>
    Public Sub NextRowColoursAndCueButtonsFollowThePlayedRow()
        Fresh(1, 1, 1)
        Ui(Sub()
               Row(1).SubItems(5).Tag = New Object(,) {{0.5}, {Color.Yellow.ToArgb}, {""}}
               ' The first call makes row 0 current (dark green) and row 1 next (dark red); row 0
               ' has no cues, so the first cue button is disabled.
               form.nextfile()
               Assert.Equal({Color.DarkGreen, Color.DarkRed}, {Row(0).BackColor, Row(1).BackColor})
               Assert.False(form.Button5.Enabled)
               form.nextfile()
               ' A finished row is drawn in grey; the unnamed cue is labelled by its number, takes
               ' its yellow colour, and with only one cue the second button stays disabled.
               Assert.Equal({Color.FromArgb(128, 128, 128), Color.DarkGreen, Color.DarkRed}, {Row(0).ForeColor, Row(1).BackColor, Row(2).BackColor})
               Assert.Equal({"Cue #1", "Cue"}, {form.Button5.Text, form.Button6.Text})
               Assert.Equal(Color.Yellow.ToArgb, form.Button5.ForeColor.ToArgb)
               Assert.False(form.Button6.Enabled)
               ' The last call finds no row after the last one, so the last row stays current and
               ' its clip stays loaded.
               form.nextfile() : form.nextfile()
               Assert.Equal(Color.DarkGreen, Row(2).BackColor)
               Assert.EndsWith("c2.wav", Player.URL)
           End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistModePlaysOnAndTheLockHoldsThePlayingRow()
        ' In playlist mode the 0.3 s first clip ends by itself and play moves on to the second
        ' row.
        Fresh(0.3, 5, 5)
        Ui(Sub()
               form.PlaylistModeToolStripMenuItem.Checked = True
               form.AutoStartPlaybackingWhenLoadedToolStripMenuItem.Checked = True
               form.Button1.PerformClick()
               WaitFor(Function() Player.URL.EndsWith("c1.wav") AndAlso Playing())
               form.Button2.PerformClick()
               Assert.EndsWith("c1.wav", Player.URL)
               ' With this option checked, pausing also moves on to the next row, which is what
               ' the following wait depends on.
               form.PlaylistModeIfPauseToolStripMenuItem.Checked = True
               form.Button1.PerformClick() : form.Button2.PerformClick()
               WaitFor(Function() Player.URL.EndsWith("c2.wav") AndAlso Playing())
               ' Once locked, asking for another row while one is playing leaves the playing clip
               ' in place.
               form.LockedIfPlayingToolStripMenuItem.Checked = True
               form.nextfile(True, Row(0))
               Assert.EndsWith("c2.wav", Player.URL)
           End Sub)
    End Sub

    <Fact>
    Public Sub PreloadPlaysMutedThenWaitsAtTheStart()
        Fresh(5)
        Ui(Sub()
               Dim states As New List(Of String)
               ' Recording every status text shows the order the preload passes through, which
               ' would be lost by only checking the final text.
               AddHandler form.Label14.TextChanged, Sub() states.Add(form.Label14.Text)
               Row(0).SubItems(3).Tag = {2.0, 0.0}
               form.PreloadMediasWhenLoadedToolStripMenuItem.Checked = True
               form.nextfile()
               WaitFor(Function() states.Contains("Preloaded"))
               Assert.Equal({"Preloading...", "Preloading", "Preloaded"}, states.Where(Function(s) s.StartsWith("Preload")).Distinct)
               Assert.Equal(WMPPlayState.wmppsStopped, Player.playState)
               ' Preloading seeks to the 2 s start point with the gain at zero and then stops
               ' there, waiting to be played.
               Assert.Equal(2.0, Player.Ctlcontrols.currentPosition, 1)
               Assert.Equal(0, Player.settings.volume)
           End Sub)
    End Sub

    <Fact>
    Public Sub CueButtonJumpsThereAndDefineAsNextLineSetsTheNextRow()
        Fresh(10, 1, 1)
        Ui(Sub()
               ' Two cues sit at 2 s and 6 s; only the second has a name, Out, and that name is
               ' shown on the second cue button.
               Row(0).SubItems(5).Tag = New Object(,) {{2, 6}, {0, 0}, {"", "Out"}}
               form.nextfile()
               Assert.Equal("Out", form.Button6.Text)
               form.Button6.PerformClick()
               WaitFor(AddressOf Playing)
               Assert.InRange(Player.Ctlcontrols.currentPosition, 6, 6.5)
               Row(2).Selected = True
               form.DefineAsNextLineToolStripMenuItem.PerformClick()
               Assert.False(Row(2).Selected)
               ' Defining row 2 as next clears its selection, marks it dark red, and returns the
               ' row that was next before to the plain background.
               Assert.Equal({Color.DarkRed, Color.FromArgb(16, 16, 16)}, {Row(2).BackColor, Row(1).BackColor})
           End Sub)
    End Sub

    <Fact>
    Public Sub PositionBarSeeksOnRelease()
        Fresh(10)
        Ui(Sub()
               ' The bar counts tenths of a second from the 1 s start point, so a value of 50
               ' means 50 / 10 + 1 = 6 s.
               Row(0).SubItems(3).Tag = {1.0, 0.0}
               form.Button1.PerformClick() : WaitFor(AddressOf Playing)
               Raise(form.TrackBar2, "OnMouseDown", Mouse)
               form.TrackBar2.Value = 50 : Wait(150)
               ' While the mouse button is down, playback updates do not overwrite the dragged
               ' value; the seek happens only on release.
               Assert.Equal(50, form.TrackBar2.Value)
               Raise(form.TrackBar2, "OnMouseUp", Mouse)
               Assert.InRange(Player.Ctlcontrols.currentPosition, 6, 6.2)
           End Sub)
    End Sub

    <Fact>
    Public Sub MasterVolumeSetsTheGainAndItsLabelMutes()
        Fresh(5)
        Ui(Sub()
               form.TrackBar1.Value = 50
               Raise(form.TrackBar1, "OnScroll")
               Assert.Equal((-6.2).ToString & " dB", form.Label4.Text)
               form.Button1.PerformClick() : WaitFor(AddressOf Playing) : Wait(100)
               ' The track bar value is passed on unchanged as the player's volume.
               Assert.Equal(50, Player.settings.volume)
               Raise(form.Label2, "OnMouseEnter")
               Assert.Equal("Mute", form.Label2.Text)
               ' Muting disables the volume bar and sets the gain to zero; the label then reads
               ' Unmute under the pointer and MUTED once the pointer leaves.
               Raise(form.Label2, "OnClick") : Wait(100)
               Assert.Equal({False, True}, {form.TrackBar1.Enabled, Player.settings.volume = 0})
               Raise(form.Label2, "OnMouseMove", Mouse)
               Assert.Equal("Unmute", form.Label2.Text)
               Raise(form.Label2, "OnMouseLeave")
               Assert.Equal("MUTED", form.Label2.Text)
               ' A second click unmutes and restores the earlier value of 50, and leaving the
               ' label brings back its normal two-line caption.
               Raise(form.Label2, "OnClick")
               Raise(form.Label2, "OnMouseLeave")
               Assert.Equal({"50", "Master" & vbCrLf & "Volume"}, {form.TrackBar1.Value.ToString, form.Label2.Text})
           End Sub)
    End Sub
End Class
