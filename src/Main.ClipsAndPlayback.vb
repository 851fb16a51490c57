Imports System.IO


Partial Public Class Main


    Public Sub saveparameters(parameter As String, value As String, filename As String)
        ' parameter name as found in the text ini and its new value (filename). ini name
        ' the ini file is read entirely, modified then written back.
        If value <> "" Then

            ' One value must stay on one line, because the replacement below cuts at the next line
            ' break.
            value = value.Replace(vbCrLf, "&newln&")   ' the ini file doesn't allow new lines, special treatment.

            If File.Exists(filename) Then
                Dim findin As String

                findin = File.ReadAllText(filename)  ' load ini file in string

                ' InStr is 1-based and returns 0 when the name is not found. The name only counts
                ' at the start of a line and followed by "=", as readparameters reads it; the line
                ' break put in front of both texts keeps the position the same as in findin.
                Dim postmark As Integer = InStr(vbCrLf & findin, vbCrLf & parameter & "=")  ' find parameter in string

                If postmark = 0 Then
                    ' The leading line break puts the new parameter on its own line.
                    File.AppendAllText(filename, vbCrLf + parameter & "=" & value)
                Else ' parameter found

                    Dim textafter, textbefore As String  ' cut string in 3 parts : text before existing parameter, existing parameter, text after existing parameter
                    ' The kept tail starts at the line break that follows the parameter, so the
                    ' break survives. For example, in "a=1", newline, "vol=5", newline, "b=2",
                    ' replacing vol keeps "a=1" plus newline before it and newline plus "b=2"
                    ' after it.
                    If InStr(postmark + 1, findin, vbCrLf) Then
                        textafter = Mid(findin, InStr(postmark + 1, findin, vbCrLf))
                    Else
                        ' No line break after the parameter means its value runs to the end of the
                        ' file.
                        textafter = ""
                    End If


                    If postmark = 1 Then
                        textbefore = ""
                    Else
                        textbefore = Mid(findin, 1, postmark - 1)
                    End If
                    File.WriteAllText(filename, textbefore & parameter & "=" & value & textafter) ' recompose file
                End If
            Else ' file not found, create new ini file with chosen parameter and value
                File.WriteAllText(filename, parameter & "=" & value)
            End If
        End If
    End Sub

    Private Sub ImportClipsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportClipsToolStripMenuItem.Click ' browse and link sound files
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then ' show open files dialog if not canceled
            ' Rows that exist before the import are remembered, so that only the new rows end up
            ' selected.
            Dim oldline As New List(Of ListViewItem)
            For Each existingline As ListViewItem In ListView1.Items ' keep track of existing files before adjusting
                oldline.Add(existingline)
            Next

            Dim lengthfinder As New videoexplorer ' instanciate a new extended length detector class

            videoexplorerinprogress = True
            For Each newfile As String In OpenFileDialog1.FileNames ' do it for each selected file

                addfile(newfile, lengthfinder)
            Next

            For Each existingline As ListViewItem In ListView1.Items ' select newly added files for further modifications
                existingline.Selected = Not oldline.Contains(existingline)
            Next

            ' Shown only after every file is queued, so it receives the whole list.
            lengthfinder.Show() ' show look for duration window

            BringToFront()
            actualizegroups()

        End If
    End Sub

    Public Sub addfile(newfile As String, lengthfinder As videoexplorer, imageindex As Integer, group As String, name As String, length As Double, startat As Double, fadein As Double, endat As Double, fadeout As Double, cues As Object, loopit As Boolean, volume As Integer, comment As String)

        ' An empty path adds nothing and shows no message.
        If newfile <> "" Then
            ' test if file exists
            If Not File.Exists(newfile) Then
                MsgBox("Error : file " & newfile & " not found." & vbCrLf & "Please check the path then retry.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' add file filename
            ListView1.Items.Add(CStr(ListView1.Items.Count + 1), 0)
            ' The row just added is always the last one, so Count - 1 addresses it in every step
            ' below.
            ListView1.Items(ListView1.Items.Count - 1).Tag = group

            ListView1.Items(ListView1.Items.Count - 1).ImageIndex = imageindex


            If name = "" Then
                ' add file name
                Dim trackname As String = Mid(newfile, InStrRev(newfile, Path.DirectorySeparatorChar) + 1)

                If trackname.Contains(".") Then
                    ' Only the part after the last dot is dropped, so "Intro.v2.mp3" becomes
                    ' "Intro.v2".
                    trackname = Mid(trackname, 1, InStrRev(trackname, ".") - 1)
                End If

                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(trackname)

            Else
                ' add file name
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(name)
            End If

            ListView1.Items(ListView1.Items.Count - 1).SubItems(1).Tag = newfile

            ' add duration
            If length = -1 Then
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("__:__:__:___")
                ' A length of -1 means unknown. The tag is set to 0 and the file is queued for
                ' length detection further down.
                ListView1.Items(ListView1.Items.Count - 1).SubItems(2).Tag = 0 ' length unknown yet
            Else
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(secondstohms(length, True))
                ListView1.Items(ListView1.Items.Count - 1).SubItems(2).Tag = length  ' length. used in modification only but verified...
            End If

            ' add start
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(secondstohms(startat, True))
            ' Subitem tags follow a fixed layout read by position elsewhere: 1 holds the path, 2
            ' the length, 3 {start, fade-in}, 4 {end, fade-out}, 5 the cue table, 6 loop, 7
            ' volume, 8 comment.
            ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Tag = {startat, fadein} ' fade info

            ' add end
            If endat = -1 Then
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("__:__:__:___")
                ' An unknown end point is stored as 0 in the tag, while the text shows the
                ' placeholder.
                ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Tag = {0, fadeout} ' fade info
            Else
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(secondstohms(endat, True))
                ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Tag = {endat, fadeout} 'array containning points
            End If

            ' add Cues next cue ' cues table :  column0 = position in seconds, column 1 = color, column 2 = text
            If cues Is New Object(,) {{-1}, {0}, {""}} OrElse cues(0, 0) = -1 Then ' row 1 = cue time, row 2  = cue color, row 3 = cue text
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add("0 Cues")
                ListView1.Items(ListView1.Items.Count - 1).SubItems(5).Tag = New Object(,) {{-1}, {0}, {""}}
            Else
                ' The second dimension has one column per cue. For example, three cues give UBound
                ' 2 and the text "3 Cues".
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(UBound(cues, 2) + 1 & " Cues")
                ListView1.Items(ListView1.Items.Count - 1).SubItems(5).Tag = cues ' cue tag contains array with cues position
            End If

            ' add loop setting
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(loopit)

            ' add volume
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(volume)

            ' add comments
            ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(comment)


            If length = -1 Then
                ' add file processed to the length detection file list
                If Not lengthfinder Is Nothing Then
                    lengthfinder.videotolook.Add(newfile)
                End If

            End If

        End If
    End Sub
    Public Sub addfile(newfile As String, lengthfinder As videoexplorer)
        ' Defaults are image 0, group "Default", name taken from the file, unknown length and end,
        ' start 0, no fades, no cues, no loop and volume 100.
        addfile(newfile, lengthfinder, 0, "Default", "", -1, 0, 0, -1, 0, New Object(,) {{-1}, {0}, {""}}, False, 100, "")
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click ' live / edit mode
        editmode = Not editmode

        If editmode Then
            Button4.Text = "Edit Mode"
            Button4.ForeColor = Color.White
            Button4.BackColor = Color.FromArgb(128, 128, 255)
            ListView1.MultiSelect = True  ' allows edit mode selections
            ' PerformClick toggles full screen, so it is called only when full screen is on.
            If FullScreenToolStripMenuItem.Checked Then FullScreenToolStripMenuItem.PerformClick()
        Else
            Button4.Text = "Live Mode"
            Button4.ForeColor = Color.White
            Button4.BackColor = Color.FromArgb(255, 128, 128)
            ' With single selection, SelectedItems(0) in live mode is always the one row to play.
            ListView1.MultiSelect = False  ' can't do other than one at a time when live
        End If
    End Sub

    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick ' play 
        If ListView1.SelectedItems.Count > 0 Then
            If editmode Then
                Call openeditor()
            Else
                Call nextfile(True, ListView1.SelectedItems(0))
            End If
        End If
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AxWindowsMediaPlayer1.uiMode = "none"
        AxWindowsMediaPlayer1.enableContextMenu = False
        ' Without autostart, playback begins only from an explicit play call.
        AxWindowsMediaPlayer1.settings.autoStart = False


        Dim bmpp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim gr As Graphics = Graphics.FromImage(bmpp)
        Dim bs As SolidBrush = New SolidBrush(Color.Black)
        ' A fully black meter is the same picture as zero gain.
        gr.FillRectangle(bs, 0, 0, bmpp.Width, bmpp.Height)
        PictureBox1.Image = bmpp


        ListView1.Font = New Font("Microsoft Sans Serif", My.Settings.fontsize)

        If My.Settings.autoopenlastproject Then
            If My.Settings.lastopenedproject <> "" AndAlso File.Exists(My.Settings.lastopenedproject) Then
                Me.Invoke(New LoadStartupProject(AddressOf LoadStartupProject_Main))
            End If
        End If
    End Sub

    Function secondstohms(input As Double, showthousandths As Boolean) As String

        ' gives the string form of the conversion of seconds to hh:mm:ss.ttt
        secondstohms = ""
        ' The sign is shown once in front, and all parts are computed from the absolute value.
        Dim isnegative As Boolean = (input < 0) ' check if negative, if negative, set a flag
        input = Math.Abs(input)

        Dim heures As Integer = Int(input / 3600)
        Dim minutes As Integer = Int(input / 60) - (heures * 60)
        Dim secondes As Integer = Int(input) - (minutes * 60) - (heures * 3600)
        ' For example, 3725.5 gives 01:02:05 and 500 thousandths, which are joined with a colon.
        Dim milisecondes As Integer = (input - Int(input)) * 1000
        If isnegative = True Then secondstohms = "-" ' if negative, adds the negative sign

        ' add the time values together - adds the thousandths only if required (setting showthousandths = the time strings
        secondstohms += textlength(heures, 2) + ":" + textlength(minutes, 2) + ":" + textlength(secondes, 2) + IIf(showthousandths = False, "", ":" + textlength(milisecondes, 3))
    End Function
    ''' <summary>
    ''' Pads with leading zeros up to length and keeps only the first length characters. For
    ''' example, 5 with length 2 gives "05", and 123 with length 2 gives "12".
    ''' </summary>
    Function textlength(input As Double, length As Integer) As String
        Dim text As String = input
        While Len(text) < length
            text = "0" & text
        End While
        text = Mid(text, 1, length)
        Return text
    End Function
    Private Sub PlaylistToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles PlaylistToolStripMenuItem.DropDownOpened
        ' fill the dropdown menu with the content of the list

        RemoveClipsToolStripMenuItem.DropDownItems.Clear()


        For Each existingline As ListViewItem In ListView1.Items
            ' create a new dropdown item
            Dim newDropDownItem As New ToolStripMenuItem
            newDropDownItem.Text = existingline.SubItems(1).Text
            ' The tag holds the row index at the time the menu opens. The menu is rebuilt on every
            ' opening, so the indexes match the list as it was then.
            newDropDownItem.Tag = existingline.Index
            newDropDownItem.Image = ImageList1.Images(existingline.ImageIndex)
            AddHandler newDropDownItem.Click, AddressOf deleteitemfrommenu ' add handler
            ' add that new item to the drop down
            RemoveClipsToolStripMenuItem.DropDownItems.Add(newDropDownItem)

        Next
    End Sub
    Sub deleteitemfrommenu(sender As Object, e As EventArgs) ' click on the file to close it in the dropdown menu.
        ListView1.Items.RemoveAt(sender.Tag)
    End Sub
    Private Sub EditWindowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditWindowToolStripMenuItem.Click ' run edit
        openeditor()
    End Sub
    Public Sub openeditor()
        For Each selectedline As ListViewItem In ListView1.SelectedItems
            ' call modification winodw
            Dim editingwindow As New lineeditor
            ' One editor window per selected row, identified by row index. Each one inherits
            ' TopMost so it stays above the main window.
            editingwindow.linetoedit = selectedline.Index
            editingwindow.TopMost = TopMost
            editingwindow.Show()
        Next

    End Sub

    Private Sub LoopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoopToolStripMenuItem.Click
        For Each selectedfile As ListViewItem In ListView1.SelectedItems
            'reverse looping status
            selectedfile.SubItems(6).Text = Not CType(selectedfile.SubItems(6).Text, Boolean)
        Next
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click ' play 

        ' start playing : if no file is loaded yet, select the next file first, then play
        AxWindowsMediaPlayer1.settings.volume = 0

        If ListView1.Items.Count = 0 Then Exit Sub
        If editmode = True Then Button4.PerformClick()

        If playedline Is Nothing Then
            Call nextfile(False, Nothing)
        End If

        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click ' pause 
        AxWindowsMediaPlayer1.Ctlcontrols.pause()
    End Sub

    Private Sub mastertimer_Tick(sender As Object, e As EventArgs) Handles mastertimer.Tick

        ' this timer updates a set of data of 
        ' running time, current position, end position, fade in and fade out depending on the actual state of the file
        ' for playing files, on each tick it applies the adjustement of the volume according to the fade in and out needs and changes the end point accroding to the undergoing relooping iteration, if required.
        ' for ready to play file (stopped) it updates the comment line regarding the state of the file (ready to play, playing, fading, reloop ...)

        Dim newstate As String = ""
        Dim endpoint As Double
        Dim nextcuetext As String

        ' Volume, fades, stop fade and meter are updated only while playing. Paused or stopped
        ' media keep their last volume.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying Then ' do it only if the current music is playing. otherwise, the timers will be useless. 

            ' update time counter
            Label5.Text = secondstohms(AxWindowsMediaPlayer1.Ctlcontrols.currentPosition, ShowThousandthsOfSecondToolStripMenuItem.Checked) ' shows the time counter

            If editingposition = False Then ' if we are editing the point, do nothing. (we need to leave the control of the media player to the trackbar position.

                ' update the trackbar min / max values if changed during eddit
                TrackBar2.Maximum = (playedline.SubItems(4).Tag(0) - playedline.SubItems(3).Tag(0)) * 10

                ' update the trackbar position
                TrackBar2.Value = Math.Max(Math.Min((AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - playedline.SubItems(3).Tag(0)) * 10, TrackBar2.Maximum), TrackBar2.Minimum) ' update value based on the time

                ' Clips over 60 s get a tick every 10 s, shorter ones a tick every second.
                TrackBar2.TickFrequency = IIf(TrackBar2.Maximum > 600, 100, 10)
            End If

            endpoint = playedline.SubItems(4).Tag(0)
            nextcuetext = "End"
            Dim cuecolor As Color = Color.White
            ' Picks the first cue in table order that lies after the current position. The empty
            ' table holds time -1, which is never ahead, so the display falls back to the end
            ' point and "End".
            For i = 0 To UBound(playedline.SubItems(5).Tag, 2)
                If playedline.SubItems(5).Tag(0, i) > AxWindowsMediaPlayer1.Ctlcontrols.currentPosition Then
                    endpoint = playedline.SubItems(5).Tag(0, i)
                    cuecolor = Color.FromArgb(playedline.SubItems(5).Tag(1, i))
                    nextcuetext = IIf(playedline.SubItems(5).Tag(2, i) <> "", ("C" & i + 1 & " : ") + playedline.SubItems(5).Tag(2, i), "Cue #" & i + 1)
                    Exit For
                End If
            Next
            Label6.Text = nextcuetext
            Label1.Text = secondstohms(endpoint - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition, ShowThousandthsOfSecondToolStripMenuItem.Checked)
            Label6.ForeColor = cuecolor
            Label1.ForeColor = cuecolor

            ' RemainingScreenToolStripMenuItem
            If RemainingScreenToolStripMenuItem.Checked Then
                remaining.Label1.ForeColor = cuecolor
                remaining.Label1.Text = nextcuetext & vbCrLf & secondstohms(endpoint - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition, False)
            End If


            If Not preloadinginprogress Then
                newstate = "Playing"
                ' Base gain is master trackbar / 100 times the line volume / 100. For example,
                ' master 80 and line volume 50 give 0.4, before any fade factor is applied.
                Dim applyfade As Double = TrackBar1.Value / 100 * (CType(playedline.SubItems(7).Text, Double) / 100) ' applyfade is the volume at 100% gain with the linegain already applied, to which the fade factor is applied if required
                ' Fade-in gain is (position - start) / fadein. For example, start 10, fade-in 2
                ' and position 11 give 0.5. The strict bounds leave this range empty when fade-in
                ' is 0, so there is never a division by zero.
                If AxWindowsMediaPlayer1.Ctlcontrols.currentPosition > playedline.SubItems(3).Tag(0) And AxWindowsMediaPlayer1.Ctlcontrols.currentPosition < playedline.SubItems(3).Tag(0) + playedline.SubItems(3).Tag(1) Then ' if we are in between start and start + fade, apply a fade factor related to the position in the fade.
                    applyfade = applyfade * ((AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - playedline.SubItems(3).Tag(0)) / playedline.SubItems(3).Tag(1))
                    newstate = "Fading In..."

                ElseIf AxWindowsMediaPlayer1.Ctlcontrols.currentPosition <= playedline.SubItems(3).Tag(0) Then
                    ' if we are before the start (cue active, not reached then the music is in the effective start position (be it at 0, not reached, or at the cue found position
                    applyfade = applyfade * 0
                    'the volume is at 0% durint the running time before start
                End If

                ' Fade-out gain is (end - position) / fadeout. For example, end 70, fade-out 4 and
                ' position 69 give 0.25. As with fade-in, a fade-out of 0 never enters this
                ' branch.
                If AxWindowsMediaPlayer1.Ctlcontrols.currentPosition < playedline.SubItems(4).Tag(0) And AxWindowsMediaPlayer1.Ctlcontrols.currentPosition > playedline.SubItems(4).Tag(0) - playedline.SubItems(4).Tag(1) Then
                    applyfade = applyfade * ((-(AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - playedline.SubItems(4).Tag(0))) / playedline.SubItems(4).Tag(1))
                    newstate = "Fading Out..."
                End If

                ' check if end, cue reached
                If AxWindowsMediaPlayer1.Ctlcontrols.currentPosition >= playedline.SubItems(4).Tag(0) Then
                    ' cue or end reached ! decide if reloop or stop
                    applyfade = applyfade * 0
                    ' The loop flag is kept as the text "True" or "False" in column 6, so it is
                    ' compared as text.
                    If playedline.SubItems(6).Text = "True" Then
                        newstate = "Relooped"
                        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = playedline.SubItems(3).Tag(0)
                    Else
                        newstate = "Stopped"
                        AxWindowsMediaPlayer1.Ctlcontrols.stop()
                    End If

                End If

                ' check if  a fadeout stop was asked.
                If stopasked <> -1 Then
                    ' The stop fade is linear over one second of media position. For example, 0.3
                    ' s after the stop was asked the gain is multiplied by 0.7; once a full second
                    ' has passed, or once the position is back before it (a loop), playback stops
                    ' and the request is cleared.
                    If AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - stopasked < 1 And AxWindowsMediaPlayer1.Ctlcontrols.currentPosition >= stopasked Then
                        ' continue fadeout.
                        applyfade = applyfade * (1 - (AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - stopasked))
                        newstate = "Stopping..."
                    Else
                        ' fade ended, stop and cancel fadeout
                        AxWindowsMediaPlayer1.Ctlcontrols.stop()
                        newstate = "Stopped"
                        stopasked = -1
                    End If
                End If

                Dim bmpp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
                Dim gr As Graphics = Graphics.FromImage(bmpp)
                Dim bs As SolidBrush = New SolidBrush(Color.Black)
                Dim bs2 As SolidBrush = New SolidBrush(Color.White)
                gr.FillRectangle(bs2, 0, 0, bmpp.Width, bmpp.Height)
                ' The black band covers (1 - gain) of the height, so the white part shows the
                ' current gain. For example, height 100 and gain 0.25 give 75 black pixels.
                gr.FillRectangle(bs, 0, 0, bmpp.Width, CSng(bmpp.Height * (1 - applyfade)))
                gr.Dispose() : bs.Dispose() : bs2.Dispose()
                ' The picture it replaces is released once the new one is shown.
                Dim oldbmpp As Image = PictureBox1.Image
                PictureBox1.Image = bmpp
                If oldbmpp IsNot Nothing Then oldbmpp.Dispose()

                ' The player volume scale is 0 to 100, so the gain factor is multiplied by 100.
                AxWindowsMediaPlayer1.settings.volume = 100 * applyfade 'finally set the volume required

            End If


        Else

            If AxWindowsMediaPlayer1.URL <> "" Then ' check if we failed to run the selected file.
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPaused Then ' create state message for paused and ready state
                    newstate = "Paused"
                Else
                    newstate = "Ready"
                End If

                ' update estimated end time based on the media duration
                If AxWindowsMediaPlayer1.URL <> "" Then Label1.Text = secondstohms(-(AxWindowsMediaPlayer1.currentMedia.duration - AxWindowsMediaPlayer1.Ctlcontrols.currentPosition), My.Settings.thousandthssec)

                ' update the trackbar min / max values if changed during eddit
                TrackBar2.Maximum = (playedline.SubItems(4).Tag(0) - playedline.SubItems(3).Tag(0)) * 10
                ' update the trackbar position
                TrackBar2.Value = Math.Max(Math.Min((AxWindowsMediaPlayer1.Ctlcontrols.currentPosition - playedline.SubItems(3).Tag(0)) * 10, TrackBar2.Maximum), TrackBar2.Minimum) ' update value based on the time

                TrackBar2.TickFrequency = IIf(TrackBar2.Maximum > 600, 100, 10)
            End If
        End If
        ' update state text
        If newstate <> "" Then Label14.Text = newstate
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click ' stop
        'lets do a stop fadeout of 1sec
        If SFadeoutOnStopToolStripMenuItem.Checked And stopasked = -1 And AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            stopasked = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition
        Else
            AxWindowsMediaPlayer1.Ctlcontrols.stop()
            stopasked = -1
        End If
    End Sub


    Private Sub RemainingScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemainingScreenToolStripMenuItem.Click
        If RemainingScreenToolStripMenuItem.Checked Then
            remaining.Show()
        Else
            remaining.Close()
        End If

    End Sub

    Private Sub CueButton_Click(sender As Object, e As EventArgs) Handles Button5.Click, Button6.Click, Button7.Click, Button8.Click
        ' The four cue buttons share this handler, and each button's Tag holds the cue number to
        ' go to.
        gotocue(sender.Tag)
    End Sub

End Class
