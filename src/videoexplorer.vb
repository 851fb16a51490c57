''' <summary>
''' Measures video lengths by playing a queue of paths muted in a media player. Each time one
''' reaches Playing, its duration is written into the matching rows of the main form's list, then
''' the path is dropped and the next one loaded. The queue must hold at least one path before the
''' form loads. When the queue empties, playback stops, the main form's in-progress flag is cleared
''' and the form closes.
''' </summary>
Public Class videoexplorer
    ''' <summary>
    ''' The head of the queue is always the file being measured, and it is matched against the Tag
    ''' of each row's second column.
    ''' </summary>
    Public videotolook As New List(Of String)
    Private Sub videoexplorer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AxWindowsMediaPlayer1.settings.volume = 0
        AxWindowsMediaPlayer1.settings.autoStart = True
        AxWindowsMediaPlayer1.URL = videotolook(0)
    End Sub

    Private Sub AxWindowsMediaPlayer1_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles AxWindowsMediaPlayer1.PlayStateChange
        ' Playing is the point at which the media duration is read.
        If e.newState = WMPLib.WMPPlayState.wmppsPlaying Then
            Dim totaltime As Double = AxWindowsMediaPlayer1.currentMedia.duration


            For Each line As ListViewItem In Main.ListView1.Items
                If line.SubItems(1).Tag = videotolook(0) Then
                    line.SubItems(2).Text = Main.secondstohms(totaltime, True)
                    line.SubItems(2).Tag = totaltime
                    line.SubItems(4).Text = Main.secondstohms(totaltime, True)
                    ' The fifth column's Tag holds a two-element array whose first value is the
                    ' length.
                    line.SubItems(4).Tag = New Double() {totaltime, Nothing}
                End If
            Next

            videotolook.RemoveAt(0)
            If videotolook.Count > 0 Then
                AxWindowsMediaPlayer1.settings.autoStart = True
                AxWindowsMediaPlayer1.URL = videotolook(0)
                ' Play is started again through the timer rather than at once.
                delayplay.Enabled = True
            Else
                AxWindowsMediaPlayer1.Ctlcontrols.stop()
                Main.videoexplorerinprogress = False
                Me.Close()
            End If
        End If
    End Sub

    Private Sub AxWindowsMediaPlayer1_MediaError(sender As Object, e As AxWMPLib._WMPOCXEvents_MediaErrorEvent) Handles AxWindowsMediaPlayer1.MediaError
        ' A file that cannot be played never reaches Playing. It is taken as played with no length,
        ' so the queue goes on to the next file.
        AxWindowsMediaPlayer1_PlayStateChange(sender, New AxWMPLib._WMPOCXEvents_PlayStateChangeEvent(WMPLib.WMPPlayState.wmppsPlaying))
    End Sub

    Private Sub delayplay_Tick(sender As Object, e As EventArgs) Handles delayplay.Tick
        delayplay.Enabled = False
        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub
End Class
