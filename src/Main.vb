' Declares the main window's form class, which holds the playback and editing state that the
' form's handlers share, the controls placed by the designer (including an embedded Windows Media
' Player control), and two helpers that read settings from plain text files made of key=value
' lines. Both helpers reopen and scan the whole file on every call, so each lookup sees the file's
' current contents. Both fall back to a default result when reading fails. The constructor has to
' build the controls before any control field is used.
Imports AxWMPLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public editmode As Boolean = True
    Private playedline As ListViewItem = Nothing
    Private nextline As ListViewItem = Nothing
    Private editingposition As Boolean = False
    Private preloadinginprogress As Boolean = False
    Private didnextvideo As Boolean = False
    Private windowedpos As System.Drawing.Rectangle
    Private filepath As String = defaultfilepath
    ''' <summary>
    ''' Built once per form instance from the current user's application data folder, so each
    ''' Windows user gets their own lastproject.aap.
    ''' </summary>
    Private tempfilepath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\lastproject.aap"
    Private nextgoto As String = ""
    Private stopasked As Double = -1
    Public videoexplorerinprogress As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any handler with a matching Handles clause is
    ''' attached when the control is assigned to the field, and detached if the field is reassigned.
    ''' </summary>
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents TrackBar2 As TrackBar
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReopenLastProjectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QuitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaylistToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportClipsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemoveClipsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FixRibbonHeightToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowThousandthsOfSecondToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PreloadMediasWhenLoadedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutoStartPlaybackingWhenLoadedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LockedIfPlayingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaylistModeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaybackingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem14 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem15 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents SFadeoutOnStopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaylistModeIfPauseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AxWindowsMediaPlayer1 As AxWindowsMediaPlayer
    Friend WithEvents MainListFontSizeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripTextBox1 As ToolStripTextBox

    ''' <summary>
    ''' InitializeComponent creates and lays out the controls declared above, so those fields are
    ''' Nothing until it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Compares the text before the first '=' of each line against inputparam and returns
    ''' everything after that '=', so for the line 'title=a=b' and inputparam 'title' the result is
    ''' 'a=b'. The first matching line wins and later duplicates are ignored. Line breaks are stored
    ''' as the &amp;newln&amp; marker and are turned back into vbNewLine here.
    ''' </summary>
    Public Function readparameters(ByVal inputparam As String, ByVal filename As String, Optional ByVal defaultvalue As String = "") As String
        Try
            For Each line In System.IO.File.ReadAllLines(filename)
                If line.Split("=")(0) = inputparam Then
                    ' For a line with no '=' that equals inputparam, InStr returns 0 and Mid
                    ' starts at position 1, so the whole line, such as 'volume', comes back as the
                    ' value.
                    Return Mid(line, InStr(line, "=", CompareMethod.Text) + 1).Replace("&newln&", vbNewLine)
                End If
            Next
            ' Reached when no line carries the key, which includes an empty file.
            Return defaultvalue
        Catch ex As Exception
            ' A missing or unreadable file, or any other exception, is reported the same way as a
            ' missing key.
            Return defaultvalue
        End Try
    End Function

    ''' <summary>
    ''' Uses the same key rule as readparameters, so a line such as 'volume=' with an empty value
    ''' still counts as present. This tells that case apart from a missing key, which readparameters
    ''' cannot do when its default is an empty string.
    ''' </summary>
    Public Function parameterexists(ByVal inputparam As String, ByVal filename As String)
        Try
            For Each line In System.IO.File.ReadAllLines(filename)
                If line.Split("=")(0) = inputparam Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            ' Read failures give False, so an unreadable file looks the same as a file without the
            ' key.
            Return False
        End Try
    End Function

End Class
