Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.tabEffects = New System.Windows.Forms.TabPage
        Me.lblEffectsStatus = New System.Windows.Forms.Label
        Me.grpEcho = New System.Windows.Forms.GroupBox
        Me.lblEchoWetDry = New System.Windows.Forms.Label
        Me.lblEchoFeedback = New System.Windows.Forms.Label
        Me.lblEchoDelay = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.sldEchoDelay = New System.Windows.Forms.TrackBar
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.sldEchoWetDry = New System.Windows.Forms.TrackBar
        Me.sldEchoFeedback = New System.Windows.Forms.TrackBar
        Me.CheckBoxEcho = New System.Windows.Forms.CheckBox
        Me.grpEffects = New System.Windows.Forms.GroupBox
        Me.chkReverbEnabled = New System.Windows.Forms.CheckBox
        Me.lblReverbInGain = New System.Windows.Forms.Label
        Me.lblReverbTime = New System.Windows.Forms.Label
        Me.lblReverbMix = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.sldInputGain = New System.Windows.Forms.TrackBar
        Me.sldTime = New System.Windows.Forms.TrackBar
        Me.sldMix = New System.Windows.Forms.TrackBar
        Me.tabPrimaryPort = New System.Windows.Forms.TabPage
        Me.chkDisableComm = New System.Windows.Forms.CheckBox
        Me.grpboxPrimarySerialPort = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkSecondPort = New System.Windows.Forms.CheckBox
        Me.grpSecondPort = New System.Windows.Forms.Panel
        Me.cmbSecondPortFrom = New System.Windows.Forms.ComboBox
        Me.cmbSecondPortTo = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmbSecondPort = New System.Windows.Forms.ComboBox
        Me.grpSpeedControls = New System.Windows.Forms.Panel
        Me.cmbDefaultList = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbInterfacePower = New System.Windows.Forms.ComboBox
        Me.lblInterfacePwr = New System.Windows.Forms.Label
        Me.cmbPollingTime = New System.Windows.Forms.ComboBox
        Me.lblPollingTime = New System.Windows.Forms.Label
        Me.cmbFlow = New System.Windows.Forms.ComboBox
        Me.cmbStopBits = New System.Windows.Forms.ComboBox
        Me.cmbDataBits = New System.Windows.Forms.ComboBox
        Me.cmbParity = New System.Windows.Forms.ComboBox
        Me.cmbBaudrate = New System.Windows.Forms.ComboBox
        Me.lblFlow = New System.Windows.Forms.Label
        Me.lblStopBits = New System.Windows.Forms.Label
        Me.lblDataBits = New System.Windows.Forms.Label
        Me.lblParity = New System.Windows.Forms.Label
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.chkUseCATPort = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnDSR = New System.Windows.Forms.RadioButton
        Me.btnCTS = New System.Windows.Forms.RadioButton
        Me.cmdTestTx = New System.Windows.Forms.Button
        Me.txtIcomCiv = New System.Windows.Forms.TextBox
        Me.lblIcomCiv = New System.Windows.Forms.Label
        Me.cmbPrimaryPort = New System.Windows.Forms.ComboBox
        Me.cmbSignalFrom = New System.Windows.Forms.ComboBox
        Me.cmbSignalTo = New System.Windows.Forms.ComboBox
        Me.lblSignalFrom = New System.Windows.Forms.Label
        Me.lblSignalTo = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tabCwIdentifier = New System.Windows.Forms.TabPage
        Me.txtCallSign = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpTuneSignal = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkTunePulse = New System.Windows.Forms.CheckBox
        Me.chkTuneUseTwoTone = New System.Windows.Forms.CheckBox
        Me.chkTuneKeyRadio = New System.Windows.Forms.CheckBox
        Me.grpIdentifierKeyOptions = New System.Windows.Forms.GroupBox
        Me.chkWaitUntilUnkey = New System.Windows.Forms.CheckBox
        Me.btnOnTens = New System.Windows.Forms.RadioButton
        Me.chkCWAfterTransmit = New System.Windows.Forms.CheckBox
        Me.btnDisabled = New System.Windows.Forms.RadioButton
        Me.btnNextTransmit = New System.Windows.Forms.RadioButton
        Me.btnEveryTransmit = New System.Windows.Forms.RadioButton
        Me.btnOnTime = New System.Windows.Forms.RadioButton
        Me.grpboxIdentifier = New System.Windows.Forms.GroupBox
        Me.btnTestCW = New System.Windows.Forms.Button
        Me.lblTone = New System.Windows.Forms.Label
        Me.lblInterval = New System.Windows.Forms.Label
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.lblAudioLevel = New System.Windows.Forms.Label
        Me.sldTone = New System.Windows.Forms.TrackBar
        Me.sldInterval = New System.Windows.Forms.TrackBar
        Me.sldSpeed = New System.Windows.Forms.TrackBar
        Me.sldAudioLevel = New System.Windows.Forms.TrackBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabCatPort = New System.Windows.Forms.TabPage
        Me.grpboxCATSerialPort = New System.Windows.Forms.GroupBox
        Me.chkListenDtr = New System.Windows.Forms.CheckBox
        Me.cmbCATPriority = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbCatPolling = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblCatport = New System.Windows.Forms.Label
        Me.lblError = New System.Windows.Forms.Label
        Me.lstPorts = New System.Windows.Forms.ListBox
        Me.chkUseCatKeying = New System.Windows.Forms.CheckBox
        Me.cmdFindPairedPorts = New System.Windows.Forms.Button
        Me.lblPairPorts = New System.Windows.Forms.Label
        Me.txtCatCivAddress = New System.Windows.Forms.TextBox
        Me.lblCatCivAddress = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbCatTxSignal = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbCatPort = New System.Windows.Forms.ComboBox
        Me.TabMisc = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkGateLevelRange = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkBallonTips = New System.Windows.Forms.CheckBox
        Me.grpSpaceBarOptions = New System.Windows.Forms.GroupBox
        Me.chkDisplaySmallSpaceBar = New System.Windows.Forms.CheckBox
        Me.btnHoldDown = New System.Windows.Forms.RadioButton
        Me.btnToggle = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbSpaceBarKey = New System.Windows.Forms.ComboBox
        Me.grpPttDelayHang = New System.Windows.Forms.GroupBox
        Me.chkCTSRTSsame = New System.Windows.Forms.CheckBox
        Me.chkApplyDelay = New System.Windows.Forms.CheckBox
        Me.lblPttHang = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblPttDelay = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.sldPttHang = New System.Windows.Forms.TrackBar
        Me.sldPttDelay = New System.Windows.Forms.TrackBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblInputGate = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.sldInputGate = New System.Windows.Forms.TrackBar
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOkay = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.cmdApply = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tabEffects.SuspendLayout()
        Me.grpEcho.SuspendLayout()
        CType(Me.sldEchoDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEchoWetDry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldEchoFeedback, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEffects.SuspendLayout()
        CType(Me.sldInputGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldMix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPrimaryPort.SuspendLayout()
        Me.grpboxPrimarySerialPort.SuspendLayout()
        Me.grpSecondPort.SuspendLayout()
        Me.grpSpeedControls.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabCwIdentifier.SuspendLayout()
        Me.grpTuneSignal.SuspendLayout()
        Me.grpIdentifierKeyOptions.SuspendLayout()
        Me.grpboxIdentifier.SuspendLayout()
        CType(Me.sldTone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldAudioLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabCatPort.SuspendLayout()
        Me.grpboxCATSerialPort.SuspendLayout()
        Me.TabMisc.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpSpaceBarOptions.SuspendLayout()
        Me.grpPttDelayHang.SuspendLayout()
        CType(Me.sldPttHang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldPttDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sldInputGate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabEffects
        '
        Me.tabEffects.BackColor = System.Drawing.SystemColors.Control
        Me.tabEffects.Controls.Add(Me.lblEffectsStatus)
        Me.tabEffects.Controls.Add(Me.grpEcho)
        Me.tabEffects.Controls.Add(Me.grpEffects)
        Me.tabEffects.Location = New System.Drawing.Point(4, 22)
        Me.tabEffects.Name = "tabEffects"
        Me.tabEffects.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEffects.Size = New System.Drawing.Size(455, 440)
        Me.tabEffects.TabIndex = 5
        Me.tabEffects.Text = "Effects Processor"
        '
        'lblEffectsStatus
        '
        Me.lblEffectsStatus.Location = New System.Drawing.Point(22, 396)
        Me.lblEffectsStatus.Name = "lblEffectsStatus"
        Me.lblEffectsStatus.Size = New System.Drawing.Size(403, 41)
        Me.lblEffectsStatus.TabIndex = 2
        Me.lblEffectsStatus.Text = "Label24"
        '
        'grpEcho
        '
        Me.grpEcho.Controls.Add(Me.lblEchoWetDry)
        Me.grpEcho.Controls.Add(Me.lblEchoFeedback)
        Me.grpEcho.Controls.Add(Me.lblEchoDelay)
        Me.grpEcho.Controls.Add(Me.Label26)
        Me.grpEcho.Controls.Add(Me.sldEchoDelay)
        Me.grpEcho.Controls.Add(Me.Label25)
        Me.grpEcho.Controls.Add(Me.Label24)
        Me.grpEcho.Controls.Add(Me.sldEchoWetDry)
        Me.grpEcho.Controls.Add(Me.sldEchoFeedback)
        Me.grpEcho.Controls.Add(Me.CheckBoxEcho)
        Me.grpEcho.Location = New System.Drawing.Point(25, 212)
        Me.grpEcho.Name = "grpEcho"
        Me.grpEcho.Size = New System.Drawing.Size(400, 178)
        Me.grpEcho.TabIndex = 1
        Me.grpEcho.TabStop = False
        Me.grpEcho.Text = "Effects Processor Echo (Changes take Effect Immediately)"
        '
        'lblEchoWetDry
        '
        Me.lblEchoWetDry.AutoSize = True
        Me.lblEchoWetDry.Location = New System.Drawing.Point(316, 148)
        Me.lblEchoWetDry.Name = "lblEchoWetDry"
        Me.lblEchoWetDry.Size = New System.Drawing.Size(45, 13)
        Me.lblEchoWetDry.TabIndex = 9
        Me.lblEchoWetDry.Text = "Label29"
        '
        'lblEchoFeedback
        '
        Me.lblEchoFeedback.AutoSize = True
        Me.lblEchoFeedback.Location = New System.Drawing.Point(316, 103)
        Me.lblEchoFeedback.Name = "lblEchoFeedback"
        Me.lblEchoFeedback.Size = New System.Drawing.Size(45, 13)
        Me.lblEchoFeedback.TabIndex = 8
        Me.lblEchoFeedback.Text = "Label28"
        '
        'lblEchoDelay
        '
        Me.lblEchoDelay.AutoSize = True
        Me.lblEchoDelay.Location = New System.Drawing.Point(316, 52)
        Me.lblEchoDelay.Name = "lblEchoDelay"
        Me.lblEchoDelay.Size = New System.Drawing.Size(45, 13)
        Me.lblEchoDelay.TabIndex = 7
        Me.lblEchoDelay.Text = "Label27"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(43, 52)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Delay : "
        '
        'sldEchoDelay
        '
        Me.sldEchoDelay.AutoSize = False
        Me.sldEchoDelay.Location = New System.Drawing.Point(86, 47)
        Me.sldEchoDelay.Maximum = 2000
        Me.sldEchoDelay.Minimum = 1
        Me.sldEchoDelay.Name = "sldEchoDelay"
        Me.sldEchoDelay.Size = New System.Drawing.Size(224, 32)
        Me.sldEchoDelay.TabIndex = 5
        Me.sldEchoDelay.TickFrequency = 200
        Me.sldEchoDelay.Value = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 148)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Wet/Dry Mix : "
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(21, 103)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "FeedBack : "
        '
        'sldEchoWetDry
        '
        Me.sldEchoWetDry.AutoSize = False
        Me.sldEchoWetDry.Location = New System.Drawing.Point(86, 144)
        Me.sldEchoWetDry.Maximum = 100
        Me.sldEchoWetDry.Name = "sldEchoWetDry"
        Me.sldEchoWetDry.Size = New System.Drawing.Size(224, 25)
        Me.sldEchoWetDry.TabIndex = 2
        Me.sldEchoWetDry.TickFrequency = 10
        Me.sldEchoWetDry.Value = 1
        '
        'sldEchoFeedback
        '
        Me.sldEchoFeedback.AutoSize = False
        Me.sldEchoFeedback.Location = New System.Drawing.Point(86, 98)
        Me.sldEchoFeedback.Maximum = 100
        Me.sldEchoFeedback.Name = "sldEchoFeedback"
        Me.sldEchoFeedback.Size = New System.Drawing.Size(224, 25)
        Me.sldEchoFeedback.TabIndex = 1
        Me.sldEchoFeedback.TickFrequency = 10
        Me.sldEchoFeedback.Value = 1
        '
        'CheckBoxEcho
        '
        Me.CheckBoxEcho.AutoSize = True
        Me.CheckBoxEcho.Location = New System.Drawing.Point(17, 26)
        Me.CheckBoxEcho.Name = "CheckBoxEcho"
        Me.CheckBoxEcho.Size = New System.Drawing.Size(93, 17)
        Me.CheckBoxEcho.TabIndex = 0
        Me.CheckBoxEcho.Text = "Echo Enabled"
        Me.CheckBoxEcho.UseVisualStyleBackColor = True
        '
        'grpEffects
        '
        Me.grpEffects.Controls.Add(Me.chkReverbEnabled)
        Me.grpEffects.Controls.Add(Me.lblReverbInGain)
        Me.grpEffects.Controls.Add(Me.lblReverbTime)
        Me.grpEffects.Controls.Add(Me.lblReverbMix)
        Me.grpEffects.Controls.Add(Me.Label9)
        Me.grpEffects.Controls.Add(Me.Label8)
        Me.grpEffects.Controls.Add(Me.Label7)
        Me.grpEffects.Controls.Add(Me.sldInputGain)
        Me.grpEffects.Controls.Add(Me.sldTime)
        Me.grpEffects.Controls.Add(Me.sldMix)
        Me.grpEffects.Location = New System.Drawing.Point(25, 38)
        Me.grpEffects.Name = "grpEffects"
        Me.grpEffects.Size = New System.Drawing.Size(400, 168)
        Me.grpEffects.TabIndex = 0
        Me.grpEffects.TabStop = False
        Me.grpEffects.Text = "Effects Processor Reverb (Changes take Effect Immediately)"
        '
        'chkReverbEnabled
        '
        Me.chkReverbEnabled.AutoSize = True
        Me.chkReverbEnabled.Location = New System.Drawing.Point(17, 19)
        Me.chkReverbEnabled.Name = "chkReverbEnabled"
        Me.chkReverbEnabled.Size = New System.Drawing.Size(103, 17)
        Me.chkReverbEnabled.TabIndex = 44
        Me.chkReverbEnabled.Text = "Reverb Enabled"
        Me.chkReverbEnabled.UseVisualStyleBackColor = True
        '
        'lblReverbInGain
        '
        Me.lblReverbInGain.AutoSize = True
        Me.lblReverbInGain.Location = New System.Drawing.Point(316, 141)
        Me.lblReverbInGain.Name = "lblReverbInGain"
        Me.lblReverbInGain.Size = New System.Drawing.Size(45, 13)
        Me.lblReverbInGain.TabIndex = 8
        Me.lblReverbInGain.Text = "Label12"
        '
        'lblReverbTime
        '
        Me.lblReverbTime.AutoSize = True
        Me.lblReverbTime.Location = New System.Drawing.Point(316, 95)
        Me.lblReverbTime.Name = "lblReverbTime"
        Me.lblReverbTime.Size = New System.Drawing.Size(45, 13)
        Me.lblReverbTime.TabIndex = 7
        Me.lblReverbTime.Text = "Label11"
        '
        'lblReverbMix
        '
        Me.lblReverbMix.AutoSize = True
        Me.lblReverbMix.Location = New System.Drawing.Point(316, 52)
        Me.lblReverbMix.Name = "lblReverbMix"
        Me.lblReverbMix.Size = New System.Drawing.Size(45, 13)
        Me.lblReverbMix.TabIndex = 6
        Me.lblReverbMix.Text = "Label10"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Input Gain :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Reverb Time :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Reverb Mix :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'sldInputGain
        '
        Me.sldInputGain.AutoSize = False
        Me.sldInputGain.LargeChange = 1
        Me.sldInputGain.Location = New System.Drawing.Point(86, 135)
        Me.sldInputGain.Maximum = 0
        Me.sldInputGain.Minimum = -96
        Me.sldInputGain.Name = "sldInputGain"
        Me.sldInputGain.Size = New System.Drawing.Size(224, 25)
        Me.sldInputGain.TabIndex = 47
        Me.sldInputGain.TickFrequency = 10
        Me.sldInputGain.Value = -96
        '
        'sldTime
        '
        Me.sldTime.AutoSize = False
        Me.sldTime.LargeChange = 1
        Me.sldTime.Location = New System.Drawing.Point(86, 89)
        Me.sldTime.Maximum = 500
        Me.sldTime.Minimum = 1
        Me.sldTime.Name = "sldTime"
        Me.sldTime.Size = New System.Drawing.Size(224, 25)
        Me.sldTime.TabIndex = 46
        Me.sldTime.TickFrequency = 50
        Me.sldTime.Value = 1
        '
        'sldMix
        '
        Me.sldMix.AutoSize = False
        Me.sldMix.LargeChange = 1
        Me.sldMix.Location = New System.Drawing.Point(86, 46)
        Me.sldMix.Maximum = 0
        Me.sldMix.Minimum = -96
        Me.sldMix.Name = "sldMix"
        Me.sldMix.Size = New System.Drawing.Size(224, 25)
        Me.sldMix.TabIndex = 45
        Me.sldMix.TickFrequency = 10
        Me.sldMix.Value = -96
        '
        'tabPrimaryPort
        '
        Me.tabPrimaryPort.BackColor = System.Drawing.SystemColors.Control
        Me.tabPrimaryPort.Controls.Add(Me.chkDisableComm)
        Me.tabPrimaryPort.Controls.Add(Me.grpboxPrimarySerialPort)
        Me.tabPrimaryPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabPrimaryPort.Location = New System.Drawing.Point(4, 22)
        Me.tabPrimaryPort.Name = "tabPrimaryPort"
        Me.tabPrimaryPort.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPrimaryPort.Size = New System.Drawing.Size(455, 440)
        Me.tabPrimaryPort.TabIndex = 1
        Me.tabPrimaryPort.Text = "Primary Serial Port"
        '
        'chkDisableComm
        '
        Me.chkDisableComm.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDisableComm.Location = New System.Drawing.Point(34, 16)
        Me.chkDisableComm.Name = "chkDisableComm"
        Me.chkDisableComm.Size = New System.Drawing.Size(304, 36)
        Me.chkDisableComm.TabIndex = 1
        Me.chkDisableComm.Text = "Testing Text Alingngment"
        Me.chkDisableComm.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkDisableComm.UseVisualStyleBackColor = True
        '
        'grpboxPrimarySerialPort
        '
        Me.grpboxPrimarySerialPort.Controls.Add(Me.Button1)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.chkSecondPort)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.grpSecondPort)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.grpSpeedControls)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.chkUseCATPort)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.Panel1)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.cmdTestTx)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.txtIcomCiv)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.lblIcomCiv)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.cmbPrimaryPort)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.cmbSignalFrom)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.cmbSignalTo)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.lblSignalFrom)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.lblSignalTo)
        Me.grpboxPrimarySerialPort.Controls.Add(Me.Label6)
        Me.grpboxPrimarySerialPort.Location = New System.Drawing.Point(21, 58)
        Me.grpboxPrimarySerialPort.Name = "grpboxPrimarySerialPort"
        Me.grpboxPrimarySerialPort.Size = New System.Drawing.Size(423, 365)
        Me.grpboxPrimarySerialPort.TabIndex = 23
        Me.grpboxPrimarySerialPort.TabStop = False
        Me.grpboxPrimarySerialPort.Text = "Primary Serial Port (Click Apply for Changes to take Effect)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(337, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 56
        Me.Button1.Text = "Find Radio"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkSecondPort
        '
        Me.chkSecondPort.AutoSize = True
        Me.chkSecondPort.Location = New System.Drawing.Point(24, 301)
        Me.chkSecondPort.Name = "chkSecondPort"
        Me.chkSecondPort.Size = New System.Drawing.Size(291, 17)
        Me.chkSecondPort.TabIndex = 16
        Me.chkSecondPort.Text = "Use Auxiliary / PTT Serial Port (See Help File for Details)"
        Me.chkSecondPort.UseVisualStyleBackColor = True
        '
        'grpSecondPort
        '
        Me.grpSecondPort.Controls.Add(Me.cmbSecondPortFrom)
        Me.grpSecondPort.Controls.Add(Me.cmbSecondPortTo)
        Me.grpSecondPort.Controls.Add(Me.Label20)
        Me.grpSecondPort.Controls.Add(Me.Label19)
        Me.grpSecondPort.Controls.Add(Me.Label18)
        Me.grpSecondPort.Controls.Add(Me.cmbSecondPort)
        Me.grpSecondPort.Location = New System.Drawing.Point(6, 329)
        Me.grpSecondPort.Name = "grpSecondPort"
        Me.grpSecondPort.Size = New System.Drawing.Size(411, 30)
        Me.grpSecondPort.TabIndex = 55
        '
        'cmbSecondPortFrom
        '
        Me.cmbSecondPortFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecondPortFrom.FormattingEnabled = True
        Me.cmbSecondPortFrom.Items.AddRange(New Object() {"CTS", "DSR", "CTS or DSR"})
        Me.cmbSecondPortFrom.Location = New System.Drawing.Point(343, 3)
        Me.cmbSecondPortFrom.Name = "cmbSecondPortFrom"
        Me.cmbSecondPortFrom.Size = New System.Drawing.Size(65, 21)
        Me.cmbSecondPortFrom.TabIndex = 19
        '
        'cmbSecondPortTo
        '
        Me.cmbSecondPortTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecondPortTo.FormattingEnabled = True
        Me.cmbSecondPortTo.Items.AddRange(New Object() {"RTS", "DTR", "RTS & DTR", "RTS - PWR"})
        Me.cmbSecondPortTo.Location = New System.Drawing.Point(178, 3)
        Me.cmbSecondPortTo.Name = "cmbSecondPortTo"
        Me.cmbSecondPortTo.Size = New System.Drawing.Size(80, 21)
        Me.cmbSecondPortTo.TabIndex = 18
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(269, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Signal From :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(117, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Signal To:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Port :"
        '
        'cmbSecondPort
        '
        Me.cmbSecondPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecondPort.FormattingEnabled = True
        Me.cmbSecondPort.Location = New System.Drawing.Point(42, 3)
        Me.cmbSecondPort.Name = "cmbSecondPort"
        Me.cmbSecondPort.Size = New System.Drawing.Size(65, 21)
        Me.cmbSecondPort.TabIndex = 17
        '
        'grpSpeedControls
        '
        Me.grpSpeedControls.Controls.Add(Me.cmbDefaultList)
        Me.grpSpeedControls.Controls.Add(Me.Label22)
        Me.grpSpeedControls.Controls.Add(Me.cmbInterfacePower)
        Me.grpSpeedControls.Controls.Add(Me.lblInterfacePwr)
        Me.grpSpeedControls.Controls.Add(Me.cmbPollingTime)
        Me.grpSpeedControls.Controls.Add(Me.lblPollingTime)
        Me.grpSpeedControls.Controls.Add(Me.cmbFlow)
        Me.grpSpeedControls.Controls.Add(Me.cmbStopBits)
        Me.grpSpeedControls.Controls.Add(Me.cmbDataBits)
        Me.grpSpeedControls.Controls.Add(Me.cmbParity)
        Me.grpSpeedControls.Controls.Add(Me.cmbBaudrate)
        Me.grpSpeedControls.Controls.Add(Me.lblFlow)
        Me.grpSpeedControls.Controls.Add(Me.lblStopBits)
        Me.grpSpeedControls.Controls.Add(Me.lblDataBits)
        Me.grpSpeedControls.Controls.Add(Me.lblParity)
        Me.grpSpeedControls.Controls.Add(Me.lblBaudRate)
        Me.grpSpeedControls.Location = New System.Drawing.Point(13, 130)
        Me.grpSpeedControls.Name = "grpSpeedControls"
        Me.grpSpeedControls.Size = New System.Drawing.Size(400, 134)
        Me.grpSpeedControls.TabIndex = 7
        '
        'cmbDefaultList
        '
        Me.cmbDefaultList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultList.FormattingEnabled = True
        Me.cmbDefaultList.Location = New System.Drawing.Point(283, 108)
        Me.cmbDefaultList.Name = "cmbDefaultList"
        Me.cmbDefaultList.Size = New System.Drawing.Size(94, 21)
        Me.cmbDefaultList.TabIndex = 50
        Me.cmbDefaultList.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(202, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 13)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Port Defaults : "
        Me.Label22.Visible = False
        '
        'cmbInterfacePower
        '
        Me.cmbInterfacePower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInterfacePower.FormattingEnabled = True
        Me.cmbInterfacePower.Items.AddRange(New Object() {"None", "RTS", "DTR", "RTS & DTR"})
        Me.cmbInterfacePower.Location = New System.Drawing.Point(283, 77)
        Me.cmbInterfacePower.Name = "cmbInterfacePower"
        Me.cmbInterfacePower.Size = New System.Drawing.Size(94, 21)
        Me.cmbInterfacePower.TabIndex = 14
        '
        'lblInterfacePwr
        '
        Me.lblInterfacePwr.AutoSize = True
        Me.lblInterfacePwr.Location = New System.Drawing.Point(216, 80)
        Me.lblInterfacePwr.Name = "lblInterfacePwr"
        Me.lblInterfacePwr.Size = New System.Drawing.Size(61, 13)
        Me.lblInterfacePwr.TabIndex = 48
        Me.lblInterfacePwr.Text = "Cable Pwr :"
        '
        'cmbPollingTime
        '
        Me.cmbPollingTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPollingTime.FormattingEnabled = True
        Me.cmbPollingTime.Items.AddRange(New Object() {"100", "200", "300", "400", "500"})
        Me.cmbPollingTime.Location = New System.Drawing.Point(92, 108)
        Me.cmbPollingTime.Name = "cmbPollingTime"
        Me.cmbPollingTime.Size = New System.Drawing.Size(94, 21)
        Me.cmbPollingTime.TabIndex = 8
        '
        'lblPollingTime
        '
        Me.lblPollingTime.AutoSize = True
        Me.lblPollingTime.Location = New System.Drawing.Point(16, 111)
        Me.lblPollingTime.Name = "lblPollingTime"
        Me.lblPollingTime.Size = New System.Drawing.Size(70, 13)
        Me.lblPollingTime.TabIndex = 43
        Me.lblPollingTime.Text = "Polling Time :"
        '
        'cmbFlow
        '
        Me.cmbFlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFlow.FormattingEnabled = True
        Me.cmbFlow.Items.AddRange(New Object() {"None", "RTS/CTS"})
        Me.cmbFlow.Location = New System.Drawing.Point(93, 76)
        Me.cmbFlow.Name = "cmbFlow"
        Me.cmbFlow.Size = New System.Drawing.Size(93, 21)
        Me.cmbFlow.TabIndex = 13
        '
        'cmbStopBits
        '
        Me.cmbStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStopBits.FormattingEnabled = True
        Me.cmbStopBits.Items.AddRange(New Object() {"1", "2", "1.5"})
        Me.cmbStopBits.Location = New System.Drawing.Point(283, 42)
        Me.cmbStopBits.Name = "cmbStopBits"
        Me.cmbStopBits.Size = New System.Drawing.Size(94, 21)
        Me.cmbStopBits.TabIndex = 12
        '
        'cmbDataBits
        '
        Me.cmbDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataBits.FormattingEnabled = True
        Me.cmbDataBits.Items.AddRange(New Object() {"7", "8"})
        Me.cmbDataBits.Location = New System.Drawing.Point(283, 6)
        Me.cmbDataBits.Name = "cmbDataBits"
        Me.cmbDataBits.Size = New System.Drawing.Size(94, 21)
        Me.cmbDataBits.TabIndex = 10
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.cmbParity.Location = New System.Drawing.Point(93, 42)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(93, 21)
        Me.cmbParity.TabIndex = 11
        '
        'cmbBaudrate
        '
        Me.cmbBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudrate.FormattingEnabled = True
        Me.cmbBaudrate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudrate.Location = New System.Drawing.Point(93, 6)
        Me.cmbBaudrate.Name = "cmbBaudrate"
        Me.cmbBaudrate.Size = New System.Drawing.Size(93, 21)
        Me.cmbBaudrate.TabIndex = 9
        '
        'lblFlow
        '
        Me.lblFlow.AutoSize = True
        Me.lblFlow.Location = New System.Drawing.Point(52, 80)
        Me.lblFlow.Name = "lblFlow"
        Me.lblFlow.Size = New System.Drawing.Size(35, 13)
        Me.lblFlow.TabIndex = 30
        Me.lblFlow.Text = "Flow :"
        '
        'lblStopBits
        '
        Me.lblStopBits.AutoSize = True
        Me.lblStopBits.Location = New System.Drawing.Point(224, 45)
        Me.lblStopBits.Name = "lblStopBits"
        Me.lblStopBits.Size = New System.Drawing.Size(55, 13)
        Me.lblStopBits.TabIndex = 29
        Me.lblStopBits.Text = "Stop Bits :"
        '
        'lblDataBits
        '
        Me.lblDataBits.AutoSize = True
        Me.lblDataBits.Location = New System.Drawing.Point(221, 9)
        Me.lblDataBits.Name = "lblDataBits"
        Me.lblDataBits.Size = New System.Drawing.Size(56, 13)
        Me.lblDataBits.TabIndex = 28
        Me.lblDataBits.Text = "Data Bits :"
        '
        'lblParity
        '
        Me.lblParity.AutoSize = True
        Me.lblParity.Location = New System.Drawing.Point(48, 46)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(39, 13)
        Me.lblParity.TabIndex = 27
        Me.lblParity.Text = "Parity :"
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(23, 9)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(64, 13)
        Me.lblBaudRate.TabIndex = 26
        Me.lblBaudRate.Text = "Baud Rate :"
        '
        'chkUseCATPort
        '
        Me.chkUseCATPort.AutoSize = True
        Me.chkUseCATPort.Location = New System.Drawing.Point(24, 278)
        Me.chkUseCATPort.Name = "chkUseCATPort"
        Me.chkUseCATPort.Size = New System.Drawing.Size(164, 17)
        Me.chkUseCATPort.TabIndex = 15
        Me.chkUseCATPort.Text = "I will be using a CAT Program"
        Me.chkUseCATPort.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDSR)
        Me.Panel1.Controls.Add(Me.btnCTS)
        Me.Panel1.Location = New System.Drawing.Point(239, 97)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(127, 25)
        Me.Panel1.TabIndex = 42
        '
        'btnDSR
        '
        Me.btnDSR.AutoCheck = False
        Me.btnDSR.AutoSize = True
        Me.btnDSR.Location = New System.Drawing.Point(76, 4)
        Me.btnDSR.Name = "btnDSR"
        Me.btnDSR.Size = New System.Drawing.Size(48, 17)
        Me.btnDSR.TabIndex = 1
        Me.btnDSR.Text = "DSR"
        Me.btnDSR.UseVisualStyleBackColor = True
        '
        'btnCTS
        '
        Me.btnCTS.AutoCheck = False
        Me.btnCTS.AutoSize = True
        Me.btnCTS.Location = New System.Drawing.Point(9, 4)
        Me.btnCTS.Name = "btnCTS"
        Me.btnCTS.Size = New System.Drawing.Size(46, 17)
        Me.btnCTS.TabIndex = 0
        Me.btnCTS.Text = "CTS"
        Me.btnCTS.UseVisualStyleBackColor = True
        '
        'cmdTestTx
        '
        Me.cmdTestTx.Location = New System.Drawing.Point(239, 27)
        Me.cmdTestTx.Name = "cmdTestTx"
        Me.cmdTestTx.Size = New System.Drawing.Size(78, 21)
        Me.cmdTestTx.TabIndex = 3
        Me.cmdTestTx.Text = "Test Tx"
        Me.cmdTestTx.UseVisualStyleBackColor = True
        '
        'txtIcomCiv
        '
        Me.txtIcomCiv.Location = New System.Drawing.Point(323, 65)
        Me.txtIcomCiv.MaxLength = 2
        Me.txtIcomCiv.Name = "txtIcomCiv"
        Me.txtIcomCiv.Size = New System.Drawing.Size(34, 20)
        Me.txtIcomCiv.TabIndex = 5
        '
        'lblIcomCiv
        '
        Me.lblIcomCiv.AutoSize = True
        Me.lblIcomCiv.Location = New System.Drawing.Point(236, 67)
        Me.lblIcomCiv.Name = "lblIcomCiv"
        Me.lblIcomCiv.Size = New System.Drawing.Size(81, 13)
        Me.lblIcomCiv.TabIndex = 39
        Me.lblIcomCiv.Text = "Icom CIV Addr :"
        '
        'cmbPrimaryPort
        '
        Me.cmbPrimaryPort.DropDownHeight = 200
        Me.cmbPrimaryPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrimaryPort.FormattingEnabled = True
        Me.cmbPrimaryPort.IntegralHeight = False
        Me.cmbPrimaryPort.Location = New System.Drawing.Point(105, 28)
        Me.cmbPrimaryPort.Name = "cmbPrimaryPort"
        Me.cmbPrimaryPort.Size = New System.Drawing.Size(94, 21)
        Me.cmbPrimaryPort.TabIndex = 2
        '
        'cmbSignalFrom
        '
        Me.cmbSignalFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSignalFrom.FormattingEnabled = True
        Me.cmbSignalFrom.Items.AddRange(New Object() {"CTS", "DSR", "CTS or DSR", "None"})
        Me.cmbSignalFrom.Location = New System.Drawing.Point(105, 100)
        Me.cmbSignalFrom.Name = "cmbSignalFrom"
        Me.cmbSignalFrom.Size = New System.Drawing.Size(94, 21)
        Me.cmbSignalFrom.TabIndex = 6
        '
        'cmbSignalTo
        '
        Me.cmbSignalTo.DropDownHeight = 300
        Me.cmbSignalTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSignalTo.FormattingEnabled = True
        Me.cmbSignalTo.IntegralHeight = False
        Me.cmbSignalTo.Location = New System.Drawing.Point(105, 64)
        Me.cmbSignalTo.Name = "cmbSignalTo"
        Me.cmbSignalTo.Size = New System.Drawing.Size(94, 21)
        Me.cmbSignalTo.TabIndex = 4
        '
        'lblSignalFrom
        '
        Me.lblSignalFrom.AutoSize = True
        Me.lblSignalFrom.Location = New System.Drawing.Point(31, 103)
        Me.lblSignalFrom.Name = "lblSignalFrom"
        Me.lblSignalFrom.Size = New System.Drawing.Size(68, 13)
        Me.lblSignalFrom.TabIndex = 25
        Me.lblSignalFrom.Text = "Signal From :"
        '
        'lblSignalTo
        '
        Me.lblSignalTo.AutoSize = True
        Me.lblSignalTo.Location = New System.Drawing.Point(4, 68)
        Me.lblSignalTo.Name = "lblSignalTo"
        Me.lblSignalTo.Size = New System.Drawing.Size(95, 13)
        Me.lblSignalTo.TabIndex = 24
        Me.lblSignalTo.Text = "Signal To (Radio) :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Primary Serial Port :"
        '
        'tabCwIdentifier
        '
        Me.tabCwIdentifier.BackColor = System.Drawing.SystemColors.Control
        Me.tabCwIdentifier.Controls.Add(Me.txtCallSign)
        Me.tabCwIdentifier.Controls.Add(Me.Label1)
        Me.tabCwIdentifier.Controls.Add(Me.grpTuneSignal)
        Me.tabCwIdentifier.Controls.Add(Me.grpIdentifierKeyOptions)
        Me.tabCwIdentifier.Controls.Add(Me.grpboxIdentifier)
        Me.tabCwIdentifier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCwIdentifier.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tabCwIdentifier.Location = New System.Drawing.Point(4, 22)
        Me.tabCwIdentifier.Name = "tabCwIdentifier"
        Me.tabCwIdentifier.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCwIdentifier.Size = New System.Drawing.Size(455, 440)
        Me.tabCwIdentifier.TabIndex = 0
        Me.tabCwIdentifier.Text = "CW Indentifier"
        '
        'txtCallSign
        '
        Me.txtCallSign.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCallSign.Location = New System.Drawing.Point(137, 22)
        Me.txtCallSign.MaxLength = 12
        Me.txtCallSign.Name = "txtCallSign"
        Me.txtCallSign.Size = New System.Drawing.Size(100, 20)
        Me.txtCallSign.TabIndex = 23
        Me.txtCallSign.Text = "YOUR CALLSIGN"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(82, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Callsign :"
        '
        'grpTuneSignal
        '
        Me.grpTuneSignal.Controls.Add(Me.Label23)
        Me.grpTuneSignal.Controls.Add(Me.chkTunePulse)
        Me.grpTuneSignal.Controls.Add(Me.chkTuneUseTwoTone)
        Me.grpTuneSignal.Controls.Add(Me.chkTuneKeyRadio)
        Me.grpTuneSignal.Location = New System.Drawing.Point(42, 330)
        Me.grpTuneSignal.Name = "grpTuneSignal"
        Me.grpTuneSignal.Size = New System.Drawing.Size(388, 86)
        Me.grpTuneSignal.TabIndex = 3
        Me.grpTuneSignal.TabStop = False
        Me.grpTuneSignal.Text = "Tuning Signal Options"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(94, 58)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(200, 13)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "To Activate click on ""Tune"" in status bar"
        '
        'chkTunePulse
        '
        Me.chkTunePulse.AutoSize = True
        Me.chkTunePulse.Location = New System.Drawing.Point(292, 25)
        Me.chkTunePulse.Name = "chkTunePulse"
        Me.chkTunePulse.Size = New System.Drawing.Size(55, 17)
        Me.chkTunePulse.TabIndex = 34
        Me.chkTunePulse.Text = "Pulser"
        Me.chkTunePulse.UseVisualStyleBackColor = True
        '
        'chkTuneUseTwoTone
        '
        Me.chkTuneUseTwoTone.AutoSize = True
        Me.chkTuneUseTwoTone.Location = New System.Drawing.Point(161, 25)
        Me.chkTuneUseTwoTone.Name = "chkTuneUseTwoTone"
        Me.chkTuneUseTwoTone.Size = New System.Drawing.Size(75, 17)
        Me.chkTuneUseTwoTone.TabIndex = 33
        Me.chkTuneUseTwoTone.Text = "Two Tone"
        Me.chkTuneUseTwoTone.UseVisualStyleBackColor = True
        '
        'chkTuneKeyRadio
        '
        Me.chkTuneKeyRadio.AutoSize = True
        Me.chkTuneKeyRadio.Location = New System.Drawing.Point(42, 25)
        Me.chkTuneKeyRadio.Name = "chkTuneKeyRadio"
        Me.chkTuneKeyRadio.Size = New System.Drawing.Size(75, 17)
        Me.chkTuneKeyRadio.TabIndex = 32
        Me.chkTuneKeyRadio.Text = "Key Radio"
        Me.chkTuneKeyRadio.UseVisualStyleBackColor = True
        '
        'grpIdentifierKeyOptions
        '
        Me.grpIdentifierKeyOptions.Controls.Add(Me.chkWaitUntilUnkey)
        Me.grpIdentifierKeyOptions.Controls.Add(Me.btnOnTens)
        Me.grpIdentifierKeyOptions.Controls.Add(Me.chkCWAfterTransmit)
        Me.grpIdentifierKeyOptions.Controls.Add(Me.btnDisabled)
        Me.grpIdentifierKeyOptions.Controls.Add(Me.btnNextTransmit)
        Me.grpIdentifierKeyOptions.Controls.Add(Me.btnEveryTransmit)
        Me.grpIdentifierKeyOptions.Controls.Add(Me.btnOnTime)
        Me.grpIdentifierKeyOptions.Location = New System.Drawing.Point(42, 252)
        Me.grpIdentifierKeyOptions.Name = "grpIdentifierKeyOptions"
        Me.grpIdentifierKeyOptions.Size = New System.Drawing.Size(388, 72)
        Me.grpIdentifierKeyOptions.TabIndex = 2
        Me.grpIdentifierKeyOptions.TabStop = False
        Me.grpIdentifierKeyOptions.Text = "Radio Keying Options"
        '
        'chkWaitUntilUnkey
        '
        Me.chkWaitUntilUnkey.AutoSize = True
        Me.chkWaitUntilUnkey.Location = New System.Drawing.Point(241, 43)
        Me.chkWaitUntilUnkey.Name = "chkWaitUntilUnkey"
        Me.chkWaitUntilUnkey.Size = New System.Drawing.Size(105, 17)
        Me.chkWaitUntilUnkey.TabIndex = 33
        Me.chkWaitUntilUnkey.Text = "Wait until UnKey"
        Me.chkWaitUntilUnkey.UseVisualStyleBackColor = True
        '
        'btnOnTens
        '
        Me.btnOnTens.AutoSize = True
        Me.btnOnTens.Location = New System.Drawing.Point(292, 19)
        Me.btnOnTens.Name = "btnOnTens"
        Me.btnOnTens.Size = New System.Drawing.Size(66, 17)
        Me.btnOnTens.TabIndex = 32
        Me.btnOnTens.TabStop = True
        Me.btnOnTens.Tag = "3"
        Me.btnOnTens.Text = "On Tens"
        Me.btnOnTens.UseVisualStyleBackColor = True
        '
        'chkCWAfterTransmit
        '
        Me.chkCWAfterTransmit.AutoSize = True
        Me.chkCWAfterTransmit.Location = New System.Drawing.Point(105, 43)
        Me.chkCWAfterTransmit.Name = "chkCWAfterTransmit"
        Me.chkCWAfterTransmit.Size = New System.Drawing.Size(124, 17)
        Me.chkCWAfterTransmit.TabIndex = 31
        Me.chkCWAfterTransmit.Text = "Id at End of Transmit"
        Me.chkCWAfterTransmit.UseVisualStyleBackColor = True
        '
        'btnDisabled
        '
        Me.btnDisabled.AutoSize = True
        Me.btnDisabled.Location = New System.Drawing.Point(30, 42)
        Me.btnDisabled.Name = "btnDisabled"
        Me.btnDisabled.Size = New System.Drawing.Size(66, 17)
        Me.btnDisabled.TabIndex = 30
        Me.btnDisabled.TabStop = True
        Me.btnDisabled.Tag = "4"
        Me.btnDisabled.Text = "Disabled"
        Me.btnDisabled.UseVisualStyleBackColor = True
        '
        'btnNextTransmit
        '
        Me.btnNextTransmit.AutoSize = True
        Me.btnNextTransmit.Location = New System.Drawing.Point(206, 19)
        Me.btnNextTransmit.Name = "btnNextTransmit"
        Me.btnNextTransmit.Size = New System.Drawing.Size(78, 17)
        Me.btnNextTransmit.TabIndex = 29
        Me.btnNextTransmit.TabStop = True
        Me.btnNextTransmit.Tag = "2"
        Me.btnNextTransmit.Text = " < 1 Minute"
        Me.btnNextTransmit.UseVisualStyleBackColor = True
        '
        'btnEveryTransmit
        '
        Me.btnEveryTransmit.AutoSize = True
        Me.btnEveryTransmit.Location = New System.Drawing.Point(105, 19)
        Me.btnEveryTransmit.Name = "btnEveryTransmit"
        Me.btnEveryTransmit.Size = New System.Drawing.Size(95, 17)
        Me.btnEveryTransmit.TabIndex = 28
        Me.btnEveryTransmit.TabStop = True
        Me.btnEveryTransmit.Tag = "1"
        Me.btnEveryTransmit.Text = "Every Transmit"
        Me.btnEveryTransmit.UseVisualStyleBackColor = True
        '
        'btnOnTime
        '
        Me.btnOnTime.AutoSize = True
        Me.btnOnTime.Location = New System.Drawing.Point(30, 19)
        Me.btnOnTime.Name = "btnOnTime"
        Me.btnOnTime.Size = New System.Drawing.Size(65, 17)
        Me.btnOnTime.TabIndex = 27
        Me.btnOnTime.TabStop = True
        Me.btnOnTime.Tag = "0"
        Me.btnOnTime.Text = "On Time"
        Me.btnOnTime.UseVisualStyleBackColor = True
        '
        'grpboxIdentifier
        '
        Me.grpboxIdentifier.Controls.Add(Me.btnTestCW)
        Me.grpboxIdentifier.Controls.Add(Me.lblTone)
        Me.grpboxIdentifier.Controls.Add(Me.lblInterval)
        Me.grpboxIdentifier.Controls.Add(Me.lblSpeed)
        Me.grpboxIdentifier.Controls.Add(Me.lblAudioLevel)
        Me.grpboxIdentifier.Controls.Add(Me.sldTone)
        Me.grpboxIdentifier.Controls.Add(Me.sldInterval)
        Me.grpboxIdentifier.Controls.Add(Me.sldSpeed)
        Me.grpboxIdentifier.Controls.Add(Me.sldAudioLevel)
        Me.grpboxIdentifier.Controls.Add(Me.Label5)
        Me.grpboxIdentifier.Controls.Add(Me.Label4)
        Me.grpboxIdentifier.Controls.Add(Me.Label3)
        Me.grpboxIdentifier.Controls.Add(Me.Label2)
        Me.grpboxIdentifier.Location = New System.Drawing.Point(42, 48)
        Me.grpboxIdentifier.Name = "grpboxIdentifier"
        Me.grpboxIdentifier.Size = New System.Drawing.Size(388, 198)
        Me.grpboxIdentifier.TabIndex = 1
        Me.grpboxIdentifier.TabStop = False
        Me.grpboxIdentifier.Text = "CW Identifier Settings (Click Apply for Changes to take Effect)"
        '
        'btnTestCW
        '
        Me.btnTestCW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTestCW.Location = New System.Drawing.Point(169, 166)
        Me.btnTestCW.Name = "btnTestCW"
        Me.btnTestCW.Size = New System.Drawing.Size(75, 21)
        Me.btnTestCW.TabIndex = 22
        Me.btnTestCW.Text = "Test"
        Me.btnTestCW.UseVisualStyleBackColor = True
        '
        'lblTone
        '
        Me.lblTone.AutoSize = True
        Me.lblTone.Location = New System.Drawing.Point(323, 125)
        Me.lblTone.Name = "lblTone"
        Me.lblTone.Size = New System.Drawing.Size(45, 13)
        Me.lblTone.TabIndex = 13
        Me.lblTone.Text = "Label10"
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.Location = New System.Drawing.Point(323, 94)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(39, 13)
        Me.lblInterval.TabIndex = 12
        Me.lblInterval.Text = "Label9"
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(323, 63)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(39, 13)
        Me.lblSpeed.TabIndex = 11
        Me.lblSpeed.Text = "Label8"
        '
        'lblAudioLevel
        '
        Me.lblAudioLevel.AutoSize = True
        Me.lblAudioLevel.Location = New System.Drawing.Point(323, 33)
        Me.lblAudioLevel.Name = "lblAudioLevel"
        Me.lblAudioLevel.Size = New System.Drawing.Size(13, 13)
        Me.lblAudioLevel.TabIndex = 10
        Me.lblAudioLevel.Text = "0"
        '
        'sldTone
        '
        Me.sldTone.AutoSize = False
        Me.sldTone.LargeChange = 1
        Me.sldTone.Location = New System.Drawing.Point(95, 122)
        Me.sldTone.Maximum = 1000
        Me.sldTone.Minimum = 500
        Me.sldTone.Name = "sldTone"
        Me.sldTone.Size = New System.Drawing.Size(222, 25)
        Me.sldTone.TabIndex = 26
        Me.sldTone.TickFrequency = 50
        Me.sldTone.Value = 500
        '
        'sldInterval
        '
        Me.sldInterval.AutoSize = False
        Me.sldInterval.LargeChange = 1
        Me.sldInterval.Location = New System.Drawing.Point(95, 91)
        Me.sldInterval.Maximum = 30
        Me.sldInterval.Minimum = 2
        Me.sldInterval.Name = "sldInterval"
        Me.sldInterval.Size = New System.Drawing.Size(222, 25)
        Me.sldInterval.TabIndex = 15
        Me.sldInterval.TickFrequency = 5
        Me.sldInterval.Value = 5
        '
        'sldSpeed
        '
        Me.sldSpeed.AutoSize = False
        Me.sldSpeed.LargeChange = 1
        Me.sldSpeed.Location = New System.Drawing.Point(95, 60)
        Me.sldSpeed.Maximum = 40
        Me.sldSpeed.Minimum = 10
        Me.sldSpeed.Name = "sldSpeed"
        Me.sldSpeed.Size = New System.Drawing.Size(222, 25)
        Me.sldSpeed.TabIndex = 24
        Me.sldSpeed.TickFrequency = 5
        Me.sldSpeed.Value = 10
        '
        'sldAudioLevel
        '
        Me.sldAudioLevel.AutoSize = False
        Me.sldAudioLevel.LargeChange = 1
        Me.sldAudioLevel.Location = New System.Drawing.Point(95, 29)
        Me.sldAudioLevel.Maximum = 100
        Me.sldAudioLevel.Name = "sldAudioLevel"
        Me.sldAudioLevel.Size = New System.Drawing.Size(222, 25)
        Me.sldAudioLevel.TabIndex = 23
        Me.sldAudioLevel.TickFrequency = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Tone Hz :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Interval :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Speed :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label2.Location = New System.Drawing.Point(20, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Audio Level :"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabPrimaryPort)
        Me.TabControl1.Controls.Add(Me.tabCwIdentifier)
        Me.TabControl1.Controls.Add(Me.tabCatPort)
        Me.TabControl1.Controls.Add(Me.tabEffects)
        Me.TabControl1.Controls.Add(Me.TabMisc)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(24, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(463, 466)
        Me.TabControl1.TabIndex = 48
        '
        'tabCatPort
        '
        Me.tabCatPort.BackColor = System.Drawing.SystemColors.Control
        Me.tabCatPort.Controls.Add(Me.grpboxCATSerialPort)
        Me.tabCatPort.Location = New System.Drawing.Point(4, 22)
        Me.tabCatPort.Name = "tabCatPort"
        Me.tabCatPort.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCatPort.Size = New System.Drawing.Size(455, 440)
        Me.tabCatPort.TabIndex = 6
        Me.tabCatPort.Text = "External CAT Serial Port"
        '
        'grpboxCATSerialPort
        '
        Me.grpboxCATSerialPort.Controls.Add(Me.chkListenDtr)
        Me.grpboxCATSerialPort.Controls.Add(Me.cmbCATPriority)
        Me.grpboxCATSerialPort.Controls.Add(Me.Label21)
        Me.grpboxCATSerialPort.Controls.Add(Me.cmbCatPolling)
        Me.grpboxCATSerialPort.Controls.Add(Me.Label17)
        Me.grpboxCATSerialPort.Controls.Add(Me.lblCatport)
        Me.grpboxCATSerialPort.Controls.Add(Me.lblError)
        Me.grpboxCATSerialPort.Controls.Add(Me.lstPorts)
        Me.grpboxCATSerialPort.Controls.Add(Me.chkUseCatKeying)
        Me.grpboxCATSerialPort.Controls.Add(Me.cmdFindPairedPorts)
        Me.grpboxCATSerialPort.Controls.Add(Me.lblPairPorts)
        Me.grpboxCATSerialPort.Controls.Add(Me.txtCatCivAddress)
        Me.grpboxCATSerialPort.Controls.Add(Me.lblCatCivAddress)
        Me.grpboxCATSerialPort.Controls.Add(Me.Label16)
        Me.grpboxCATSerialPort.Controls.Add(Me.cmbCatTxSignal)
        Me.grpboxCATSerialPort.Controls.Add(Me.Label14)
        Me.grpboxCATSerialPort.Controls.Add(Me.cmbCatPort)
        Me.grpboxCATSerialPort.Location = New System.Drawing.Point(21, 18)
        Me.grpboxCATSerialPort.Name = "grpboxCATSerialPort"
        Me.grpboxCATSerialPort.Size = New System.Drawing.Size(408, 402)
        Me.grpboxCATSerialPort.TabIndex = 0
        Me.grpboxCATSerialPort.TabStop = False
        Me.grpboxCATSerialPort.Text = "External CAT Serial Port Setup (Click Apply for Changes to take Effect)"
        '
        'chkListenDtr
        '
        Me.chkListenDtr.AutoSize = True
        Me.chkListenDtr.Location = New System.Drawing.Point(64, 370)
        Me.chkListenDtr.Name = "chkListenDtr"
        Me.chkListenDtr.Size = New System.Drawing.Size(243, 17)
        Me.chkListenDtr.TabIndex = 45
        Me.chkListenDtr.Text = "Listen to DTR Pin (CW from Logging Program)"
        Me.chkListenDtr.UseVisualStyleBackColor = True
        '
        'cmbCATPriority
        '
        Me.cmbCATPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCATPriority.FormattingEnabled = True
        Me.cmbCATPriority.Items.AddRange(New Object() {"Low", "Below Normal", "Normal", "Above Normal", "Highest"})
        Me.cmbCATPriority.Location = New System.Drawing.Point(194, 79)
        Me.cmbCATPriority.Name = "cmbCATPriority"
        Me.cmbCATPriority.Size = New System.Drawing.Size(98, 21)
        Me.cmbCATPriority.TabIndex = 44
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(82, 82)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(105, 13)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "CAT Thread Priority :"
        '
        'cmbCatPolling
        '
        Me.cmbCatPolling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCatPolling.FormattingEnabled = True
        Me.cmbCatPolling.Items.AddRange(New Object() {"25", "50", "75", "100", "200"})
        Me.cmbCatPolling.Location = New System.Drawing.Point(193, 49)
        Me.cmbCatPolling.Name = "cmbCatPolling"
        Me.cmbCatPolling.Size = New System.Drawing.Size(99, 21)
        Me.cmbCatPolling.TabIndex = 37
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(49, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Polling Time CAT Port (ms) :"
        '
        'lblCatport
        '
        Me.lblCatport.Location = New System.Drawing.Point(66, 170)
        Me.lblCatport.Name = "lblCatport"
        Me.lblCatport.Size = New System.Drawing.Size(276, 20)
        Me.lblCatport.TabIndex = 12
        Me.lblCatport.Text = "Label17"
        '
        'lblError
        '
        Me.lblError.Location = New System.Drawing.Point(66, 201)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(299, 30)
        Me.lblError.TabIndex = 11
        Me.lblError.Text = "* List may not be Complete, as there were Errors Opening some Ports"
        Me.lblError.Visible = False
        '
        'lstPorts
        '
        Me.lstPorts.FormattingEnabled = True
        Me.lstPorts.Location = New System.Drawing.Point(193, 111)
        Me.lstPorts.Name = "lstPorts"
        Me.lstPorts.Size = New System.Drawing.Size(149, 56)
        Me.lstPorts.TabIndex = 38
        '
        'chkUseCatKeying
        '
        Me.chkUseCatKeying.AutoSize = True
        Me.chkUseCatKeying.Location = New System.Drawing.Point(64, 347)
        Me.chkUseCatKeying.Name = "chkUseCatKeying"
        Me.chkUseCatKeying.Size = New System.Drawing.Size(251, 17)
        Me.chkUseCatKeying.TabIndex = 40
        Me.chkUseCatKeying.Text = "I will be using the CAT software to key my radio."
        Me.chkUseCatKeying.UseVisualStyleBackColor = True
        '
        'cmdFindPairedPorts
        '
        Me.cmdFindPairedPorts.Location = New System.Drawing.Point(87, 138)
        Me.cmdFindPairedPorts.Name = "cmdFindPairedPorts"
        Me.cmdFindPairedPorts.Size = New System.Drawing.Size(97, 23)
        Me.cmdFindPairedPorts.TabIndex = 39
        Me.cmdFindPairedPorts.Text = "Update"
        Me.cmdFindPairedPorts.UseVisualStyleBackColor = True
        '
        'lblPairPorts
        '
        Me.lblPairPorts.Location = New System.Drawing.Point(66, 111)
        Me.lblPairPorts.Name = "lblPairPorts"
        Me.lblPairPorts.Size = New System.Drawing.Size(121, 13)
        Me.lblPairPorts.TabIndex = 7
        Me.lblPairPorts.Text = "Virtual Ports Found :"
        Me.lblPairPorts.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCatCivAddress
        '
        Me.txtCatCivAddress.Location = New System.Drawing.Point(194, 295)
        Me.txtCatCivAddress.MaxLength = 2
        Me.txtCatCivAddress.Name = "txtCatCivAddress"
        Me.txtCatCivAddress.Size = New System.Drawing.Size(45, 20)
        Me.txtCatCivAddress.TabIndex = 42
        '
        'lblCatCivAddress
        '
        Me.lblCatCivAddress.AutoSize = True
        Me.lblCatCivAddress.Location = New System.Drawing.Point(117, 298)
        Me.lblCatCivAddress.Name = "lblCatCivAddress"
        Me.lblCatCivAddress.Size = New System.Drawing.Size(71, 13)
        Me.lblCatCivAddress.TabIndex = 4
        Me.lblCatCivAddress.Text = "CIV Address :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(31, 266)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(157, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Radio Type from CAT Program :"
        '
        'cmbCatTxSignal
        '
        Me.cmbCatTxSignal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCatTxSignal.FormattingEnabled = True
        Me.cmbCatTxSignal.Location = New System.Drawing.Point(194, 263)
        Me.cmbCatTxSignal.Name = "cmbCatTxSignal"
        Me.cmbCatTxSignal.Size = New System.Drawing.Size(99, 21)
        Me.cmbCatTxSignal.TabIndex = 41
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(102, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "CAT Serial Port :"
        '
        'cmbCatPort
        '
        Me.cmbCatPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCatPort.FormattingEnabled = True
        Me.cmbCatPort.Location = New System.Drawing.Point(193, 22)
        Me.cmbCatPort.Name = "cmbCatPort"
        Me.cmbCatPort.Size = New System.Drawing.Size(99, 21)
        Me.cmbCatPort.TabIndex = 36
        '
        'TabMisc
        '
        Me.TabMisc.BackColor = System.Drawing.SystemColors.Control
        Me.TabMisc.Controls.Add(Me.GroupBox2)
        Me.TabMisc.Controls.Add(Me.GroupBox3)
        Me.TabMisc.Controls.Add(Me.grpSpaceBarOptions)
        Me.TabMisc.Controls.Add(Me.grpPttDelayHang)
        Me.TabMisc.Controls.Add(Me.GroupBox1)
        Me.TabMisc.Location = New System.Drawing.Point(4, 22)
        Me.TabMisc.Name = "TabMisc"
        Me.TabMisc.Size = New System.Drawing.Size(455, 440)
        Me.TabMisc.TabIndex = 7
        Me.TabMisc.Text = "Misc"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkGateLevelRange)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 381)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(410, 46)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Increase Range of Gate Level"
        '
        'chkGateLevelRange
        '
        Me.chkGateLevelRange.AutoSize = True
        Me.chkGateLevelRange.Location = New System.Drawing.Point(26, 19)
        Me.chkGateLevelRange.Name = "chkGateLevelRange"
        Me.chkGateLevelRange.Size = New System.Drawing.Size(102, 17)
        Me.chkGateLevelRange.TabIndex = 57
        Me.chkGateLevelRange.Text = "Increase Range"
        Me.chkGateLevelRange.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkBallonTips)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 315)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(410, 61)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Disable Balloon Tips in Tray (All Presets && Takes Effect Immediately )"
        '
        'chkBallonTips
        '
        Me.chkBallonTips.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBallonTips.Location = New System.Drawing.Point(23, 25)
        Me.chkBallonTips.Name = "chkBallonTips"
        Me.chkBallonTips.Size = New System.Drawing.Size(381, 36)
        Me.chkBallonTips.TabIndex = 56
        Me.chkBallonTips.Text = "Disable Balloon Tips in System Tray, Except When Trying to Start a Second Instanc" & _
            "e of the Equalizer."
        Me.chkBallonTips.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBallonTips.UseVisualStyleBackColor = True
        '
        'grpSpaceBarOptions
        '
        Me.grpSpaceBarOptions.Controls.Add(Me.chkDisplaySmallSpaceBar)
        Me.grpSpaceBarOptions.Controls.Add(Me.btnHoldDown)
        Me.grpSpaceBarOptions.Controls.Add(Me.btnToggle)
        Me.grpSpaceBarOptions.Controls.Add(Me.Label12)
        Me.grpSpaceBarOptions.Controls.Add(Me.cmbSpaceBarKey)
        Me.grpSpaceBarOptions.Location = New System.Drawing.Point(17, 229)
        Me.grpSpaceBarOptions.Name = "grpSpaceBarOptions"
        Me.grpSpaceBarOptions.Size = New System.Drawing.Size(410, 84)
        Me.grpSpaceBarOptions.TabIndex = 2
        Me.grpSpaceBarOptions.TabStop = False
        Me.grpSpaceBarOptions.Text = "Keyboard Options for Keying Radio"
        '
        'chkDisplaySmallSpaceBar
        '
        Me.chkDisplaySmallSpaceBar.AutoSize = True
        Me.chkDisplaySmallSpaceBar.Location = New System.Drawing.Point(26, 61)
        Me.chkDisplaySmallSpaceBar.Name = "chkDisplaySmallSpaceBar"
        Me.chkDisplaySmallSpaceBar.Size = New System.Drawing.Size(338, 17)
        Me.chkDisplaySmallSpaceBar.TabIndex = 55
        Me.chkDisplaySmallSpaceBar.Text = "Display Small Dialog for Keying in ""Tx Only"" and ""Tx / RX"" Modes"
        Me.chkDisplaySmallSpaceBar.UseVisualStyleBackColor = True
        '
        'btnHoldDown
        '
        Me.btnHoldDown.AutoSize = True
        Me.btnHoldDown.Location = New System.Drawing.Point(309, 28)
        Me.btnHoldDown.Name = "btnHoldDown"
        Me.btnHoldDown.Size = New System.Drawing.Size(78, 17)
        Me.btnHoldDown.TabIndex = 54
        Me.btnHoldDown.TabStop = True
        Me.btnHoldDown.Text = "Hold Down"
        Me.btnHoldDown.UseVisualStyleBackColor = True
        '
        'btnToggle
        '
        Me.btnToggle.AutoSize = True
        Me.btnToggle.Location = New System.Drawing.Point(240, 28)
        Me.btnToggle.Name = "btnToggle"
        Me.btnToggle.Size = New System.Drawing.Size(58, 17)
        Me.btnToggle.TabIndex = 53
        Me.btnToggle.TabStop = True
        Me.btnToggle.Text = "Toggle"
        Me.btnToggle.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Key to Use :"
        '
        'cmbSpaceBarKey
        '
        Me.cmbSpaceBarKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpaceBarKey.FormattingEnabled = True
        Me.cmbSpaceBarKey.Items.AddRange(New Object() {"Space Bar", "Crtl Key", "Disabled"})
        Me.cmbSpaceBarKey.Location = New System.Drawing.Point(97, 28)
        Me.cmbSpaceBarKey.Name = "cmbSpaceBarKey"
        Me.cmbSpaceBarKey.Size = New System.Drawing.Size(121, 21)
        Me.cmbSpaceBarKey.TabIndex = 52
        '
        'grpPttDelayHang
        '
        Me.grpPttDelayHang.Controls.Add(Me.chkCTSRTSsame)
        Me.grpPttDelayHang.Controls.Add(Me.chkApplyDelay)
        Me.grpPttDelayHang.Controls.Add(Me.lblPttHang)
        Me.grpPttDelayHang.Controls.Add(Me.Label15)
        Me.grpPttDelayHang.Controls.Add(Me.lblPttDelay)
        Me.grpPttDelayHang.Controls.Add(Me.Label13)
        Me.grpPttDelayHang.Controls.Add(Me.sldPttHang)
        Me.grpPttDelayHang.Controls.Add(Me.sldPttDelay)
        Me.grpPttDelayHang.Location = New System.Drawing.Point(17, 83)
        Me.grpPttDelayHang.Name = "grpPttDelayHang"
        Me.grpPttDelayHang.Size = New System.Drawing.Size(410, 140)
        Me.grpPttDelayHang.TabIndex = 1
        Me.grpPttDelayHang.TabStop = False
        Me.grpPttDelayHang.Text = "Tx Delay Tx / Rx Mode && Tx Hang any Mode"
        '
        'chkCTSRTSsame
        '
        Me.chkCTSRTSsame.AutoSize = True
        Me.chkCTSRTSsame.Location = New System.Drawing.Point(19, 24)
        Me.chkCTSRTSsame.Name = "chkCTSRTSsame"
        Me.chkCTSRTSsame.Size = New System.Drawing.Size(303, 17)
        Me.chkCTSRTSsame.TabIndex = 53
        Me.chkCTSRTSsame.Text = "My Sound Card Interface raises CTS when RTS goes High"
        Me.chkCTSRTSsame.UseVisualStyleBackColor = True
        '
        'chkApplyDelay
        '
        Me.chkApplyDelay.AutoSize = True
        Me.chkApplyDelay.Location = New System.Drawing.Point(310, 61)
        Me.chkApplyDelay.Name = "chkApplyDelay"
        Me.chkApplyDelay.Size = New System.Drawing.Size(72, 17)
        Me.chkApplyDelay.TabIndex = 52
        Me.chkApplyDelay.Text = "All Modes"
        Me.chkApplyDelay.UseVisualStyleBackColor = True
        '
        'lblPttHang
        '
        Me.lblPttHang.AutoSize = True
        Me.lblPttHang.Location = New System.Drawing.Point(342, 107)
        Me.lblPttHang.Name = "lblPttHang"
        Me.lblPttHang.Size = New System.Drawing.Size(45, 13)
        Me.lblPttHang.TabIndex = 5
        Me.lblPttHang.Text = "Label16"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Hang :"
        '
        'lblPttDelay
        '
        Me.lblPttDelay.AutoSize = True
        Me.lblPttDelay.Location = New System.Drawing.Point(259, 62)
        Me.lblPttDelay.Name = "lblPttDelay"
        Me.lblPttDelay.Size = New System.Drawing.Size(45, 13)
        Me.lblPttDelay.TabIndex = 3
        Me.lblPttDelay.Text = "Label14"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Delay :"
        '
        'sldPttHang
        '
        Me.sldPttHang.AutoSize = False
        Me.sldPttHang.LargeChange = 1
        Me.sldPttHang.Location = New System.Drawing.Point(61, 104)
        Me.sldPttHang.Maximum = 1000
        Me.sldPttHang.Name = "sldPttHang"
        Me.sldPttHang.Size = New System.Drawing.Size(275, 25)
        Me.sldPttHang.TabIndex = 51
        Me.sldPttHang.TickFrequency = 50
        '
        'sldPttDelay
        '
        Me.sldPttDelay.AutoSize = False
        Me.sldPttDelay.LargeChange = 1
        Me.sldPttDelay.Location = New System.Drawing.Point(61, 59)
        Me.sldPttDelay.Maximum = 500
        Me.sldPttDelay.Name = "sldPttDelay"
        Me.sldPttDelay.Size = New System.Drawing.Size(192, 25)
        Me.sldPttDelay.TabIndex = 50
        Me.sldPttDelay.TickFrequency = 25
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblInputGate)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.sldInputGate)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 58)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Downward Expander"
        '
        'lblInputGate
        '
        Me.lblInputGate.AutoSize = True
        Me.lblInputGate.Location = New System.Drawing.Point(342, 23)
        Me.lblInputGate.Name = "lblInputGate"
        Me.lblInputGate.Size = New System.Drawing.Size(45, 13)
        Me.lblInputGate.TabIndex = 2
        Me.lblInputGate.Text = "Label12"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Level :"
        '
        'sldInputGate
        '
        Me.sldInputGate.AutoSize = False
        Me.sldInputGate.LargeChange = 1
        Me.sldInputGate.Location = New System.Drawing.Point(61, 19)
        Me.sldInputGate.Maximum = 50
        Me.sldInputGate.Name = "sldInputGate"
        Me.sldInputGate.Size = New System.Drawing.Size(275, 25)
        Me.sldInputGate.TabIndex = 49
        Me.sldInputGate.TickFrequency = 5
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(256, 484)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 59
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOkay
        '
        Me.cmdOkay.Location = New System.Drawing.Point(412, 484)
        Me.cmdOkay.Name = "cmdOkay"
        Me.cmdOkay.Size = New System.Drawing.Size(75, 23)
        Me.cmdOkay.TabIndex = 61
        Me.cmdOkay.Text = "Okay"
        Me.cmdOkay.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(177, 484)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 58
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(334, 484)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(75, 23)
        Me.cmdApply.TabIndex = 60
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(510, 519)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.cmdOkay)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSettings"
        Me.Text = "Settings"
        Me.tabEffects.ResumeLayout(False)
        Me.grpEcho.ResumeLayout(False)
        Me.grpEcho.PerformLayout()
        CType(Me.sldEchoDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEchoWetDry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldEchoFeedback, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEffects.ResumeLayout(False)
        Me.grpEffects.PerformLayout()
        CType(Me.sldInputGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldMix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPrimaryPort.ResumeLayout(False)
        Me.grpboxPrimarySerialPort.ResumeLayout(False)
        Me.grpboxPrimarySerialPort.PerformLayout()
        Me.grpSecondPort.ResumeLayout(False)
        Me.grpSecondPort.PerformLayout()
        Me.grpSpeedControls.ResumeLayout(False)
        Me.grpSpeedControls.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabCwIdentifier.ResumeLayout(False)
        Me.tabCwIdentifier.PerformLayout()
        Me.grpTuneSignal.ResumeLayout(False)
        Me.grpTuneSignal.PerformLayout()
        Me.grpIdentifierKeyOptions.ResumeLayout(False)
        Me.grpIdentifierKeyOptions.PerformLayout()
        Me.grpboxIdentifier.ResumeLayout(False)
        Me.grpboxIdentifier.PerformLayout()
        CType(Me.sldTone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldAudioLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabCatPort.ResumeLayout(False)
        Me.grpboxCATSerialPort.ResumeLayout(False)
        Me.grpboxCATSerialPort.PerformLayout()
        Me.TabMisc.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.grpSpaceBarOptions.ResumeLayout(False)
        Me.grpSpaceBarOptions.PerformLayout()
        Me.grpPttDelayHang.ResumeLayout(False)
        Me.grpPttDelayHang.PerformLayout()
        CType(Me.sldPttHang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldPttDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sldInputGate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
