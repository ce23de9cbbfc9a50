Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PttPort = New System.IO.Ports.SerialPort(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnuTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadPresetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TrayPreset = New System.Windows.Forms.ToolStripComboBox
        Me.SendIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TuneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseEqualizerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EqGroupBox = New System.Windows.Forms.GroupBox
        Me.btnPreset4 = New System.Windows.Forms.RadioButton
        Me.btnPreset3 = New System.Windows.Forms.RadioButton
        Me.btnPreset2 = New System.Windows.Forms.RadioButton
        Me.btnPreset1 = New System.Windows.Forms.RadioButton
        Me.lblNotchDepth = New System.Windows.Forms.Label
        Me.cmbNotchWidth = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.sldNotchDepth = New System.Windows.Forms.TrackBar
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtNotchFreq = New System.Windows.Forms.TextBox
        Me.lblTrebledb = New System.Windows.Forms.Label
        Me.lblBasedb = New System.Windows.Forms.Label
        Me.lbldb9 = New System.Windows.Forms.Label
        Me.lbldb8 = New System.Windows.Forms.Label
        Me.lbldb7 = New System.Windows.Forms.Label
        Me.lbldb6 = New System.Windows.Forms.Label
        Me.lbldb5 = New System.Windows.Forms.Label
        Me.lbldb4 = New System.Windows.Forms.Label
        Me.lbldb3 = New System.Windows.Forms.Label
        Me.lbldb2 = New System.Windows.Forms.Label
        Me.lbldb1 = New System.Windows.Forms.Label
        Me.lblDb0 = New System.Windows.Forms.Label
        Me.sldTreble = New System.Windows.Forms.TrackBar
        Me.sldBass = New System.Windows.Forms.TrackBar
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.sldLowPass = New System.Windows.Forms.TrackBar
        Me.sldHighPass = New System.Windows.Forms.TrackBar
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.sldEq9 = New System.Windows.Forms.TrackBar
        Me.sldEq8 = New System.Windows.Forms.TrackBar
        Me.sldEq7 = New System.Windows.Forms.TrackBar
        Me.sldEq6 = New System.Windows.Forms.TrackBar
        Me.sldEq5 = New System.Windows.Forms.TrackBar
        Me.sldEq4 = New System.Windows.Forms.TrackBar
        Me.sldEq3 = New System.Windows.Forms.TrackBar
        Me.sldEq2 = New System.Windows.Forms.TrackBar
        Me.sldEq1 = New System.Windows.Forms.TrackBar
        Me.sldEq0 = New System.Windows.Forms.TrackBar
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadPresetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmbPresetList = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.SavePresetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AudioGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.SerialPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CwIdentifierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CatSerialPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EffectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MiscToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ReceiveSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.RunTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.SetEqualizerFlatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetToFactoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecord = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSoundCard = New System.Windows.Forms.ToolStripMenuItem
        Me.SetLevelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVACLevels = New System.Windows.Forms.ToolStripMenuItem
        Me.SetDevicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.PurchaseLicenseKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailRenriRexSoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RevesionHIstoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.InOverLoad = New System.Windows.Forms.PictureBox
        Me.OutOverLoad = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.prgDspOut = New System.Windows.Forms.ProgressBar
        Me.prgDspIn = New System.Windows.Forms.ProgressBar
        Me.lblComp = New System.Windows.Forms.Label
        Me.lblCompTitle = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.sldCompressor = New System.Windows.Forms.TrackBar
        Me.lblMicGain = New System.Windows.Forms.Label
        Me.sldMicrophoneGain = New System.Windows.Forms.TrackBar
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusModeButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.StatusXmitOnly = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusSpaceBar = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusNoiseGate = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusReceiveOnly = New System.Windows.Forms.ToolStripMenuItem
        Me.ModeStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusTxRX = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusReceiveSettings = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusNR = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusNotch = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusAGC = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.CwIdentifierSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusResetID = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusOnTime = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusEveryXmit = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusNextXmit = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusOnTens = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusDisableCwID = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusIdAfterTransmit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusClock = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusTune = New System.Windows.Forms.ToolStripStatusLabel
        Me.grpNoiseGate = New System.Windows.Forms.GroupBox
        Me.sldNoiseGateDelay = New System.Windows.Forms.TrackBar
        Me.lblNoiseGateDelay = New System.Windows.Forms.Label
        Me.lblNoiseGateLevel = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.sldNoiseGateLevel = New System.Windows.Forms.TrackBar
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.SignalPort = New System.IO.Ports.SerialPort(Me.components)
        Me.VerifyThread = New System.ComponentModel.BackgroundWorker
        Me.CatPort = New System.IO.Ports.SerialPort(Me.components)
        Me.AutoUpdate = New System.ComponentModel.BackgroundWorker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMemoryMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClearMemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RenameMemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.mnuTray.SuspendLayout()
        Me.EqGroupBox.SuspendLayout()
        CType(Me.sldNotchDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldTreble, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldBass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldLowPass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldHighPass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEq0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.InOverLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutOverLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldCompressor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldMicrophoneGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip.SuspendLayout()
        Me.grpNoiseGate.SuspendLayout()
        CType(Me.sldNoiseGateDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldNoiseGateLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMemoryMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PttPort
        '
        Me.PttPort.BaudRate = 19200
        Me.PttPort.ReadBufferSize = CAPTURESIZE
        Me.PttPort.ReadTimeout = 500
        Me.PttPort.WriteBufferSize = CAPTURESIZE
        Me.PttPort.WriteTimeout = 500
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "Left Click to Restore RenriRex 10 Band Equalizer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Click" & _
            " for More Options" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.NotifyIcon1.BalloonTipTitle = "RenriRex 10 Band Equalizer 2012"
        Me.NotifyIcon1.ContextMenuStrip = Me.mnuTray
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Left Click to Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Click for more Options"
        '
        'mnuTray
        '
        Me.mnuTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoreToolStripMenuItem, Me.LoadPresetToolStripMenuItem1, Me.SendIDToolStripMenuItem, Me.TuneToolStripMenuItem, Me.ToolStripMenuItem9, Me.CloseEqualizerToolStripMenuItem})
        Me.mnuTray.Name = "mnuTray"
        Me.mnuTray.Size = New System.Drawing.Size(143, 120)
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        Me.RestoreToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.RestoreToolStripMenuItem.Text = "Restore"
        '
        'LoadPresetToolStripMenuItem1
        '
        Me.LoadPresetToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrayPreset})
        Me.LoadPresetToolStripMenuItem1.Name = "LoadPresetToolStripMenuItem1"
        Me.LoadPresetToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.LoadPresetToolStripMenuItem1.Text = "Load Preset"
        '
        'TrayPreset
        '
        Me.TrayPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrayPreset.Name = "TrayPreset"
        Me.TrayPreset.Size = New System.Drawing.Size(121, 23)
        Me.TrayPreset.Sorted = True
        '
        'SendIDToolStripMenuItem
        '
        Me.SendIDToolStripMenuItem.Name = "SendIDToolStripMenuItem"
        Me.SendIDToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SendIDToolStripMenuItem.Text = "Send ID"
        '
        'TuneToolStripMenuItem
        '
        Me.TuneToolStripMenuItem.CheckOnClick = True
        Me.TuneToolStripMenuItem.Name = "TuneToolStripMenuItem"
        Me.TuneToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.TuneToolStripMenuItem.Text = "Tune"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(139, 6)
        '
        'CloseEqualizerToolStripMenuItem
        '
        Me.CloseEqualizerToolStripMenuItem.Name = "CloseEqualizerToolStripMenuItem"
        Me.CloseEqualizerToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.CloseEqualizerToolStripMenuItem.Text = "Exit Equalizer"
        '
        'EqGroupBox
        '
        Me.EqGroupBox.Controls.Add(Me.btnPreset4)
        Me.EqGroupBox.Controls.Add(Me.btnPreset3)
        Me.EqGroupBox.Controls.Add(Me.btnPreset2)
        Me.EqGroupBox.Controls.Add(Me.btnPreset1)
        Me.EqGroupBox.Controls.Add(Me.lblNotchDepth)
        Me.EqGroupBox.Controls.Add(Me.cmbNotchWidth)
        Me.EqGroupBox.Controls.Add(Me.Label17)
        Me.EqGroupBox.Controls.Add(Me.Label16)
        Me.EqGroupBox.Controls.Add(Me.sldNotchDepth)
        Me.EqGroupBox.Controls.Add(Me.Label15)
        Me.EqGroupBox.Controls.Add(Me.txtNotchFreq)
        Me.EqGroupBox.Controls.Add(Me.lblTrebledb)
        Me.EqGroupBox.Controls.Add(Me.lblBasedb)
        Me.EqGroupBox.Controls.Add(Me.lbldb9)
        Me.EqGroupBox.Controls.Add(Me.lbldb8)
        Me.EqGroupBox.Controls.Add(Me.lbldb7)
        Me.EqGroupBox.Controls.Add(Me.lbldb6)
        Me.EqGroupBox.Controls.Add(Me.lbldb5)
        Me.EqGroupBox.Controls.Add(Me.lbldb4)
        Me.EqGroupBox.Controls.Add(Me.lbldb3)
        Me.EqGroupBox.Controls.Add(Me.lbldb2)
        Me.EqGroupBox.Controls.Add(Me.lbldb1)
        Me.EqGroupBox.Controls.Add(Me.lblDb0)
        Me.EqGroupBox.Controls.Add(Me.sldTreble)
        Me.EqGroupBox.Controls.Add(Me.sldBass)
        Me.EqGroupBox.Controls.Add(Me.Label14)
        Me.EqGroupBox.Controls.Add(Me.Label13)
        Me.EqGroupBox.Controls.Add(Me.Label12)
        Me.EqGroupBox.Controls.Add(Me.Label11)
        Me.EqGroupBox.Controls.Add(Me.sldLowPass)
        Me.EqGroupBox.Controls.Add(Me.sldHighPass)
        Me.EqGroupBox.Controls.Add(Me.Label10)
        Me.EqGroupBox.Controls.Add(Me.Label9)
        Me.EqGroupBox.Controls.Add(Me.Label8)
        Me.EqGroupBox.Controls.Add(Me.Label7)
        Me.EqGroupBox.Controls.Add(Me.Label6)
        Me.EqGroupBox.Controls.Add(Me.Label5)
        Me.EqGroupBox.Controls.Add(Me.Label4)
        Me.EqGroupBox.Controls.Add(Me.Label3)
        Me.EqGroupBox.Controls.Add(Me.Label2)
        Me.EqGroupBox.Controls.Add(Me.Label1)
        Me.EqGroupBox.Controls.Add(Me.sldEq9)
        Me.EqGroupBox.Controls.Add(Me.sldEq8)
        Me.EqGroupBox.Controls.Add(Me.sldEq7)
        Me.EqGroupBox.Controls.Add(Me.sldEq6)
        Me.EqGroupBox.Controls.Add(Me.sldEq5)
        Me.EqGroupBox.Controls.Add(Me.sldEq4)
        Me.EqGroupBox.Controls.Add(Me.sldEq3)
        Me.EqGroupBox.Controls.Add(Me.sldEq2)
        Me.EqGroupBox.Controls.Add(Me.sldEq1)
        Me.EqGroupBox.Controls.Add(Me.sldEq0)
        Me.EqGroupBox.Location = New System.Drawing.Point(153, 27)
        Me.EqGroupBox.Name = "EqGroupBox"
        Me.EqGroupBox.Size = New System.Drawing.Size(503, 348)
        Me.EqGroupBox.TabIndex = 27
        Me.EqGroupBox.TabStop = False
        Me.EqGroupBox.Text = "Eq Controls"
        '
        'btnPreset4
        '
        Me.btnPreset4.AutoSize = True
        Me.btnPreset4.Location = New System.Drawing.Point(375, 323)
        Me.btnPreset4.Name = "btnPreset4"
        Me.btnPreset4.Size = New System.Drawing.Size(71, 17)
        Me.btnPreset4.TabIndex = 77
        Me.btnPreset4.TabStop = True
        Me.btnPreset4.Tag = "4"
        Me.btnPreset4.Text = "Memory 4"
        Me.ToolTip1.SetToolTip(Me.btnPreset4, "Right Click to Rename")
        Me.btnPreset4.UseVisualStyleBackColor = True
        '
        'btnPreset3
        '
        Me.btnPreset3.AutoSize = True
        Me.btnPreset3.Location = New System.Drawing.Point(254, 323)
        Me.btnPreset3.Name = "btnPreset3"
        Me.btnPreset3.Size = New System.Drawing.Size(71, 17)
        Me.btnPreset3.TabIndex = 76
        Me.btnPreset3.TabStop = True
        Me.btnPreset3.Tag = "3"
        Me.btnPreset3.Text = "Memory 3"
        Me.ToolTip1.SetToolTip(Me.btnPreset3, "Right Click to Rename")
        Me.btnPreset3.UseVisualStyleBackColor = True
        '
        'btnPreset2
        '
        Me.btnPreset2.AutoSize = True
        Me.btnPreset2.Location = New System.Drawing.Point(133, 323)
        Me.btnPreset2.Name = "btnPreset2"
        Me.btnPreset2.Size = New System.Drawing.Size(71, 17)
        Me.btnPreset2.TabIndex = 75
        Me.btnPreset2.TabStop = True
        Me.btnPreset2.Tag = "2"
        Me.btnPreset2.Text = "Memory 2"
        Me.ToolTip1.SetToolTip(Me.btnPreset2, "Right Click to Rename")
        Me.btnPreset2.UseVisualStyleBackColor = True
        '
        'btnPreset1
        '
        Me.btnPreset1.AutoSize = True
        Me.btnPreset1.Location = New System.Drawing.Point(12, 323)
        Me.btnPreset1.Name = "btnPreset1"
        Me.btnPreset1.Size = New System.Drawing.Size(71, 17)
        Me.btnPreset1.TabIndex = 74
        Me.btnPreset1.TabStop = True
        Me.btnPreset1.Tag = "1"
        Me.btnPreset1.Text = "Memory 1"
        Me.ToolTip1.SetToolTip(Me.btnPreset1, "Right Click to Rename")
        Me.btnPreset1.UseVisualStyleBackColor = True
        '
        'lblNotchDepth
        '
        Me.lblNotchDepth.AutoSize = True
        Me.lblNotchDepth.Location = New System.Drawing.Point(328, 292)
        Me.lblNotchDepth.Name = "lblNotchDepth"
        Me.lblNotchDepth.Size = New System.Drawing.Size(29, 13)
        Me.lblNotchDepth.TabIndex = 73
        Me.lblNotchDepth.Text = "0 dB"
        '
        'cmbNotchWidth
        '
        Me.cmbNotchWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNotchWidth.FormattingEnabled = True
        Me.HelpProvider.SetHelpKeyword(Me.cmbNotchWidth, "10")
        Me.HelpProvider.SetHelpNavigator(Me.cmbNotchWidth, System.Windows.Forms.HelpNavigator.TopicId)
        Me.cmbNotchWidth.Items.AddRange(New Object() {"10 Hz", "20 Hz", "30 Hz", "40 Hz", "50 Hz", "60 Hz"})
        Me.cmbNotchWidth.Location = New System.Drawing.Point(419, 290)
        Me.cmbNotchWidth.Name = "cmbNotchWidth"
        Me.HelpProvider.SetShowHelp(Me.cmbNotchWidth, True)
        Me.cmbNotchWidth.Size = New System.Drawing.Size(67, 21)
        Me.cmbNotchWidth.TabIndex = 19
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.HelpProvider.SetHelpKeyword(Me.Label17, "Eq Controls")
        Me.HelpProvider.SetHelpNavigator(Me.Label17, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.Label17.Location = New System.Drawing.Point(375, 292)
        Me.Label17.Name = "Label17"
        Me.HelpProvider.SetShowHelp(Me.Label17, True)
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 71
        Me.Label17.Text = "Width :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.HelpProvider.SetHelpKeyword(Me.Label16, "Eq Controls")
        Me.HelpProvider.SetHelpNavigator(Me.Label16, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.Label16.Location = New System.Drawing.Point(97, 292)
        Me.Label16.Name = "Label16"
        Me.HelpProvider.SetShowHelp(Me.Label16, True)
        Me.Label16.Size = New System.Drawing.Size(74, 13)
        Me.Label16.TabIndex = 70
        Me.Label16.Text = "Notch Depth :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sldNotchDepth
        '
        Me.sldNotchDepth.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldNotchDepth, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldNotchDepth, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldNotchDepth.LargeChange = 1
        Me.sldNotchDepth.Location = New System.Drawing.Point(171, 288)
        Me.sldNotchDepth.Maximum = 150
        Me.sldNotchDepth.Name = "sldNotchDepth"
        Me.HelpProvider.SetShowHelp(Me.sldNotchDepth, True)
        Me.sldNotchDepth.Size = New System.Drawing.Size(151, 24)
        Me.sldNotchDepth.TabIndex = 18
        Me.sldNotchDepth.TickFrequency = 10
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(71, 292)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 13)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "Hz"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNotchFreq
        '
        Me.HelpProvider.SetHelpKeyword(Me.txtNotchFreq, "10")
        Me.HelpProvider.SetHelpNavigator(Me.txtNotchFreq, System.Windows.Forms.HelpNavigator.TopicId)
        Me.txtNotchFreq.Location = New System.Drawing.Point(20, 290)
        Me.txtNotchFreq.MaxLength = 4
        Me.txtNotchFreq.Name = "txtNotchFreq"
        Me.HelpProvider.SetShowHelp(Me.txtNotchFreq, True)
        Me.txtNotchFreq.Size = New System.Drawing.Size(45, 20)
        Me.txtNotchFreq.TabIndex = 17
        '
        'lblTrebledb
        '
        Me.lblTrebledb.AutoSize = True
        Me.lblTrebledb.Location = New System.Drawing.Point(453, 227)
        Me.lblTrebledb.Name = "lblTrebledb"
        Me.lblTrebledb.Size = New System.Drawing.Size(38, 13)
        Me.lblTrebledb.TabIndex = 66
        Me.lblTrebledb.Text = "0.0 dB"
        Me.lblTrebledb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBasedb
        '
        Me.lblBasedb.AutoSize = True
        Me.lblBasedb.Location = New System.Drawing.Point(213, 227)
        Me.lblBasedb.Name = "lblBasedb"
        Me.lblBasedb.Size = New System.Drawing.Size(38, 13)
        Me.lblBasedb.TabIndex = 65
        Me.lblBasedb.Text = "0.0 dB"
        '
        'lbldb9
        '
        Me.lbldb9.AutoSize = True
        Me.lbldb9.Location = New System.Drawing.Point(451, 201)
        Me.lbldb9.Name = "lbldb9"
        Me.lbldb9.Size = New System.Drawing.Size(37, 13)
        Me.lbldb9.TabIndex = 64
        Me.lbldb9.Text = "0.0 db"
        '
        'lbldb8
        '
        Me.lbldb8.AutoSize = True
        Me.lbldb8.Location = New System.Drawing.Point(405, 201)
        Me.lbldb8.Name = "lbldb8"
        Me.lbldb8.Size = New System.Drawing.Size(37, 13)
        Me.lbldb8.TabIndex = 63
        Me.lbldb8.Text = "0.0 db"
        '
        'lbldb7
        '
        Me.lbldb7.AutoSize = True
        Me.lbldb7.Location = New System.Drawing.Point(357, 201)
        Me.lbldb7.Name = "lbldb7"
        Me.lbldb7.Size = New System.Drawing.Size(37, 13)
        Me.lbldb7.TabIndex = 62
        Me.lbldb7.Text = "0.0 db"
        '
        'lbldb6
        '
        Me.lbldb6.AutoSize = True
        Me.lbldb6.Location = New System.Drawing.Point(309, 201)
        Me.lbldb6.Name = "lbldb6"
        Me.lbldb6.Size = New System.Drawing.Size(37, 13)
        Me.lbldb6.TabIndex = 61
        Me.lbldb6.Text = "0.0 db"
        '
        'lbldb5
        '
        Me.lbldb5.AutoSize = True
        Me.lbldb5.Location = New System.Drawing.Point(260, 201)
        Me.lbldb5.Name = "lbldb5"
        Me.lbldb5.Size = New System.Drawing.Size(37, 13)
        Me.lbldb5.TabIndex = 60
        Me.lbldb5.Text = "0.0 db"
        '
        'lbldb4
        '
        Me.lbldb4.AutoSize = True
        Me.lbldb4.Location = New System.Drawing.Point(213, 201)
        Me.lbldb4.Name = "lbldb4"
        Me.lbldb4.Size = New System.Drawing.Size(37, 13)
        Me.lbldb4.TabIndex = 59
        Me.lbldb4.Text = "0.0 db"
        '
        'lbldb3
        '
        Me.lbldb3.AutoSize = True
        Me.lbldb3.Location = New System.Drawing.Point(165, 201)
        Me.lbldb3.Name = "lbldb3"
        Me.lbldb3.Size = New System.Drawing.Size(37, 13)
        Me.lbldb3.TabIndex = 58
        Me.lbldb3.Text = "0.0 db"
        '
        'lbldb2
        '
        Me.lbldb2.AutoSize = True
        Me.lbldb2.Location = New System.Drawing.Point(117, 201)
        Me.lbldb2.Name = "lbldb2"
        Me.lbldb2.Size = New System.Drawing.Size(37, 13)
        Me.lbldb2.TabIndex = 57
        Me.lbldb2.Text = "0.0 db"
        '
        'lbldb1
        '
        Me.lbldb1.AutoSize = True
        Me.lbldb1.Location = New System.Drawing.Point(67, 201)
        Me.lbldb1.Name = "lbldb1"
        Me.lbldb1.Size = New System.Drawing.Size(37, 13)
        Me.lbldb1.TabIndex = 56
        Me.lbldb1.Text = "0.0 db"
        '
        'lblDb0
        '
        Me.lblDb0.AutoSize = True
        Me.lblDb0.Location = New System.Drawing.Point(21, 201)
        Me.lblDb0.Name = "lblDb0"
        Me.lblDb0.Size = New System.Drawing.Size(37, 13)
        Me.lblDb0.TabIndex = 55
        Me.lblDb0.Text = "0.0 db"
        '
        'sldTreble
        '
        Me.sldTreble.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldTreble, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldTreble, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldTreble.LargeChange = 1
        Me.sldTreble.Location = New System.Drawing.Point(311, 224)
        Me.sldTreble.Maximum = 150
        Me.sldTreble.Minimum = -150
        Me.sldTreble.Name = "sldTreble"
        Me.HelpProvider.SetShowHelp(Me.sldTreble, True)
        Me.sldTreble.Size = New System.Drawing.Size(135, 23)
        Me.sldTreble.TabIndex = 14
        Me.sldTreble.TickFrequency = 20
        '
        'sldBass
        '
        Me.sldBass.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldBass, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldBass, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldBass.LargeChange = 1
        Me.sldBass.Location = New System.Drawing.Point(73, 224)
        Me.sldBass.Maximum = 150
        Me.sldBass.Minimum = -150
        Me.sldBass.Name = "sldBass"
        Me.HelpProvider.SetShowHelp(Me.sldBass, True)
        Me.sldBass.Size = New System.Drawing.Size(138, 23)
        Me.sldBass.TabIndex = 13
        Me.sldBass.TickFrequency = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(271, 227)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 50
        Me.Label14.Text = "Treble:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(32, 227)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Bass:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(232, 260)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "Low Pass:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 260)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "High Pass:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sldLowPass
        '
        Me.sldLowPass.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldLowPass, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldLowPass, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldLowPass.LargeChange = 25
        Me.sldLowPass.Location = New System.Drawing.Point(291, 256)
        Me.sldLowPass.Maximum = 6000
        Me.sldLowPass.Minimum = 500
        Me.sldLowPass.Name = "sldLowPass"
        Me.HelpProvider.SetShowHelp(Me.sldLowPass, True)
        Me.sldLowPass.Size = New System.Drawing.Size(198, 23)
        Me.sldLowPass.TabIndex = 16
        Me.sldLowPass.TickFrequency = 200
        Me.sldLowPass.Value = 1000
        '
        'sldHighPass
        '
        Me.sldHighPass.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldHighPass, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldHighPass, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldHighPass.LargeChange = 10
        Me.sldHighPass.Location = New System.Drawing.Point(73, 256)
        Me.sldHighPass.Maximum = 1000
        Me.sldHighPass.Minimum = 10
        Me.sldHighPass.Name = "sldHighPass"
        Me.HelpProvider.SetShowHelp(Me.sldHighPass, True)
        Me.sldHighPass.Size = New System.Drawing.Size(150, 23)
        Me.sldHighPass.TabIndex = 15
        Me.sldHighPass.TickFrequency = 50
        Me.sldHighPass.Value = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(447, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "3.2 Khz"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(401, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "2.4 Khz"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(353, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "2.0 Khz"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(306, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "1.6 Khz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(256, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "1.2 Khz"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(211, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "800 Hz"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(163, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "400 Hz"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(115, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "200 Hz"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "100 Hz"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "50 Hz"
        '
        'sldEq9
        '
        Me.sldEq9.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq9, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq9, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq9.LargeChange = 1
        Me.sldEq9.Location = New System.Drawing.Point(450, 39)
        Me.sldEq9.Maximum = 160
        Me.sldEq9.Minimum = -160
        Me.sldEq9.Name = "sldEq9"
        Me.sldEq9.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq9, True)
        Me.sldEq9.Size = New System.Drawing.Size(39, 159)
        Me.sldEq9.TabIndex = 12
        Me.sldEq9.Tag = "9"
        Me.sldEq9.TickFrequency = 20
        Me.sldEq9.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq8
        '
        Me.sldEq8.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq8, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq8, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq8.LargeChange = 1
        Me.sldEq8.Location = New System.Drawing.Point(402, 39)
        Me.sldEq8.Maximum = 160
        Me.sldEq8.Minimum = -160
        Me.sldEq8.Name = "sldEq8"
        Me.sldEq8.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq8, True)
        Me.sldEq8.Size = New System.Drawing.Size(42, 159)
        Me.sldEq8.TabIndex = 11
        Me.sldEq8.Tag = "8"
        Me.sldEq8.TickFrequency = 20
        Me.sldEq8.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq7
        '
        Me.sldEq7.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq7, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq7, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq7.LargeChange = 1
        Me.sldEq7.Location = New System.Drawing.Point(354, 39)
        Me.sldEq7.Maximum = 160
        Me.sldEq7.Minimum = -160
        Me.sldEq7.Name = "sldEq7"
        Me.sldEq7.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq7, True)
        Me.sldEq7.Size = New System.Drawing.Size(42, 159)
        Me.sldEq7.TabIndex = 10
        Me.sldEq7.Tag = "7"
        Me.sldEq7.TickFrequency = 20
        Me.sldEq7.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq6
        '
        Me.sldEq6.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq6, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq6, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq6.LargeChange = 1
        Me.sldEq6.Location = New System.Drawing.Point(306, 39)
        Me.sldEq6.Maximum = 160
        Me.sldEq6.Minimum = -160
        Me.sldEq6.Name = "sldEq6"
        Me.sldEq6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq6, True)
        Me.sldEq6.Size = New System.Drawing.Size(42, 159)
        Me.sldEq6.TabIndex = 9
        Me.sldEq6.Tag = "6"
        Me.sldEq6.TickFrequency = 20
        Me.sldEq6.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq5
        '
        Me.sldEq5.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq5, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq5, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq5.LargeChange = 1
        Me.sldEq5.Location = New System.Drawing.Point(258, 39)
        Me.sldEq5.Maximum = 160
        Me.sldEq5.Minimum = -160
        Me.sldEq5.Name = "sldEq5"
        Me.sldEq5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq5, True)
        Me.sldEq5.Size = New System.Drawing.Size(41, 159)
        Me.sldEq5.TabIndex = 8
        Me.sldEq5.Tag = "5"
        Me.sldEq5.TickFrequency = 20
        Me.sldEq5.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq4
        '
        Me.sldEq4.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq4, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq4, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq4.LargeChange = 1
        Me.sldEq4.Location = New System.Drawing.Point(210, 39)
        Me.sldEq4.Maximum = 160
        Me.sldEq4.Minimum = -160
        Me.sldEq4.Name = "sldEq4"
        Me.sldEq4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq4, True)
        Me.sldEq4.Size = New System.Drawing.Size(42, 159)
        Me.sldEq4.TabIndex = 7
        Me.sldEq4.Tag = "4"
        Me.sldEq4.TickFrequency = 20
        Me.sldEq4.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq3
        '
        Me.sldEq3.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq3, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq3, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq3.LargeChange = 1
        Me.sldEq3.Location = New System.Drawing.Point(162, 39)
        Me.sldEq3.Maximum = 160
        Me.sldEq3.Minimum = -160
        Me.sldEq3.Name = "sldEq3"
        Me.sldEq3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq3, True)
        Me.sldEq3.Size = New System.Drawing.Size(42, 159)
        Me.sldEq3.TabIndex = 6
        Me.sldEq3.Tag = "3"
        Me.sldEq3.TickFrequency = 20
        Me.sldEq3.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq2
        '
        Me.sldEq2.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq2, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq2.LargeChange = 1
        Me.sldEq2.Location = New System.Drawing.Point(114, 39)
        Me.sldEq2.Maximum = 160
        Me.sldEq2.Minimum = -160
        Me.sldEq2.Name = "sldEq2"
        Me.sldEq2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq2, True)
        Me.sldEq2.Size = New System.Drawing.Size(42, 159)
        Me.sldEq2.TabIndex = 5
        Me.sldEq2.Tag = "2"
        Me.sldEq2.TickFrequency = 20
        Me.sldEq2.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq1
        '
        Me.sldEq1.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq1, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq1.LargeChange = 1
        Me.sldEq1.Location = New System.Drawing.Point(66, 39)
        Me.sldEq1.Maximum = 160
        Me.sldEq1.Minimum = -160
        Me.sldEq1.Name = "sldEq1"
        Me.sldEq1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq1, True)
        Me.sldEq1.Size = New System.Drawing.Size(39, 159)
        Me.sldEq1.TabIndex = 4
        Me.sldEq1.Tag = "1"
        Me.sldEq1.TickFrequency = 20
        Me.sldEq1.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'sldEq0
        '
        Me.sldEq0.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldEq0, "10")
        Me.HelpProvider.SetHelpNavigator(Me.sldEq0, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldEq0.LargeChange = 1
        Me.sldEq0.Location = New System.Drawing.Point(18, 39)
        Me.sldEq0.Maximum = 160
        Me.sldEq0.Minimum = -160
        Me.sldEq0.Name = "sldEq0"
        Me.sldEq0.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldEq0, True)
        Me.sldEq0.Size = New System.Drawing.Size(42, 159)
        Me.sldEq0.TabIndex = 3
        Me.sldEq0.Tag = "0"
        Me.sldEq0.TickFrequency = 20
        Me.sldEq0.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSettings, Me.mnuRecord, Me.mnuSoundCard, Me.mnuHelp, Me.NewVersionToolStripMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(669, 24)
        Me.MainMenu.TabIndex = 28
        Me.MainMenu.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.LoadPresetToolStripMenuItem, Me.ToolStripMenuItem1, Me.SavePresetToolStripMenuItem, Me.AudioGraphToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.LoadToolStripMenuItem.Text = "&New Preset..."
        '
        'LoadPresetToolStripMenuItem
        '
        Me.LoadPresetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbPresetList})
        Me.LoadPresetToolStripMenuItem.Name = "LoadPresetToolStripMenuItem"
        Me.LoadPresetToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.LoadPresetToolStripMenuItem.Text = "&Load Preset"
        '
        'cmbPresetList
        '
        Me.cmbPresetList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPresetList.MaxDropDownItems = 10
        Me.cmbPresetList.Name = "cmbPresetList"
        Me.cmbPresetList.Size = New System.Drawing.Size(150, 23)
        Me.cmbPresetList.Sorted = True
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(163, 6)
        '
        'SavePresetToolStripMenuItem
        '
        Me.SavePresetToolStripMenuItem.Name = "SavePresetToolStripMenuItem"
        Me.SavePresetToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SavePresetToolStripMenuItem.Text = "&Manage Presets..."
        '
        'AudioGraphToolStripMenuItem
        '
        Me.AudioGraphToolStripMenuItem.Name = "AudioGraphToolStripMenuItem"
        Me.AudioGraphToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AudioGraphToolStripMenuItem.Text = "Audio Graph..."
        Me.AudioGraphToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(163, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SerialPortToolStripMenuItem, Me.CwIdentifierToolStripMenuItem, Me.CatSerialPortToolStripMenuItem, Me.EffectsToolStripMenuItem, Me.MiscToolStripMenuItem, Me.ToolStripMenuItem2, Me.ReceiveSettingsToolStripMenuItem, Me.ToolStripMenuItem7, Me.RunTrayToolStripMenuItem, Me.ToolStripMenuItem8, Me.SetEqualizerFlatToolStripMenuItem, Me.ResetToFactoryToolStripMenuItem})
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(61, 20)
        Me.mnuSettings.Text = "Settings"
        '
        'SerialPortToolStripMenuItem
        '
        Me.SerialPortToolStripMenuItem.Name = "SerialPortToolStripMenuItem"
        Me.SerialPortToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SerialPortToolStripMenuItem.Text = "Primary Serial Port..."
        '
        'CwIdentifierToolStripMenuItem
        '
        Me.CwIdentifierToolStripMenuItem.Name = "CwIdentifierToolStripMenuItem"
        Me.CwIdentifierToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.CwIdentifierToolStripMenuItem.Text = "Cw Identifier..."
        '
        'CatSerialPortToolStripMenuItem
        '
        Me.CatSerialPortToolStripMenuItem.Name = "CatSerialPortToolStripMenuItem"
        Me.CatSerialPortToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.CatSerialPortToolStripMenuItem.Text = "External Cat Serial Port..."
        '
        'EffectsToolStripMenuItem
        '
        Me.EffectsToolStripMenuItem.Name = "EffectsToolStripMenuItem"
        Me.EffectsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.EffectsToolStripMenuItem.Text = "Effects..."
        '
        'MiscToolStripMenuItem
        '
        Me.MiscToolStripMenuItem.Name = "MiscToolStripMenuItem"
        Me.MiscToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.MiscToolStripMenuItem.Text = "Misc..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(206, 6)
        '
        'ReceiveSettingsToolStripMenuItem
        '
        Me.ReceiveSettingsToolStripMenuItem.Name = "ReceiveSettingsToolStripMenuItem"
        Me.ReceiveSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ReceiveSettingsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ReceiveSettingsToolStripMenuItem.Text = "Receive Settings..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(206, 6)
        '
        'RunTrayToolStripMenuItem
        '
        Me.RunTrayToolStripMenuItem.CheckOnClick = True
        Me.RunTrayToolStripMenuItem.Name = "RunTrayToolStripMenuItem"
        Me.RunTrayToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.RunTrayToolStripMenuItem.Text = "Run In Tray"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(206, 6)
        '
        'SetEqualizerFlatToolStripMenuItem
        '
        Me.SetEqualizerFlatToolStripMenuItem.Name = "SetEqualizerFlatToolStripMenuItem"
        Me.SetEqualizerFlatToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SetEqualizerFlatToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SetEqualizerFlatToolStripMenuItem.Text = "Set Equalizer Flat"
        '
        'ResetToFactoryToolStripMenuItem
        '
        Me.ResetToFactoryToolStripMenuItem.Name = "ResetToFactoryToolStripMenuItem"
        Me.ResetToFactoryToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ResetToFactoryToolStripMenuItem.Text = "Reset to Factory..."
        '
        'mnuRecord
        '
        Me.mnuRecord.Name = "mnuRecord"
        Me.mnuRecord.Size = New System.Drawing.Size(94, 20)
        Me.mnuRecord.Text = "Record && Play"
        '
        'mnuSoundCard
        '
        Me.mnuSoundCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetLevelsToolStripMenuItem, Me.mnuVACLevels, Me.SetDevicesToolStripMenuItem})
        Me.mnuSoundCard.Name = "mnuSoundCard"
        Me.mnuSoundCard.Size = New System.Drawing.Size(96, 20)
        Me.mnuSoundCard.Text = "Sound Devices"
        '
        'SetLevelsToolStripMenuItem
        '
        Me.SetLevelsToolStripMenuItem.Name = "SetLevelsToolStripMenuItem"
        Me.SetLevelsToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SetLevelsToolStripMenuItem.Text = "Set Levels..."
        '
        'mnuVACLevels
        '
        Me.mnuVACLevels.Name = "mnuVACLevels"
        Me.mnuVACLevels.Size = New System.Drawing.Size(157, 22)
        Me.mnuVACLevels.Text = "VAC Levels..."
        '
        'SetDevicesToolStripMenuItem
        '
        Me.SetDevicesToolStripMenuItem.Name = "SetDevicesToolStripMenuItem"
        Me.SetDevicesToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SetDevicesToolStripMenuItem.Text = "Select Devices..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.ToolStripMenuItem10, Me.PurchaseLicenseKeyToolStripMenuItem, Me.CheckForUpdateToolStripMenuItem, Me.EmailRenriRexSoftwareToolStripMenuItem, Me.RevesionHIstoryToolStripMenuItem, Me.ToolStripMenuItem11, Me.AboutToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.HelpToolStripMenuItem.Text = "Help..."
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(264, 6)
        '
        'PurchaseLicenseKeyToolStripMenuItem
        '
        Me.PurchaseLicenseKeyToolStripMenuItem.Name = "PurchaseLicenseKeyToolStripMenuItem"
        Me.PurchaseLicenseKeyToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.PurchaseLicenseKeyToolStripMenuItem.Text = "Purchase / License Manager..."
        '
        'CheckForUpdateToolStripMenuItem
        '
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.CheckForUpdateToolStripMenuItem.Text = "Check for Update..."
        '
        'EmailRenriRexSoftwareToolStripMenuItem
        '
        Me.EmailRenriRexSoftwareToolStripMenuItem.Name = "EmailRenriRexSoftwareToolStripMenuItem"
        Me.EmailRenriRexSoftwareToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.EmailRenriRexSoftwareToolStripMenuItem.Text = "Email RenriRex Software..."
        '
        'RevesionHIstoryToolStripMenuItem
        '
        Me.RevesionHIstoryToolStripMenuItem.Name = "RevesionHIstoryToolStripMenuItem"
        Me.RevesionHIstoryToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.RevesionHIstoryToolStripMenuItem.Text = "Revision HIstory && Trouble Reports..."
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(264, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'NewVersionToolStripMenuItem
        '
        Me.NewVersionToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.NewVersionToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewVersionToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NewVersionToolStripMenuItem.Name = "NewVersionToolStripMenuItem"
        Me.NewVersionToolStripMenuItem.Size = New System.Drawing.Size(115, 20)
        Me.NewVersionToolStripMenuItem.Text = "** New Version **"
        Me.NewVersionToolStripMenuItem.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.InOverLoad)
        Me.GroupBox1.Controls.Add(Me.OutOverLoad)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.prgDspOut)
        Me.GroupBox1.Controls.Add(Me.prgDspIn)
        Me.GroupBox1.Controls.Add(Me.lblComp)
        Me.GroupBox1.Controls.Add(Me.lblCompTitle)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.sldCompressor)
        Me.GroupBox1.Controls.Add(Me.lblMicGain)
        Me.GroupBox1.Controls.Add(Me.sldMicrophoneGain)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(135, 196)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mic && Compressor"
        '
        'InOverLoad
        '
        Me.InOverLoad.BackColor = System.Drawing.Color.Lime
        Me.InOverLoad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InOverLoad.Location = New System.Drawing.Point(103, 24)
        Me.InOverLoad.Name = "InOverLoad"
        Me.InOverLoad.Size = New System.Drawing.Size(14, 12)
        Me.InOverLoad.TabIndex = 37
        Me.InOverLoad.TabStop = False
        '
        'OutOverLoad
        '
        Me.OutOverLoad.BackColor = System.Drawing.Color.Lime
        Me.OutOverLoad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.OutOverLoad.Location = New System.Drawing.Point(103, 43)
        Me.OutOverLoad.Name = "OutOverLoad"
        Me.OutOverLoad.Size = New System.Drawing.Size(14, 12)
        Me.OutOverLoad.TabIndex = 36
        Me.OutOverLoad.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 41)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 35
        Me.Label22.Text = "Out :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 13)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "In :"
        '
        'prgDspOut
        '
        Me.prgDspOut.Location = New System.Drawing.Point(42, 42)
        Me.prgDspOut.MarqueeAnimationSpeed = 0
        Me.prgDspOut.Maximum = 32767
        Me.prgDspOut.Name = "prgDspOut"
        Me.prgDspOut.Size = New System.Drawing.Size(57, 12)
        Me.prgDspOut.Step = 50
        Me.prgDspOut.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgDspOut.TabIndex = 33
        '
        'prgDspIn
        '
        Me.prgDspIn.Location = New System.Drawing.Point(42, 24)
        Me.prgDspIn.MarqueeAnimationSpeed = 0
        Me.prgDspIn.Maximum = 32767
        Me.prgDspIn.Name = "prgDspIn"
        Me.prgDspIn.Size = New System.Drawing.Size(57, 12)
        Me.prgDspIn.Step = 1
        Me.prgDspIn.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgDspIn.TabIndex = 32
        '
        'lblComp
        '
        Me.lblComp.Location = New System.Drawing.Point(78, 175)
        Me.lblComp.Name = "lblComp"
        Me.lblComp.Size = New System.Drawing.Size(44, 13)
        Me.lblComp.TabIndex = 31
        Me.lblComp.Text = "20.0 dB"
        Me.lblComp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCompTitle
        '
        Me.lblCompTitle.AutoSize = True
        Me.lblCompTitle.Location = New System.Drawing.Point(85, 64)
        Me.lblCompTitle.Name = "lblCompTitle"
        Me.lblCompTitle.Size = New System.Drawing.Size(34, 13)
        Me.lblCompTitle.TabIndex = 30
        Me.lblCompTitle.Text = "Comp"
        Me.lblCompTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(23, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Mic"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'sldCompressor
        '
        Me.sldCompressor.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldCompressor, "92")
        Me.HelpProvider.SetHelpNavigator(Me.sldCompressor, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldCompressor.LargeChange = 1
        Me.sldCompressor.Location = New System.Drawing.Point(78, 80)
        Me.sldCompressor.Maximum = 400
        Me.sldCompressor.Minimum = 90
        Me.sldCompressor.Name = "sldCompressor"
        Me.sldCompressor.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldCompressor, True)
        Me.sldCompressor.Size = New System.Drawing.Size(39, 92)
        Me.sldCompressor.TabIndex = 2
        Me.sldCompressor.TickFrequency = 50
        Me.sldCompressor.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.sldCompressor.Value = 90
        '
        'lblMicGain
        '
        Me.lblMicGain.Location = New System.Drawing.Point(21, 175)
        Me.lblMicGain.Name = "lblMicGain"
        Me.lblMicGain.Size = New System.Drawing.Size(27, 13)
        Me.lblMicGain.TabIndex = 27
        Me.lblMicGain.Text = "25"
        Me.lblMicGain.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'sldMicrophoneGain
        '
        Me.sldMicrophoneGain.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldMicrophoneGain, "92")
        Me.HelpProvider.SetHelpNavigator(Me.sldMicrophoneGain, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldMicrophoneGain.LargeChange = 1
        Me.sldMicrophoneGain.Location = New System.Drawing.Point(15, 80)
        Me.sldMicrophoneGain.Maximum = 100
        Me.sldMicrophoneGain.Name = "sldMicrophoneGain"
        Me.sldMicrophoneGain.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldMicrophoneGain, True)
        Me.sldMicrophoneGain.Size = New System.Drawing.Size(39, 92)
        Me.sldMicrophoneGain.TabIndex = 1
        Me.sldMicrophoneGain.TickFrequency = 10
        Me.sldMicrophoneGain.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.sldMicrophoneGain.Value = 40
        '
        'StatusStrip
        '
        Me.HelpProvider.SetHelpKeyword(Me.StatusStrip, "99")
        Me.HelpProvider.SetHelpNavigator(Me.StatusStrip, System.Windows.Forms.HelpNavigator.TopicId)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.StatusModeButton, Me.ModeStatus, Me.StatusTxRX, Me.StatusReceiveSettings, Me.StatusNR, Me.StatusNotch, Me.StatusAGC, Me.ToolStripStatusLabel2, Me.ToolStripSplitButton1, Me.StatusClock, Me.ToolStripStatusLabel3, Me.StatusTune})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 381)
        Me.StatusStrip.Name = "StatusStrip"
        Me.HelpProvider.SetShowHelp(Me.StatusStrip, True)
        Me.StatusStrip.ShowItemToolTips = True
        Me.StatusStrip.Size = New System.Drawing.Size(669, 24)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.TabIndex = 31
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(11, 19)
        Me.ToolStripStatusLabel1.Text = "["
        '
        'StatusModeButton
        '
        Me.StatusModeButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StatusModeButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusXmitOnly, Me.StatusSpaceBar, Me.StatusNoiseGate, Me.StatusReceiveOnly})
        Me.StatusModeButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StatusModeButton.Name = "StatusModeButton"
        Me.StatusModeButton.Size = New System.Drawing.Size(13, 22)
        Me.StatusModeButton.Text = "ToolStripDropDownButton1"
        Me.StatusModeButton.ToolTipText = "Select Equalizer Mode"
        '
        'StatusXmitOnly
        '
        Me.StatusXmitOnly.Name = "StatusXmitOnly"
        Me.StatusXmitOnly.Size = New System.Drawing.Size(131, 22)
        Me.StatusXmitOnly.Tag = "0"
        Me.StatusXmitOnly.Text = "Tx Only"
        '
        'StatusSpaceBar
        '
        Me.StatusSpaceBar.Name = "StatusSpaceBar"
        Me.StatusSpaceBar.Size = New System.Drawing.Size(131, 22)
        Me.StatusSpaceBar.Tag = "1"
        Me.StatusSpaceBar.Text = "Tx / Rx "
        '
        'StatusNoiseGate
        '
        Me.StatusNoiseGate.Name = "StatusNoiseGate"
        Me.StatusNoiseGate.Size = New System.Drawing.Size(131, 22)
        Me.StatusNoiseGate.Tag = "2"
        Me.StatusNoiseGate.Text = "Noise Gate"
        '
        'StatusReceiveOnly
        '
        Me.StatusReceiveOnly.Name = "StatusReceiveOnly"
        Me.StatusReceiveOnly.Size = New System.Drawing.Size(131, 22)
        Me.StatusReceiveOnly.Tag = "3"
        Me.StatusReceiveOnly.Text = "Rx Only"
        '
        'ModeStatus
        '
        Me.ModeStatus.AutoSize = False
        Me.ModeStatus.Name = "ModeStatus"
        Me.ModeStatus.Size = New System.Drawing.Size(115, 19)
        Me.ModeStatus.Text = "Mode - Tx Only  ]"
        Me.ModeStatus.ToolTipText = "Shows Current Equalizer Mode"
        '
        'StatusTxRX
        '
        Me.StatusTxRX.AutoSize = False
        Me.StatusTxRX.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusTxRX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusTxRX.Name = "StatusTxRX"
        Me.StatusTxRX.Size = New System.Drawing.Size(70, 19)
        Me.StatusTxRX.Text = "[ Receive ]"
        Me.StatusTxRX.ToolTipText = "Shows Current RX/TX Satus of Equalizer"
        '
        'StatusReceiveSettings
        '
        Me.StatusReceiveSettings.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusReceiveSettings.DoubleClickEnabled = True
        Me.StatusReceiveSettings.Name = "StatusReceiveSettings"
        Me.StatusReceiveSettings.Size = New System.Drawing.Size(96, 19)
        Me.StatusReceiveSettings.Text = "Receive Settings"
        Me.StatusReceiveSettings.ToolTipText = "Click for Receive Settings"
        '
        'StatusNR
        '
        Me.StatusNR.AutoSize = False
        Me.StatusNR.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusNR.Name = "StatusNR"
        Me.StatusNR.Size = New System.Drawing.Size(70, 19)
        Me.StatusNR.Text = " NR "
        Me.StatusNR.ToolTipText = "Click to Toggle Noise Reduction"
        '
        'StatusNotch
        '
        Me.StatusNotch.AutoSize = False
        Me.StatusNotch.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusNotch.Name = "StatusNotch"
        Me.StatusNotch.Size = New System.Drawing.Size(70, 19)
        Me.StatusNotch.Text = "Notch"
        Me.StatusNotch.ToolTipText = "Click to Toggle Notch Filter"
        '
        'StatusAGC
        '
        Me.StatusAGC.AutoSize = False
        Me.StatusAGC.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusAGC.Name = "StatusAGC"
        Me.StatusAGC.Size = New System.Drawing.Size(70, 19)
        Me.StatusAGC.Text = "AGC"
        Me.StatusAGC.ToolTipText = "Click to Toggle AGC"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(11, 19)
        Me.ToolStripStatusLabel2.Text = "["
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.AutoSize = False
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CwIdentifierSettingsToolStripMenuItem, Me.StatusResetID, Me.ToolStripMenuItem5, Me.StatusOnTime, Me.StatusEveryXmit, Me.StatusNextXmit, Me.StatusOnTens, Me.StatusDisableCwID, Me.ToolStripMenuItem4, Me.StatusIdAfterTransmit, Me.ToolStripMenuItem6})
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(13, 22)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.ToolTipText = "CW Ider Settings"
        '
        'CwIdentifierSettingsToolStripMenuItem
        '
        Me.CwIdentifierSettingsToolStripMenuItem.Name = "CwIdentifierSettingsToolStripMenuItem"
        Me.CwIdentifierSettingsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.CwIdentifierSettingsToolStripMenuItem.Text = "Identifier Settings"
        '
        'StatusResetID
        '
        Me.StatusResetID.Name = "StatusResetID"
        Me.StatusResetID.Size = New System.Drawing.Size(195, 22)
        Me.StatusResetID.Text = "Reset Identifier Time"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(192, 6)
        '
        'StatusOnTime
        '
        Me.StatusOnTime.Name = "StatusOnTime"
        Me.StatusOnTime.Size = New System.Drawing.Size(195, 22)
        Me.StatusOnTime.Text = "On Time"
        '
        'StatusEveryXmit
        '
        Me.StatusEveryXmit.Name = "StatusEveryXmit"
        Me.StatusEveryXmit.Size = New System.Drawing.Size(195, 22)
        Me.StatusEveryXmit.Text = "Every Xmit"
        '
        'StatusNextXmit
        '
        Me.StatusNextXmit.Name = "StatusNextXmit"
        Me.StatusNextXmit.Size = New System.Drawing.Size(195, 22)
        Me.StatusNextXmit.Text = "Next Xmit (< 1 Minute)"
        '
        'StatusOnTens
        '
        Me.StatusOnTens.Name = "StatusOnTens"
        Me.StatusOnTens.Size = New System.Drawing.Size(195, 22)
        Me.StatusOnTens.Text = "On Tens"
        '
        'StatusDisableCwID
        '
        Me.StatusDisableCwID.Name = "StatusDisableCwID"
        Me.StatusDisableCwID.Size = New System.Drawing.Size(195, 22)
        Me.StatusDisableCwID.Text = "Identifier Disabled"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(192, 6)
        '
        'StatusIdAfterTransmit
        '
        Me.StatusIdAfterTransmit.CheckOnClick = True
        Me.StatusIdAfterTransmit.Name = "StatusIdAfterTransmit"
        Me.StatusIdAfterTransmit.Size = New System.Drawing.Size(195, 22)
        Me.StatusIdAfterTransmit.Text = "Id After Transmit"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(192, 6)
        '
        'StatusClock
        '
        Me.StatusClock.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusClock.Name = "StatusClock"
        Me.StatusClock.Size = New System.Drawing.Size(41, 19)
        Me.StatusClock.Text = "Clock"
        Me.StatusClock.ToolTipText = "Time to ID"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(14, 19)
        Me.ToolStripStatusLabel3.Text = " ]"
        '
        'StatusTune
        '
        Me.StatusTune.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusTune.Name = "StatusTune"
        Me.StatusTune.Size = New System.Drawing.Size(44, 19)
        Me.StatusTune.Text = " Tune "
        Me.StatusTune.ToolTipText = "Left Click to Send Tuning Signal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Click for Options" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'grpNoiseGate
        '
        Me.grpNoiseGate.BackColor = System.Drawing.SystemColors.Control
        Me.grpNoiseGate.Controls.Add(Me.sldNoiseGateDelay)
        Me.grpNoiseGate.Controls.Add(Me.lblNoiseGateDelay)
        Me.grpNoiseGate.Controls.Add(Me.lblNoiseGateLevel)
        Me.grpNoiseGate.Controls.Add(Me.Label24)
        Me.grpNoiseGate.Controls.Add(Me.Label23)
        Me.grpNoiseGate.Controls.Add(Me.sldNoiseGateLevel)
        Me.grpNoiseGate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpNoiseGate.Location = New System.Drawing.Point(12, 229)
        Me.grpNoiseGate.Name = "grpNoiseGate"
        Me.grpNoiseGate.Size = New System.Drawing.Size(135, 146)
        Me.grpNoiseGate.TabIndex = 32
        Me.grpNoiseGate.TabStop = False
        Me.grpNoiseGate.Text = "Noise Gate"
        '
        'sldNoiseGateDelay
        '
        Me.sldNoiseGateDelay.BackColor = System.Drawing.SystemColors.Control
        Me.HelpProvider.SetHelpKeyword(Me.sldNoiseGateDelay, "95")
        Me.HelpProvider.SetHelpNavigator(Me.sldNoiseGateDelay, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldNoiseGateDelay.LargeChange = 1
        Me.sldNoiseGateDelay.Location = New System.Drawing.Point(78, 28)
        Me.sldNoiseGateDelay.Maximum = 200
        Me.sldNoiseGateDelay.Minimum = 1
        Me.sldNoiseGateDelay.Name = "sldNoiseGateDelay"
        Me.sldNoiseGateDelay.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldNoiseGateDelay, True)
        Me.sldNoiseGateDelay.Size = New System.Drawing.Size(45, 90)
        Me.sldNoiseGateDelay.TabIndex = 21
        Me.sldNoiseGateDelay.TickFrequency = 20
        Me.sldNoiseGateDelay.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.sldNoiseGateDelay.Value = 1
        '
        'lblNoiseGateDelay
        '
        Me.lblNoiseGateDelay.Location = New System.Drawing.Point(83, 123)
        Me.lblNoiseGateDelay.Name = "lblNoiseGateDelay"
        Me.lblNoiseGateDelay.Size = New System.Drawing.Size(31, 13)
        Me.lblNoiseGateDelay.TabIndex = 4
        Me.lblNoiseGateDelay.Text = "2000"
        Me.lblNoiseGateDelay.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNoiseGateLevel
        '
        Me.lblNoiseGateLevel.Location = New System.Drawing.Point(23, 123)
        Me.lblNoiseGateLevel.Name = "lblNoiseGateLevel"
        Me.lblNoiseGateLevel.Size = New System.Drawing.Size(25, 13)
        Me.lblNoiseGateLevel.TabIndex = 3
        Me.lblNoiseGateLevel.Text = "1000"
        Me.lblNoiseGateLevel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(83, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Delay"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(11, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Level"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'sldNoiseGateLevel
        '
        Me.sldNoiseGateLevel.AutoSize = False
        Me.HelpProvider.SetHelpKeyword(Me.sldNoiseGateLevel, "95")
        Me.HelpProvider.SetHelpNavigator(Me.sldNoiseGateLevel, System.Windows.Forms.HelpNavigator.TopicId)
        Me.sldNoiseGateLevel.LargeChange = 1
        Me.sldNoiseGateLevel.Location = New System.Drawing.Point(17, 28)
        Me.sldNoiseGateLevel.Maximum = 100
        Me.sldNoiseGateLevel.Name = "sldNoiseGateLevel"
        Me.sldNoiseGateLevel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.HelpProvider.SetShowHelp(Me.sldNoiseGateLevel, True)
        Me.sldNoiseGateLevel.Size = New System.Drawing.Size(39, 90)
        Me.sldNoiseGateLevel.TabIndex = 20
        Me.sldNoiseGateLevel.TickFrequency = 10
        Me.sldNoiseGateLevel.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = "Equalizer_Net.chm"
        '
        'CatPort
        '
        Me.CatPort.ReadBufferSize = CAPTURESIZE
        Me.CatPort.WriteBufferSize = CAPTURESIZE
        '
        'ContextMemoryMenu
        '
        Me.ContextMemoryMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearMemoryToolStripMenuItem, Me.RenameMemoryToolStripMenuItem})
        Me.ContextMemoryMenu.Name = "ContextMemoryMenu"
        Me.ContextMemoryMenu.Size = New System.Drawing.Size(175, 48)
        '
        'ClearMemoryToolStripMenuItem
        '
        Me.ClearMemoryToolStripMenuItem.Name = "ClearMemoryToolStripMenuItem"
        Me.ClearMemoryToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ClearMemoryToolStripMenuItem.Text = "Clear Memory"
        '
        'RenameMemoryToolStripMenuItem
        '
        Me.RenameMemoryToolStripMenuItem.Name = "RenameMemoryToolStripMenuItem"
        Me.RenameMemoryToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.RenameMemoryToolStripMenuItem.Text = "Rename Memory..."
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(686, 66)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(253, 301)
        Me.TextBox1.TabIndex = 33
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(669, 405)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.grpNoiseGate)
        Me.Controls.Add(Me.EqGroupBox)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpProvider.SetHelpKeyword(Me, "10")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.mnuTray.ResumeLayout(False)
        Me.EqGroupBox.ResumeLayout(False)
        Me.EqGroupBox.PerformLayout()
        CType(Me.sldNotchDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldTreble, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldBass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldLowPass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldHighPass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEq0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.InOverLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutOverLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldCompressor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldMicrophoneGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.grpNoiseGate.ResumeLayout(False)
        Me.grpNoiseGate.PerformLayout()
        CType(Me.sldNoiseGateDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldNoiseGateLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMemoryMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
