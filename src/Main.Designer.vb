Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReopenLastProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportClipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveClipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixRibbonHeightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowThousandthsOfSecondToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainListFontSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FadeInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FadeOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefineAsNextLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaybackingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreloadMediasWhenLoadedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoStartPlaybackingWhenLoadedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LockedIfPlayingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaylistModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaylistModeIfPauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SFadeoutOnStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemainingScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.mastertimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = Global.AdvancedAudioPlayer.My.MySettings.Default.fixribbonheight
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1000, 626)
        Me.SplitContainer1.SplitterDistance = 180
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox3, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1000, 180)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Playback"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button4, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Play"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Pause"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Stop"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Edit Mode"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TrackBar2)
        Me.GroupBox2.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Time"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "00:00:00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(190, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Time left"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(186, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "00:00:00"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(190, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "End"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Ready"
        '
        'TrackBar2
        '
        Me.TrackBar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(350, 45)
        Me.TrackBar2.TabIndex = 5
        Me.TrackBar2.TickFrequency = 10
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(340, 16)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(10, 10)
        Me.AxWindowsMediaPlayer1.TabIndex = 6
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cues"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Button5, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button6, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button7, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Button8, 1, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Enabled = False
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 0
        Me.Button5.Tag = "0"
        Me.Button5.Text = "Cue"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Enabled = False
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 1
        Me.Button6.Tag = "1"
        Me.Button6.Text = "Cue"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Enabled = False
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 2
        Me.Button7.Tag = "2"
        Me.Button7.Text = "Cue"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Enabled = False
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 3
        Me.Button8.Tag = "3"
        Me.Button8.Text = "Cue"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TrackBar1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox1, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Master" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Volume"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label2, 2)
        '
        'TrackBar1
        '
        Me.TrackBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.TabIndex = 1
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.Value = 100
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 100)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "0 dB"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label4, 2)
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.ForeColor = System.Drawing.Color.White
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = True
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1000, 442)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 220
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Length"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Start"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "End"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Cues"
        Me.ColumnHeader6.Width = 70
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Loop"
        Me.ColumnHeader7.Width = 50
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Volume"
        Me.ColumnHeader8.Width = 60
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Comment"
        Me.ColumnHeader9.Width = 240
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'mastertimer
        '
        Me.mastertimer.Enabled = True
        Me.mastertimer.Interval = 50
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Media files|*.wav;*.mp3;*.ogg;*.wma;*.flac;*.m4a;*.aac;*.mp4;*.avi|All files|*.*"
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.Title = "Import clips"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "Advanced Audio Player project (*.aap)|*.aap"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "aap"
        Me.SaveFileDialog1.Filter = "Advanced Audio Player project (*.aap)|*.aap"
        Me.ToolTip1.SetToolTip(Me.Button1, "Play (Space)")
        Me.ToolTip1.SetToolTip(Me.Button2, "Pause (Ctrl+Space)")
        Me.ToolTip1.SetToolTip(Me.Button3, "Stop (Space or Enter while playing)")
        Me.ToolTip1.SetToolTip(Me.Button4, "Switch between edit mode and live mode")
        Me.ToolTip1.SetToolTip(Me.TrackBar2, "Position: release to seek")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjectToolStripMenuItem, Me.PlaylistToolStripMenuItem, Me.ItemToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 1
        '
        'ProjectToolStripMenuItem
        '
        Me.ProjectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripSeparator1, Me.OpenToolStripMenuItem, Me.ReopenLastProjectToolStripMenuItem, Me.ToolStripSeparator2, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.QuitToolStripMenuItem})
        Me.ProjectToolStripMenuItem.Name = "ProjectToolStripMenuItem"
        Me.ProjectToolStripMenuItem.Text = "Project"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "New"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "Open..."
        '
        'ReopenLastProjectToolStripMenuItem
        '
        Me.ReopenLastProjectToolStripMenuItem.CheckOnClick = True
        Me.ReopenLastProjectToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.autoopenlastproject
        Me.ReopenLastProjectToolStripMenuItem.Name = "ReopenLastProjectToolStripMenuItem"
        Me.ReopenLastProjectToolStripMenuItem.Text = "Reopen last project"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        Me.QuitToolStripMenuItem.Text = "Quit"
        '
        'PlaylistToolStripMenuItem
        '
        Me.PlaylistToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportClipsToolStripMenuItem, Me.RemoveClipsToolStripMenuItem, Me.FixRibbonHeightToolStripMenuItem, Me.ShowThousandthsOfSecondToolStripMenuItem, Me.MainListFontSizeToolStripMenuItem})
        Me.PlaylistToolStripMenuItem.Name = "PlaylistToolStripMenuItem"
        Me.PlaylistToolStripMenuItem.Text = "Playlist"
        '
        'ImportClipsToolStripMenuItem
        '
        Me.ImportClipsToolStripMenuItem.Name = "ImportClipsToolStripMenuItem"
        Me.ImportClipsToolStripMenuItem.Text = "Import clips..."
        '
        'RemoveClipsToolStripMenuItem
        '
        Me.RemoveClipsToolStripMenuItem.Name = "RemoveClipsToolStripMenuItem"
        Me.RemoveClipsToolStripMenuItem.Text = "Remove clips"
        '
        'FixRibbonHeightToolStripMenuItem
        '
        Me.FixRibbonHeightToolStripMenuItem.CheckOnClick = True
        Me.FixRibbonHeightToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.fixribbonheight
        Me.FixRibbonHeightToolStripMenuItem.Name = "FixRibbonHeightToolStripMenuItem"
        Me.FixRibbonHeightToolStripMenuItem.Text = "Fix ribbon height"
        '
        'ShowThousandthsOfSecondToolStripMenuItem
        '
        Me.ShowThousandthsOfSecondToolStripMenuItem.CheckOnClick = True
        Me.ShowThousandthsOfSecondToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.thousandthssec
        Me.ShowThousandthsOfSecondToolStripMenuItem.Name = "ShowThousandthsOfSecondToolStripMenuItem"
        Me.ShowThousandthsOfSecondToolStripMenuItem.Text = "Show thousandths of second"
        '
        'MainListFontSizeToolStripMenuItem
        '
        Me.MainListFontSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripSeparator4, Me.ToolStripTextBox1})
        Me.MainListFontSizeToolStripMenuItem.Name = "MainListFontSizeToolStripMenuItem"
        Me.MainListFontSizeToolStripMenuItem.Text = "Main list font size"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "8"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "9"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "10"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "11"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "12"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "14"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "16"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "18"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "20"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "24"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "28"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        '
        'ItemToolStripMenuItem
        '
        Me.ItemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditWindowToolStripMenuItem, Me.ToolStripSeparator3, Me.LoopToolStripMenuItem, Me.GroupToolStripMenuItem, Me.VolumeToolStripMenuItem, Me.ToolStripSeparator6, Me.MoveUpToolStripMenuItem, Me.MoveDownToolStripMenuItem, Me.DuplicateToolStripMenuItem, Me.DefineAsNextLineToolStripMenuItem})
        Me.ItemToolStripMenuItem.Name = "ItemToolStripMenuItem"
        Me.ItemToolStripMenuItem.Text = "Item"
        '
        'EditWindowToolStripMenuItem
        '
        Me.EditWindowToolStripMenuItem.Name = "EditWindowToolStripMenuItem"
        Me.EditWindowToolStripMenuItem.Text = "Edit window"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'LoopToolStripMenuItem
        '
        Me.LoopToolStripMenuItem.Name = "LoopToolStripMenuItem"
        Me.LoopToolStripMenuItem.Text = "Loop"
        '
        'GroupToolStripMenuItem
        '
        Me.GroupToolStripMenuItem.Name = "GroupToolStripMenuItem"
        Me.GroupToolStripMenuItem.Text = "Group"
        '
        'VolumeToolStripMenuItem
        '
        Me.VolumeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FadeInToolStripMenuItem, Me.FadeOutToolStripMenuItem})
        Me.VolumeToolStripMenuItem.Name = "VolumeToolStripMenuItem"
        Me.VolumeToolStripMenuItem.Text = "Volume"
        '
        'FadeInToolStripMenuItem
        '
        Me.FadeInToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.SToolStripMenuItem, Me.SToolStripMenuItem1, Me.SToolStripMenuItem2, Me.SToolStripMenuItem3, Me.SToolStripMenuItem4, Me.SToolStripMenuItem5, Me.SToolStripMenuItem6, Me.SToolStripMenuItem7})
        Me.FadeInToolStripMenuItem.Name = "FadeInToolStripMenuItem"
        Me.FadeInToolStripMenuItem.Text = "Fade In"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "0s"
        '
        'SToolStripMenuItem
        '
        Me.SToolStripMenuItem.Name = "SToolStripMenuItem"
        Me.SToolStripMenuItem.Text = "1s"
        '
        'SToolStripMenuItem1
        '
        Me.SToolStripMenuItem1.Name = "SToolStripMenuItem1"
        Me.SToolStripMenuItem1.Text = "2s"
        '
        'SToolStripMenuItem2
        '
        Me.SToolStripMenuItem2.Name = "SToolStripMenuItem2"
        Me.SToolStripMenuItem2.Text = "3s"
        '
        'SToolStripMenuItem3
        '
        Me.SToolStripMenuItem3.Name = "SToolStripMenuItem3"
        Me.SToolStripMenuItem3.Text = "4s"
        '
        'SToolStripMenuItem4
        '
        Me.SToolStripMenuItem4.Name = "SToolStripMenuItem4"
        Me.SToolStripMenuItem4.Text = "5s"
        '
        'SToolStripMenuItem5
        '
        Me.SToolStripMenuItem5.Name = "SToolStripMenuItem5"
        Me.SToolStripMenuItem5.Text = "6s"
        '
        'SToolStripMenuItem6
        '
        Me.SToolStripMenuItem6.Name = "SToolStripMenuItem6"
        Me.SToolStripMenuItem6.Text = "8s"
        '
        'SToolStripMenuItem7
        '
        Me.SToolStripMenuItem7.Name = "SToolStripMenuItem7"
        Me.SToolStripMenuItem7.Text = "10s"
        '
        'FadeOutToolStripMenuItem
        '
        Me.FadeOutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SToolStripMenuItem8, Me.SToolStripMenuItem9, Me.SToolStripMenuItem10, Me.SToolStripMenuItem11, Me.SToolStripMenuItem12, Me.SToolStripMenuItem13, Me.SToolStripMenuItem14, Me.SToolStripMenuItem15, Me.SToolStripMenuItem16})
        Me.FadeOutToolStripMenuItem.Name = "FadeOutToolStripMenuItem"
        Me.FadeOutToolStripMenuItem.Text = "Fade Out"
        '
        'SToolStripMenuItem8
        '
        Me.SToolStripMenuItem8.Name = "SToolStripMenuItem8"
        Me.SToolStripMenuItem8.Text = "0s"
        '
        'SToolStripMenuItem9
        '
        Me.SToolStripMenuItem9.Name = "SToolStripMenuItem9"
        Me.SToolStripMenuItem9.Text = "1s"
        '
        'SToolStripMenuItem10
        '
        Me.SToolStripMenuItem10.Name = "SToolStripMenuItem10"
        Me.SToolStripMenuItem10.Text = "2s"
        '
        'SToolStripMenuItem11
        '
        Me.SToolStripMenuItem11.Name = "SToolStripMenuItem11"
        Me.SToolStripMenuItem11.Text = "3s"
        '
        'SToolStripMenuItem12
        '
        Me.SToolStripMenuItem12.Name = "SToolStripMenuItem12"
        Me.SToolStripMenuItem12.Text = "4s"
        '
        'SToolStripMenuItem13
        '
        Me.SToolStripMenuItem13.Name = "SToolStripMenuItem13"
        Me.SToolStripMenuItem13.Text = "5s"
        '
        'SToolStripMenuItem14
        '
        Me.SToolStripMenuItem14.Name = "SToolStripMenuItem14"
        Me.SToolStripMenuItem14.Text = "6s"
        '
        'SToolStripMenuItem15
        '
        Me.SToolStripMenuItem15.Name = "SToolStripMenuItem15"
        Me.SToolStripMenuItem15.Text = "8s"
        '
        'SToolStripMenuItem16
        '
        Me.SToolStripMenuItem16.Name = "SToolStripMenuItem16"
        Me.SToolStripMenuItem16.Text = "10s"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'MoveUpToolStripMenuItem
        '
        Me.MoveUpToolStripMenuItem.Name = "MoveUpToolStripMenuItem"
        Me.MoveUpToolStripMenuItem.Text = "Move up"
        '
        'MoveDownToolStripMenuItem
        '
        Me.MoveDownToolStripMenuItem.Name = "MoveDownToolStripMenuItem"
        Me.MoveDownToolStripMenuItem.Text = "Move down"
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.Text = "Duplicate"
        '
        'DefineAsNextLineToolStripMenuItem
        '
        Me.DefineAsNextLineToolStripMenuItem.Name = "DefineAsNextLineToolStripMenuItem"
        Me.DefineAsNextLineToolStripMenuItem.Text = "Define as next line"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlaybackingToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'PlaybackingToolStripMenuItem
        '
        Me.PlaybackingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreloadMediasWhenLoadedToolStripMenuItem, Me.AutoStartPlaybackingWhenLoadedToolStripMenuItem, Me.LockedIfPlayingToolStripMenuItem, Me.PlaylistModeToolStripMenuItem, Me.PlaylistModeIfPauseToolStripMenuItem, Me.SFadeoutOnStopToolStripMenuItem})
        Me.PlaybackingToolStripMenuItem.Name = "PlaybackingToolStripMenuItem"
        Me.PlaybackingToolStripMenuItem.Text = "Playbacking"
        '
        'PreloadMediasWhenLoadedToolStripMenuItem
        '
        Me.PreloadMediasWhenLoadedToolStripMenuItem.CheckOnClick = True
        Me.PreloadMediasWhenLoadedToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.preload
        Me.PreloadMediasWhenLoadedToolStripMenuItem.Name = "PreloadMediasWhenLoadedToolStripMenuItem"
        Me.PreloadMediasWhenLoadedToolStripMenuItem.Text = "Preload medias when loaded"
        '
        'AutoStartPlaybackingWhenLoadedToolStripMenuItem
        '
        Me.AutoStartPlaybackingWhenLoadedToolStripMenuItem.CheckOnClick = True
        Me.AutoStartPlaybackingWhenLoadedToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.autoplay
        Me.AutoStartPlaybackingWhenLoadedToolStripMenuItem.Name = "AutoStartPlaybackingWhenLoadedToolStripMenuItem"
        Me.AutoStartPlaybackingWhenLoadedToolStripMenuItem.Text = "Auto start playbacking when loaded"
        '
        'LockedIfPlayingToolStripMenuItem
        '
        Me.LockedIfPlayingToolStripMenuItem.CheckOnClick = True
        Me.LockedIfPlayingToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.lockedifplaying
        Me.LockedIfPlayingToolStripMenuItem.Name = "LockedIfPlayingToolStripMenuItem"
        Me.LockedIfPlayingToolStripMenuItem.Text = "Locked if playing"
        '
        'PlaylistModeToolStripMenuItem
        '
        Me.PlaylistModeToolStripMenuItem.CheckOnClick = True
        Me.PlaylistModeToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.playlistmode
        Me.PlaylistModeToolStripMenuItem.Name = "PlaylistModeToolStripMenuItem"
        Me.PlaylistModeToolStripMenuItem.Text = "Playlist mode"
        '
        'PlaylistModeIfPauseToolStripMenuItem
        '
        Me.PlaylistModeIfPauseToolStripMenuItem.CheckOnClick = True
        Me.PlaylistModeIfPauseToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.playlistmodeifpause
        Me.PlaylistModeIfPauseToolStripMenuItem.Name = "PlaylistModeIfPauseToolStripMenuItem"
        Me.PlaylistModeIfPauseToolStripMenuItem.Text = "Playlist mode if pause"
        '
        'SFadeoutOnStopToolStripMenuItem
        '
        Me.SFadeoutOnStopToolStripMenuItem.CheckOnClick = True
        Me.SFadeoutOnStopToolStripMenuItem.Checked = Global.AdvancedAudioPlayer.My.MySettings.Default.fadeoutonstop
        Me.SFadeoutOnStopToolStripMenuItem.Name = "SFadeoutOnStopToolStripMenuItem"
        Me.SFadeoutOnStopToolStripMenuItem.Text = "1s Fadeout on stop"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FullScreenToolStripMenuItem, Me.RemainingScreenToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'FullScreenToolStripMenuItem
        '
        Me.FullScreenToolStripMenuItem.CheckOnClick = True
        Me.FullScreenToolStripMenuItem.Name = "FullScreenToolStripMenuItem"
        Me.FullScreenToolStripMenuItem.Text = "Full screen"
        '
        'RemainingScreenToolStripMenuItem
        '
        Me.RemainingScreenToolStripMenuItem.CheckOnClick = True
        Me.RemainingScreenToolStripMenuItem.Name = "RemainingScreenToolStripMenuItem"
        Me.RemainingScreenToolStripMenuItem.Text = "Remaining screen"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.WebsiteToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'WebsiteToolStripMenuItem
        '
        Me.WebsiteToolStripMenuItem.Name = "WebsiteToolStripMenuItem"
        Me.WebsiteToolStripMenuItem.Text = "Website"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.ForeColor = System.Drawing.Color.White
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.AdvancedAudioPlayer.My.MySettings.Default.mainwindowtitle
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RemainingScreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WebsiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents MoveUpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MoveDownToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label6 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents EditWindowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mastertimer As Timer
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FullScreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents DefineAsNextLineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog2 As OpenFileDialog
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents FadeInToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents FadeOutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VolumeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents SToolStripMenuItem13 As ToolStripMenuItem
End Class
