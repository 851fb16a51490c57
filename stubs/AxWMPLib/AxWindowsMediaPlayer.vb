' Stand-in for the Windows Media Player ActiveX control (COM and a renderer, neither of which is
' here). It plays nothing aloud: it reads each file's length with TagLibSharp, keeps a position
' that moves with real time while playing, raises the state changes the player raises, and
' raises MediaError for a file it cannot read.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace WMPLib
    ''' <summary>
    ''' The library's enum also has scanning, buffering, waiting and reconnecting states, which this
    ''' stub neither declares nor ever enters.
    ''' </summary>
    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
    End Enum
End Namespace

Namespace AxWMPLib
    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)

    Public Class _WMPOCXEvents_MediaErrorEvent
        Public pMediaObject As Object

        Public Sub New(pMediaObject As Object)
            Me.pMediaObject = pMediaObject
        End Sub
    End Class

    Public Delegate Sub _WMPOCXEvents_MediaErrorEventHandler(sender As Object, e As _WMPOCXEvents_MediaErrorEvent)

    Public Class PlayerSettings
        ''' <summary>
        ''' Setting volume changes nothing here, since nothing is heard; the real player applies it
        ''' to its output.
        ''' </summary>
        Public Property volume As Integer = 100
        Public Property autoStart As Boolean = True
    End Class

    Public Class PlayerMedia
        Public ReadOnly duration As Double

        Public Sub New(duration As Double)
            Me.duration = duration
        End Sub
    End Class

    Public Class PlayerControls
        Private ReadOnly player As AxWindowsMediaPlayer

        Friend Sub New(player As AxWindowsMediaPlayer)
            Me.player = player
        End Sub

        Public Property currentPosition As Double
            Get
                Return player.position
            End Get
            Set(value As Double)
                player.position = value
            End Set
        End Property

        Public Sub play()
            player.play()
        End Sub

        Public Sub pause()
            player.pause()
        End Sub

        Public Sub [stop]()
            player.stopplaying()
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Event PlayStateChange As _WMPOCXEvents_PlayStateChangeEventHandler
        Public Event MediaError As _WMPOCXEvents_MediaErrorEventHandler

        Public Property OcxState As AxHost.State
        Public Property uiMode As String = "full"
        Public Property enableContextMenu As Boolean = True
        Public ReadOnly settings As New PlayerSettings
        Public ReadOnly Ctlcontrols As PlayerControls
        Public ReadOnly Property currentMedia As PlayerMedia
            Get
                Return media
            End Get
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return state
            End Get
        End Property

        Private media As New PlayerMedia(0)
        Private state As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Private mediaurl As String = ""
        Private positionatstart As Double
        Private ReadOnly clock As New Stopwatch
        Private playasked As Boolean
        Private readypending As Boolean
        Private openfailed As Boolean
        Private WithEvents ticker As New Timer With {.Interval = 20, .Enabled = True}

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property URL As String
            Get
                Return mediaurl
            End Get
            Set(value As String)
                mediaurl = value
                clock.Reset()
                positionatstart = 0
                playasked = False
                openfailed = False
                Dim length As Double = 0
                Try
                    Using file = TagLib.File.Create(value)
                        length = file.Properties.Duration.TotalSeconds
                    End Using
                Catch ex As Exception
                    ' A file TagLib cannot read is one the player cannot open: it has no length,
                    ' raises MediaError once ready and never plays.
                    openfailed = True
                End Try
                media = New PlayerMedia(length)
                changestate(WMPLib.WMPPlayState.wmppsTransitioning)
                readypending = True
            End Set
        End Property

        Friend Property position As Double
            Get
                Return positionatstart + clock.Elapsed.TotalSeconds
            End Get
            Set(value As Double)
                positionatstart = value
                If clock.IsRunning Then clock.Restart() Else clock.Reset()
            End Set
        End Property

        Friend Sub play()
            If readypending Then
                playasked = True
            ElseIf mediaurl <> "" AndAlso Not openfailed Then
                clock.Start()
                changestate(WMPLib.WMPPlayState.wmppsPlaying)
            End If
        End Sub

        Friend Sub pause()
            If playState = WMPLib.WMPPlayState.wmppsPlaying Then
                position = position
                clock.Reset()
                changestate(WMPLib.WMPPlayState.wmppsPaused)
            End If
        End Sub

        Friend Sub stopplaying()
            playasked = False
            clock.Reset()
            positionatstart = 0
            If mediaurl <> "" AndAlso Not readypending Then changestate(WMPLib.WMPPlayState.wmppsStopped)
        End Sub

        Private Sub changestate(newstate As WMPLib.WMPPlayState)
            If state <> newstate Then
                state = newstate
                RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(newstate))
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            ticker.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
            If readypending Then
                readypending = False
                changestate(WMPLib.WMPPlayState.wmppsReady)
                If openfailed Then
                    RaiseEvent MediaError(Me, New _WMPOCXEvents_MediaErrorEvent(currentMedia))
                ElseIf (settings.autoStart Or playasked) AndAlso playState = WMPLib.WMPPlayState.wmppsReady Then
                    play()
                End If
            ElseIf playState = WMPLib.WMPPlayState.wmppsPlaying AndAlso position >= currentMedia.duration Then
                clock.Reset()
                positionatstart = 0
                changestate(WMPLib.WMPPlayState.wmppsMediaEnded)
                changestate(WMPLib.WMPPlayState.wmppsStopped)
            End If
        End Sub
    End Class
End Namespace
