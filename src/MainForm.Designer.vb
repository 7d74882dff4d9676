<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents ButtonReset As System.Windows.Forms.Button
    Public WithEvents ButtonPause As System.Windows.Forms.Button
    Public WithEvents ButtonStop As System.Windows.Forms.Button
    Public WithEvents ButtonSpeak As System.Windows.Forms.Button
    Public DialogOpenFile As System.Windows.Forms.OpenFileDialog
    Public DialogSaveFile As System.Windows.Forms.SaveFileDialog
    Public WithEvents MenuOpenTextFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuSaveToWaveFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuSep As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuMain As System.Windows.Forms.MenuStrip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.ButtonPause = New System.Windows.Forms.Button()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.ButtonSpeak = New System.Windows.Forms.Button()
        Me.ButtonSaveWave = New System.Windows.Forms.Button()
        Me.DialogOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.DialogSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.MenuMain = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpenTextFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveToWaveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveAsTextFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSaveAsXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProviderApp = New System.Windows.Forms.HelpProvider()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxMain = New System.Windows.Forms.TextBox()
        Me.VisemePicture = New System.Windows.Forms.PictureBox()
        Me.LabelVoiceAudioFormats = New System.Windows.Forms.Label()
        Me.LabelVoiceVersion = New System.Windows.Forms.Label()
        Me.LabelVoiceAge = New System.Windows.Forms.Label()
        Me.LabelVoiceVendor = New System.Windows.Forms.Label()
        Me.LabelAudioFormatsDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceVersionDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceAgeDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceVendorDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceCulture = New System.Windows.Forms.Label()
        Me.LabelVoiceAgeCategory = New System.Windows.Forms.Label()
        Me.LabelVoiceGender = New System.Windows.Forms.Label()
        Me.LabelVoiceDescription = New System.Windows.Forms.Label()
        Me.LabelVoiceName = New System.Windows.Forms.Label()
        Me.LabelVoiceCultureDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceAgeCategoryDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceGenderDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceDescriptionDesc = New System.Windows.Forms.Label()
        Me.LabelVoiceNameDesc = New System.Windows.Forms.Label()
        Me.CheckBoxVisemeEnabled = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSpeakSynchronously = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAutoDetectSsml = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTextIsSSML = New System.Windows.Forms.CheckBox()
        Me.TrackBarRate = New System.Windows.Forms.TrackBar()
        Me.TrackBarVolume = New System.Windows.Forms.TrackBar()
        Me.LabelRate = New System.Windows.Forms.Label()
        Me.LabelVolume = New System.Windows.Forms.Label()
        Me.ComboBoxVoice = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuMain.SuspendLayout()
        CType(Me.VisemePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonReset
        '
        Me.ButtonReset.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonReset.BackgroundImage = My.Resources.POWER___RESTART
        Me.ButtonReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonReset.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReset.ForeColor = System.Drawing.Color.Black
        Me.ButtonReset.Location = New System.Drawing.Point(286, 168)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonReset.Size = New System.Drawing.Size(32, 28)
        Me.ButtonReset.TabIndex = 6
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'ButtonPause
        '
        Me.ButtonPause.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonPause.Enabled = False
        Me.ButtonPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPause.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPause.ForeColor = System.Drawing.Color.Black
        Me.ButtonPause.Image = CType(resources.GetObject("ButtonPause.Image"), System.Drawing.Image)
        Me.ButtonPause.Location = New System.Drawing.Point(202, 170)
        Me.ButtonPause.Name = "ButtonPause"
        Me.ButtonPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonPause.Size = New System.Drawing.Size(43, 23)
        Me.ButtonPause.TabIndex = 5
        Me.ButtonPause.UseVisualStyleBackColor = True
        '
        'ButtonStop
        '
        Me.ButtonStop.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonStop.Enabled = False
        Me.ButtonStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonStop.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStop.ForeColor = System.Drawing.Color.Black
        Me.ButtonStop.Image = CType(resources.GetObject("ButtonStop.Image"), System.Drawing.Image)
        Me.ButtonStop.Location = New System.Drawing.Point(244, 170)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonStop.Size = New System.Drawing.Size(43, 23)
        Me.ButtonStop.TabIndex = 4
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'ButtonSpeak
        '
        Me.ButtonSpeak.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSpeak.BackgroundImage = My.Resources.speak_icon__1_
        Me.ButtonSpeak.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonSpeak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonSpeak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSpeak.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSpeak.ForeColor = System.Drawing.Color.Black
        Me.ButtonSpeak.Location = New System.Drawing.Point(160, 170)
        Me.ButtonSpeak.Name = "ButtonSpeak"
        Me.ButtonSpeak.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonSpeak.Size = New System.Drawing.Size(43, 23)
        Me.ButtonSpeak.TabIndex = 3
        Me.ButtonSpeak.UseVisualStyleBackColor = True
        '
        'ButtonSaveWave
        '
        Me.ButtonSaveWave.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonSaveWave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonSaveWave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonSaveWave.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonSaveWave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSaveWave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSaveWave.ForeColor = System.Drawing.Color.White
        Me.ButtonSaveWave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonSaveWave.Location = New System.Drawing.Point(317, 168)
        Me.ButtonSaveWave.Name = "ButtonSaveWave"
        Me.ButtonSaveWave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonSaveWave.Size = New System.Drawing.Size(128, 28)
        Me.ButtonSaveWave.TabIndex = 7
        Me.ButtonSaveWave.Text = "S&ave to Wave"
        Me.ButtonSaveWave.UseVisualStyleBackColor = False
        '
        'MenuMain
        '
        Me.MenuMain.BackColor = System.Drawing.Color.White
        Me.MenuMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuMain.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuMain.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile})
        Me.MenuMain.Location = New System.Drawing.Point(418, 42)
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuMain.Size = New System.Drawing.Size(46, 24)
        Me.MenuMain.TabIndex = 11
        '
        'MenuFile
        '
        Me.MenuFile.BackColor = System.Drawing.Color.Transparent
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpenTextFile, Me.MenuSaveToWaveFile, Me.MenuSaveAsTextFile, Me.MenuSaveAsXML, Me.MenuSep, Me.MenuExit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(37, 20)
        Me.MenuFile.Text = "&File"
        '
        'MenuOpenTextFile
        '
        Me.MenuOpenTextFile.Image = My.Resources.Open
        Me.MenuOpenTextFile.Name = "MenuOpenTextFile"
        Me.MenuOpenTextFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuOpenTextFile.Size = New System.Drawing.Size(233, 22)
        Me.MenuOpenTextFile.Text = "&Open Text or XML File"
        '
        'MenuSaveToWaveFile
        '
        Me.MenuSaveToWaveFile.Image = My.Resources.Wave
        Me.MenuSaveToWaveFile.Name = "MenuSaveToWaveFile"
        Me.MenuSaveToWaveFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuSaveToWaveFile.Size = New System.Drawing.Size(233, 22)
        Me.MenuSaveToWaveFile.Text = "Save to &Wave File"
        '
        'MenuSaveAsTextFile
        '
        Me.MenuSaveAsTextFile.Image = My.Resources.Text
        Me.MenuSaveAsTextFile.Name = "MenuSaveAsTextFile"
        Me.MenuSaveAsTextFile.Size = New System.Drawing.Size(233, 22)
        Me.MenuSaveAsTextFile.Text = "Save as &Text File"
        '
        'MenuSaveAsXML
        '
        Me.MenuSaveAsXML.Image = My.Resources.XML
        Me.MenuSaveAsXML.Name = "MenuSaveAsXML"
        Me.MenuSaveAsXML.Size = New System.Drawing.Size(233, 22)
        Me.MenuSaveAsXML.Text = "Save as &XML"
        '
        'MenuSep
        '
        Me.MenuSep.Name = "MenuSep"
        Me.MenuSep.Size = New System.Drawing.Size(230, 6)
        '
        'MenuExit
        '
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.MenuExit.Size = New System.Drawing.Size(233, 22)
        Me.MenuExit.Text = "E&xit"
        '
        'HelpProviderApp
        '
        Me.HelpProviderApp.HelpNamespace = "sapi.chm"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(962, 249)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(10, 172)
        Me.TableLayoutPanel1.TabIndex = 42
        '
        'TextBoxMain
        '
        Me.TextBoxMain.AcceptsReturn = True
        Me.TextBoxMain.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBoxMain.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxMain.HideSelection = False
        Me.TextBoxMain.Location = New System.Drawing.Point(110, 66)
        Me.TextBoxMain.MaxLength = 0
        Me.TextBoxMain.Multiline = True
        Me.TextBoxMain.Name = "TextBoxMain"
        Me.TextBoxMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBoxMain.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxMain.Size = New System.Drawing.Size(353, 101)
        Me.TextBoxMain.TabIndex = 41
        Me.TextBoxMain.Text = "Text to Speech - Voice Synthesizer" & vbCrLf & "SampleWorks.example "
        '
        'VisemePicture
        '
        Me.VisemePicture.BackColor = System.Drawing.Color.FromArgb(236, 233, 216)
        Me.VisemePicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VisemePicture.Image = My.Resources.Viseme_5
        Me.VisemePicture.Location = New System.Drawing.Point(7, 66)
        Me.VisemePicture.Name = "VisemePicture"
        Me.VisemePicture.Size = New System.Drawing.Size(107, 101)
        Me.VisemePicture.TabIndex = 40
        Me.VisemePicture.TabStop = False
        '
        'LabelVoiceAudioFormats
        '
        Me.LabelVoiceAudioFormats.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceAudioFormats.Location = New System.Drawing.Point(205, 45)
        Me.LabelVoiceAudioFormats.Name = "LabelVoiceAudioFormats"
        Me.LabelVoiceAudioFormats.Size = New System.Drawing.Size(55, 15)
        Me.LabelVoiceAudioFormats.TabIndex = 99
        Me.LabelVoiceAudioFormats.Text = "X"
        Me.LabelVoiceAudioFormats.UseMnemonic = False
        '
        'LabelVoiceVersion
        '
        Me.LabelVoiceVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceVersion.Location = New System.Drawing.Point(537, 290)
        Me.LabelVoiceVersion.Name = "LabelVoiceVersion"
        Me.LabelVoiceVersion.Size = New System.Drawing.Size(74, 15)
        Me.LabelVoiceVersion.TabIndex = 98
        Me.LabelVoiceVersion.Text = "X"
        Me.LabelVoiceVersion.UseMnemonic = False
        Me.LabelVoiceVersion.Visible = False
        '
        'LabelVoiceAge
        '
        Me.LabelVoiceAge.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceAge.Location = New System.Drawing.Point(32, 37)
        Me.LabelVoiceAge.Name = "LabelVoiceAge"
        Me.LabelVoiceAge.Size = New System.Drawing.Size(136, 15)
        Me.LabelVoiceAge.TabIndex = 97
        Me.LabelVoiceAge.Text = "X"
        Me.LabelVoiceAge.UseMnemonic = False
        '
        'LabelVoiceVendor
        '
        Me.LabelVoiceVendor.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceVendor.Location = New System.Drawing.Point(52, 21)
        Me.LabelVoiceVendor.Name = "LabelVoiceVendor"
        Me.LabelVoiceVendor.Size = New System.Drawing.Size(120, 15)
        Me.LabelVoiceVendor.TabIndex = 96
        Me.LabelVoiceVendor.Text = "X"
        Me.LabelVoiceVendor.UseMnemonic = False
        '
        'LabelAudioFormatsDesc
        '
        Me.LabelAudioFormatsDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelAudioFormatsDesc.Location = New System.Drawing.Point(103, 45)
        Me.LabelAudioFormatsDesc.Name = "LabelAudioFormatsDesc"
        Me.LabelAudioFormatsDesc.Size = New System.Drawing.Size(102, 15)
        Me.LabelAudioFormatsDesc.TabIndex = 95
        Me.LabelAudioFormatsDesc.Text = "Formats:"
        Me.LabelAudioFormatsDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelAudioFormatsDesc.UseMnemonic = False
        '
        'LabelVoiceVersionDesc
        '
        Me.LabelVoiceVersionDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceVersionDesc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceVersionDesc.Location = New System.Drawing.Point(479, 292)
        Me.LabelVoiceVersionDesc.Name = "LabelVoiceVersionDesc"
        Me.LabelVoiceVersionDesc.Size = New System.Drawing.Size(52, 15)
        Me.LabelVoiceVersionDesc.TabIndex = 94
        Me.LabelVoiceVersionDesc.Text = "Version:"
        Me.LabelVoiceVersionDesc.UseMnemonic = False
        Me.LabelVoiceVersionDesc.Visible = False
        '
        'LabelVoiceAgeDesc
        '
        Me.LabelVoiceAgeDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceAgeDesc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceAgeDesc.Location = New System.Drawing.Point(3, 36)
        Me.LabelVoiceAgeDesc.Name = "LabelVoiceAgeDesc"
        Me.LabelVoiceAgeDesc.Size = New System.Drawing.Size(31, 23)
        Me.LabelVoiceAgeDesc.TabIndex = 93
        Me.LabelVoiceAgeDesc.Text = "Age:"
        Me.LabelVoiceAgeDesc.UseMnemonic = False
        '
        'LabelVoiceVendorDesc
        '
        Me.LabelVoiceVendorDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceVendorDesc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceVendorDesc.Location = New System.Drawing.Point(4, 20)
        Me.LabelVoiceVendorDesc.Name = "LabelVoiceVendorDesc"
        Me.LabelVoiceVendorDesc.Size = New System.Drawing.Size(58, 15)
        Me.LabelVoiceVendorDesc.TabIndex = 92
        Me.LabelVoiceVendorDesc.Text = "Vendor:"
        Me.LabelVoiceVendorDesc.UseMnemonic = False
        '
        'LabelVoiceCulture
        '
        Me.LabelVoiceCulture.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceCulture.Location = New System.Drawing.Point(245, 21)
        Me.LabelVoiceCulture.Name = "LabelVoiceCulture"
        Me.LabelVoiceCulture.Size = New System.Drawing.Size(202, 15)
        Me.LabelVoiceCulture.TabIndex = 91
        Me.LabelVoiceCulture.Text = "X"
        Me.LabelVoiceCulture.UseMnemonic = False
        '
        'LabelVoiceAgeCategory
        '
        Me.LabelVoiceAgeCategory.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceAgeCategory.Location = New System.Drawing.Point(221, 3)
        Me.LabelVoiceAgeCategory.Name = "LabelVoiceAgeCategory"
        Me.LabelVoiceAgeCategory.Size = New System.Drawing.Size(106, 15)
        Me.LabelVoiceAgeCategory.TabIndex = 90
        Me.LabelVoiceAgeCategory.Text = "X"
        Me.LabelVoiceAgeCategory.UseMnemonic = False
        '
        'LabelVoiceGender
        '
        Me.LabelVoiceGender.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceGender.Location = New System.Drawing.Point(221, 38)
        Me.LabelVoiceGender.Name = "LabelVoiceGender"
        Me.LabelVoiceGender.Size = New System.Drawing.Size(106, 15)
        Me.LabelVoiceGender.TabIndex = 89
        Me.LabelVoiceGender.Text = "X"
        Me.LabelVoiceGender.UseMnemonic = False
        '
        'LabelVoiceDescription
        '
        Me.LabelVoiceDescription.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceDescription.Location = New System.Drawing.Point(54, 108)
        Me.LabelVoiceDescription.Name = "LabelVoiceDescription"
        Me.LabelVoiceDescription.Size = New System.Drawing.Size(185, 15)
        Me.LabelVoiceDescription.TabIndex = 88
        Me.LabelVoiceDescription.Text = "X"
        Me.LabelVoiceDescription.UseMnemonic = False
        '
        'LabelVoiceName
        '
        Me.LabelVoiceName.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceName.Location = New System.Drawing.Point(44, 3)
        Me.LabelVoiceName.Name = "LabelVoiceName"
        Me.LabelVoiceName.Size = New System.Drawing.Size(111, 15)
        Me.LabelVoiceName.TabIndex = 87
        Me.LabelVoiceName.Text = "X"
        Me.LabelVoiceName.UseMnemonic = False
        '
        'LabelVoiceCultureDesc
        '
        Me.LabelVoiceCultureDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceCultureDesc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceCultureDesc.Location = New System.Drawing.Point(174, 2)
        Me.LabelVoiceCultureDesc.Name = "LabelVoiceCultureDesc"
        Me.LabelVoiceCultureDesc.Size = New System.Drawing.Size(49, 15)
        Me.LabelVoiceCultureDesc.TabIndex = 86
        Me.LabelVoiceCultureDesc.Text = "Culture:"
        Me.LabelVoiceCultureDesc.UseMnemonic = False
        '
        'LabelVoiceAgeCategoryDesc
        '
        Me.LabelVoiceAgeCategoryDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceAgeCategoryDesc.Location = New System.Drawing.Point(77, 158)
        Me.LabelVoiceAgeCategoryDesc.Name = "LabelVoiceAgeCategoryDesc"
        Me.LabelVoiceAgeCategoryDesc.Size = New System.Drawing.Size(102, 15)
        Me.LabelVoiceAgeCategoryDesc.TabIndex = 85
        Me.LabelVoiceAgeCategoryDesc.Text = "Age Category:"
        Me.LabelVoiceAgeCategoryDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelVoiceAgeCategoryDesc.UseMnemonic = False
        '
        'LabelVoiceGenderDesc
        '
        Me.LabelVoiceGenderDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceGenderDesc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceGenderDesc.Location = New System.Drawing.Point(174, 37)
        Me.LabelVoiceGenderDesc.Name = "LabelVoiceGenderDesc"
        Me.LabelVoiceGenderDesc.Size = New System.Drawing.Size(60, 15)
        Me.LabelVoiceGenderDesc.TabIndex = 84
        Me.LabelVoiceGenderDesc.Text = "Gender:"
        Me.LabelVoiceGenderDesc.UseMnemonic = False
        '
        'LabelVoiceDescriptionDesc
        '
        Me.LabelVoiceDescriptionDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceDescriptionDesc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceDescriptionDesc.Location = New System.Drawing.Point(174, 20)
        Me.LabelVoiceDescriptionDesc.Name = "LabelVoiceDescriptionDesc"
        Me.LabelVoiceDescriptionDesc.Size = New System.Drawing.Size(73, 15)
        Me.LabelVoiceDescriptionDesc.TabIndex = 83
        Me.LabelVoiceDescriptionDesc.Text = "Description:"
        Me.LabelVoiceDescriptionDesc.UseMnemonic = False
        '
        'LabelVoiceNameDesc
        '
        Me.LabelVoiceNameDesc.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoiceNameDesc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceNameDesc.Location = New System.Drawing.Point(3, 2)
        Me.LabelVoiceNameDesc.Name = "LabelVoiceNameDesc"
        Me.LabelVoiceNameDesc.Size = New System.Drawing.Size(43, 15)
        Me.LabelVoiceNameDesc.TabIndex = 82
        Me.LabelVoiceNameDesc.Text = "Name:"
        Me.LabelVoiceNameDesc.UseMnemonic = False
        '
        'CheckBoxVisemeEnabled
        '
        Me.CheckBoxVisemeEnabled.AutoSize = True
        Me.CheckBoxVisemeEnabled.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxVisemeEnabled.Checked = True
        Me.CheckBoxVisemeEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxVisemeEnabled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxVisemeEnabled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxVisemeEnabled.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxVisemeEnabled.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxVisemeEnabled.Location = New System.Drawing.Point(12, 230)
        Me.CheckBoxVisemeEnabled.Name = "CheckBoxVisemeEnabled"
        Me.CheckBoxVisemeEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxVisemeEnabled.Size = New System.Drawing.Size(99, 19)
        Me.CheckBoxVisemeEnabled.TabIndex = 56
        Me.CheckBoxVisemeEnabled.Text = "&Enable Viseme"
        Me.CheckBoxVisemeEnabled.UseVisualStyleBackColor = False
        '
        'CheckBoxSpeakSynchronously
        '
        Me.CheckBoxSpeakSynchronously.AutoSize = True
        Me.CheckBoxSpeakSynchronously.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSpeakSynchronously.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxSpeakSynchronously.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSpeakSynchronously.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSpeakSynchronously.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxSpeakSynchronously.Location = New System.Drawing.Point(136, 255)
        Me.CheckBoxSpeakSynchronously.Name = "CheckBoxSpeakSynchronously"
        Me.CheckBoxSpeakSynchronously.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxSpeakSynchronously.Size = New System.Drawing.Size(135, 19)
        Me.CheckBoxSpeakSynchronously.TabIndex = 54
        Me.CheckBoxSpeakSynchronously.Text = "Speak S&ynchronously"
        Me.CheckBoxSpeakSynchronously.UseVisualStyleBackColor = False
        '
        'CheckBoxAutoDetectSsml
        '
        Me.CheckBoxAutoDetectSsml.AutoSize = True
        Me.CheckBoxAutoDetectSsml.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxAutoDetectSsml.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxAutoDetectSsml.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutoDetectSsml.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAutoDetectSsml.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxAutoDetectSsml.Location = New System.Drawing.Point(12, 255)
        Me.CheckBoxAutoDetectSsml.Name = "CheckBoxAutoDetectSsml"
        Me.CheckBoxAutoDetectSsml.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxAutoDetectSsml.Size = New System.Drawing.Size(118, 19)
        Me.CheckBoxAutoDetectSsml.TabIndex = 55
        Me.CheckBoxAutoDetectSsml.Text = "&Auto Detect SSML"
        Me.CheckBoxAutoDetectSsml.UseVisualStyleBackColor = False
        '
        'CheckBoxTextIsSSML
        '
        Me.CheckBoxTextIsSSML.AutoSize = True
        Me.CheckBoxTextIsSSML.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxTextIsSSML.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxTextIsSSML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxTextIsSSML.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxTextIsSSML.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxTextIsSSML.Location = New System.Drawing.Point(136, 230)
        Me.CheckBoxTextIsSSML.Name = "CheckBoxTextIsSSML"
        Me.CheckBoxTextIsSSML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxTextIsSSML.Size = New System.Drawing.Size(88, 19)
        Me.CheckBoxTextIsSSML.TabIndex = 53
        Me.CheckBoxTextIsSSML.Text = "&Text is SSML"
        Me.CheckBoxTextIsSSML.UseVisualStyleBackColor = False
        '
        'TrackBarRate
        '
        Me.TrackBarRate.AutoSize = False
        Me.TrackBarRate.BackColor = System.Drawing.Color.White
        Me.TrackBarRate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBarRate.LargeChange = 1
        Me.TrackBarRate.Location = New System.Drawing.Point(302, 270)
        Me.TrackBarRate.Minimum = -10
        Me.TrackBarRate.Name = "TrackBarRate"
        Me.TrackBarRate.Size = New System.Drawing.Size(137, 15)
        Me.TrackBarRate.TabIndex = 50
        Me.TrackBarRate.TabStop = False
        Me.TrackBarRate.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackBarVolume
        '
        Me.TrackBarVolume.AutoSize = False
        Me.TrackBarVolume.BackColor = System.Drawing.Color.White
        Me.TrackBarVolume.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBarVolume.Location = New System.Drawing.Point(303, 242)
        Me.TrackBarVolume.Maximum = 100
        Me.TrackBarVolume.Name = "TrackBarVolume"
        Me.TrackBarVolume.Size = New System.Drawing.Size(137, 15)
        Me.TrackBarVolume.TabIndex = 52
        Me.TrackBarVolume.TabStop = False
        Me.TrackBarVolume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBarVolume.Value = 100
        '
        'LabelRate
        '
        Me.LabelRate.AutoSize = True
        Me.LabelRate.BackColor = System.Drawing.Color.Transparent
        Me.LabelRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelRate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRate.ForeColor = System.Drawing.Color.Black
        Me.LabelRate.Location = New System.Drawing.Point(301, 255)
        Me.LabelRate.Name = "LabelRate"
        Me.LabelRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelRate.Size = New System.Drawing.Size(73, 15)
        Me.LabelRate.TabIndex = 49
        Me.LabelRate.Text = "&Rate / Speed"
        '
        'LabelVolume
        '
        Me.LabelVolume.AutoSize = True
        Me.LabelVolume.BackColor = System.Drawing.Color.Transparent
        Me.LabelVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVolume.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVolume.ForeColor = System.Drawing.Color.Black
        Me.LabelVolume.Location = New System.Drawing.Point(301, 229)
        Me.LabelVolume.Name = "LabelVolume"
        Me.LabelVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVolume.Size = New System.Drawing.Size(48, 15)
        Me.LabelVolume.TabIndex = 51
        Me.LabelVolume.Text = "Vo&lume"
        '
        'ComboBoxVoice
        '
        Me.ComboBoxVoice.BackColor = System.Drawing.Color.White
        Me.ComboBoxVoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBoxVoice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxVoice.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxVoice.Location = New System.Drawing.Point(9, 170)
        Me.ComboBoxVoice.Name = "ComboBoxVoice"
        Me.ComboBoxVoice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxVoice.Size = New System.Drawing.Size(149, 23)
        Me.ComboBoxVoice.TabIndex = 48
        Me.ComboBoxVoice.Text = "Voice"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.LabelVoiceGender)
        Me.Panel1.Controls.Add(Me.LabelVoiceName)
        Me.Panel1.Controls.Add(Me.LabelVoiceVendor)
        Me.Panel1.Controls.Add(Me.LabelVoiceAge)
        Me.Panel1.Controls.Add(Me.LabelVoiceAgeCategory)
        Me.Panel1.Controls.Add(Me.LabelVoiceCulture)
        Me.Panel1.Controls.Add(Me.LabelVoiceDescriptionDesc)
        Me.Panel1.Controls.Add(Me.LabelVoiceAgeDesc)
        Me.Panel1.Controls.Add(Me.LabelVoiceCultureDesc)
        Me.Panel1.Controls.Add(Me.LabelVoiceGenderDesc)
        Me.Panel1.Controls.Add(Me.LabelVoiceNameDesc)
        Me.Panel1.Controls.Add(Me.LabelVoiceVendorDesc)
        Me.Panel1.Location = New System.Drawing.Point(4, 310)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 59)
        Me.Panel1.TabIndex = 46
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.LabelVoiceAudioFormats)
        Me.Panel3.Controls.Add(Me.LabelAudioFormatsDesc)
        Me.Panel3.Controls.Add(Me.LabelVoiceAgeCategoryDesc)
        Me.Panel3.Controls.Add(Me.LabelVoiceDescription)
        Me.Panel3.Location = New System.Drawing.Point(498, 277)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(212, 176)
        Me.Panel3.TabIndex = 58
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(661, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Voice Info"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(439, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 15)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "[ X ] "
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(7, 67)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(107, 10)
        Me.ProgressBar.TabIndex = 60
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(62, 434)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(109, 15)
        Me.LinkLabel1.TabIndex = 61
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "1.2.0 - SampleWorks.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(13, 400)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 15)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Jambo - Text to Speech (Open Source Free)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(13, 416)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(177, 15)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Download Open Source Version:"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Location = New System.Drawing.Point(188, 416)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(53, 15)
        Me.LinkLabel2.TabIndex = 64
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Click Me"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(13, 433)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "Version:"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = My.Resources.Background___Text_to_Speech3
        Me.ClientSize = New System.Drawing.Size(470, 483)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LabelVoiceVersion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckBoxTextIsSSML)
        Me.Controls.Add(Me.CheckBoxSpeakSynchronously)
        Me.Controls.Add(Me.LabelVoiceVersionDesc)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.CheckBoxVisemeEnabled)
        Me.Controls.Add(Me.CheckBoxAutoDetectSsml)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.TextBoxMain)
        Me.Controls.Add(Me.TrackBarRate)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TrackBarVolume)
        Me.Controls.Add(Me.ButtonSaveWave)
        Me.Controls.Add(Me.LabelRate)
        Me.Controls.Add(Me.LabelVolume)
        Me.Controls.Add(Me.ButtonReset)
        Me.Controls.Add(Me.ComboBoxVoice)
        Me.Controls.Add(Me.ButtonPause)
        Me.Controls.Add(Me.ButtonSpeak)
        Me.Controls.Add(Me.MenuMain)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.VisemePicture)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(223, 243)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpProviderApp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Text to Speech ( Voice Synthesizer ) - Open Source V.1.0"
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        CType(Me.VisemePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpProviderApp As System.Windows.Forms.HelpProvider
    Public WithEvents ButtonSaveWave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents TextBoxMain As System.Windows.Forms.TextBox
    Friend WithEvents VisemePicture As System.Windows.Forms.PictureBox
    Friend WithEvents MenuSaveAsTextFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveAsXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelVoiceAudioFormats As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceVersion As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceAge As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceVendor As System.Windows.Forms.Label
    Friend WithEvents LabelAudioFormatsDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceVersionDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceAgeDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceVendorDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceCulture As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceAgeCategory As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceGender As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceDescription As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceName As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceCultureDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceAgeCategoryDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceGenderDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceDescriptionDesc As System.Windows.Forms.Label
    Friend WithEvents LabelVoiceNameDesc As System.Windows.Forms.Label
    Public WithEvents CheckBoxVisemeEnabled As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxSpeakSynchronously As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxAutoDetectSsml As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxTextIsSSML As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarRate As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarVolume As System.Windows.Forms.TrackBar
    Public WithEvents LabelRate As System.Windows.Forms.Label
    Public WithEvents LabelVolume As System.Windows.Forms.Label
    Public WithEvents ComboBoxVoice As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
