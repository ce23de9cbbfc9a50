<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSound
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSound))
        Me.cmdOkay = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpMicrophone = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sldInputGate = New System.Windows.Forms.TrackBar()
        Me.lblBoostSlider = New System.Windows.Forms.Label()
        Me.sldMicBoost = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblAttn = New System.Windows.Forms.Label()
        Me.sldDsp = New System.Windows.Forms.TrackBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.sldRecordMic = New System.Windows.Forms.TrackBar()
        Me.lblRecordMic = New System.Windows.Forms.Label()
        Me.chkBoost = New System.Windows.Forms.CheckBox()
        Me.grpPlayback = New System.Windows.Forms.GroupBox()
        Me.chkPlayLineMute = New System.Windows.Forms.CheckBox()
        Me.chkMicPlayMute = New System.Windows.Forms.CheckBox()
        Me.chkWaveMute = New System.Windows.Forms.CheckBox()
        Me.chkMasterMute = New System.Windows.Forms.CheckBox()
        Me.lblPlayLine = New System.Windows.Forms.Label()
        Me.lblPlayMic = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sldPlayLine = New System.Windows.Forms.TrackBar()
        Me.sldPlayMic = New System.Windows.Forms.TrackBar()
        Me.sldWave = New System.Windows.Forms.TrackBar()
        Me.sldMaster = New System.Windows.Forms.TrackBar()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpLineIn = New System.Windows.Forms.GroupBox()
        Me.chkNoMonitor = New System.Windows.Forms.CheckBox()
        Me.lblRecordLine = New System.Windows.Forms.Label()
        Me.sldRecord = New System.Windows.Forms.TrackBar()
        Me.grpRxPlayback = New System.Windows.Forms.GroupBox()
        Me.chkRxLineMute = New System.Windows.Forms.CheckBox()
        Me.chkRxPlayMicMute = New System.Windows.Forms.CheckBox()
        Me.chkRXWaveMute = New System.Windows.Forms.CheckBox()
        Me.chkRxMasterMute = New System.Windows.Forms.CheckBox()
        Me.lblRxPlayLine = New System.Windows.Forms.Label()
        Me.lblRxPlayMic = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.sldRxPlayLine = New System.Windows.Forms.TrackBar()
        Me.sldRxPlayMic = New System.Windows.Forms.TrackBar()
        Me.sldRxWave = New System.Windows.Forms.TrackBar()
        Me.sldRxMaster = New System.Windows.Forms.TrackBar()
        Me.TabControl1.SuspendLayout
        Me.TabPage1.SuspendLayout
        Me.grpMicrophone.SuspendLayout
        CType(Me.sldInputGate,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldMicBoost,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldDsp,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldRecordMic,System.ComponentModel.ISupportInitialize).BeginInit
        Me.grpPlayback.SuspendLayout
        CType(Me.sldPlayLine,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldPlayMic,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldWave,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldMaster,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage2.SuspendLayout
        Me.grpLineIn.SuspendLayout
        CType(Me.sldRecord,System.ComponentModel.ISupportInitialize).BeginInit
        Me.grpRxPlayback.SuspendLayout
        CType(Me.sldRxPlayLine,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldRxPlayMic,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldRxWave,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.sldRxMaster,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'cmdOkay
        '
        Me.cmdOkay.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOkay.Location = New System.Drawing.Point(352, 430)
        Me.cmdOkay.Name = "cmdOkay"
        Me.cmdOkay.Size = New System.Drawing.Size(75, 23)
        Me.cmdOkay.TabIndex = 13
        Me.cmdOkay.Text = "Close"
        Me.cmdOkay.UseVisualStyleBackColor = true
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(271, 430)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 14
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = true
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Equalizer_Net.chm"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(38, 430)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Microphone Level Wizard"
        Me.Button1.UseVisualStyleBackColor = true
        Me.Button1.Visible = false
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(420, 398)
        Me.TabControl1.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.grpMicrophone)
        Me.TabPage1.Controls.Add(Me.grpPlayback)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(412, 372)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tx Levels"
        '
        'grpMicrophone
        '
        Me.grpMicrophone.Controls.Add(Me.Label5)
        Me.grpMicrophone.Controls.Add(Me.Label4)
        Me.grpMicrophone.Controls.Add(Me.sldInputGate)
        Me.grpMicrophone.Controls.Add(Me.lblBoostSlider)
        Me.grpMicrophone.Controls.Add(Me.sldMicBoost)
        Me.grpMicrophone.Controls.Add(Me.Label3)
        Me.grpMicrophone.Controls.Add(Me.lblAttn)
        Me.grpMicrophone.Controls.Add(Me.sldDsp)
        Me.grpMicrophone.Controls.Add(Me.Label7)
        Me.grpMicrophone.Controls.Add(Me.sldRecordMic)
        Me.grpMicrophone.Controls.Add(Me.lblRecordMic)
        Me.grpMicrophone.Controls.Add(Me.chkBoost)
        Me.grpMicrophone.Location = New System.Drawing.Point(16, 192)
        Me.grpMicrophone.Name = "grpMicrophone"
        Me.grpMicrophone.Size = New System.Drawing.Size(389, 187)
        Me.grpMicrophone.TabIndex = 2
        Me.grpMicrophone.TabStop = false
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(316, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(22, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Dwn Exp : "
        '
        'sldInputGate
        '
        Me.sldInputGate.AutoSize = false
        Me.sldInputGate.LargeChange = 1
        Me.sldInputGate.Location = New System.Drawing.Point(86, 132)
        Me.sldInputGate.Maximum = 50
        Me.sldInputGate.Name = "sldInputGate"
        Me.sldInputGate.Size = New System.Drawing.Size(224, 30)
        Me.sldInputGate.TabIndex = 16
        Me.sldInputGate.TickFrequency = 10
        '
        'lblBoostSlider
        '
        Me.lblBoostSlider.AutoSize = true
        Me.lblBoostSlider.Location = New System.Drawing.Point(316, 62)
        Me.lblBoostSlider.Name = "lblBoostSlider"
        Me.lblBoostSlider.Size = New System.Drawing.Size(29, 13)
        Me.lblBoostSlider.TabIndex = 15
        Me.lblBoostSlider.Text = "0 dB"
        '
        'sldMicBoost
        '
        Me.sldMicBoost.AutoSize = false
        Me.sldMicBoost.Location = New System.Drawing.Point(169, 58)
        Me.sldMicBoost.Name = "sldMicBoost"
        Me.sldMicBoost.Size = New System.Drawing.Size(141, 30)
        Me.sldMicBoost.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(43, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Boost : "
        '
        'lblAttn
        '
        Me.lblAttn.AutoSize = true
        Me.lblAttn.Location = New System.Drawing.Point(316, 97)
        Me.lblAttn.Name = "lblAttn"
        Me.lblAttn.Size = New System.Drawing.Size(29, 13)
        Me.lblAttn.TabIndex = 10
        Me.lblAttn.Text = "0 dB"
        '
        'sldDsp
        '
        Me.sldDsp.AutoSize = false
        Me.sldDsp.LargeChange = 1
        Me.sldDsp.Location = New System.Drawing.Point(86, 94)
        Me.sldDsp.Maximum = 30
        Me.sldDsp.Minimum = -45
        Me.sldDsp.Name = "sldDsp"
        Me.sldDsp.Size = New System.Drawing.Size(224, 30)
        Me.sldDsp.TabIndex = 10
        Me.sldDsp.TickFrequency = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(27, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Dsp Attn :"
        '
        'sldRecordMic
        '
        Me.sldRecordMic.AutoSize = false
        Me.sldRecordMic.LargeChange = 1
        Me.sldRecordMic.Location = New System.Drawing.Point(86, 22)
        Me.sldRecordMic.Maximum = 100
        Me.sldRecordMic.Name = "sldRecordMic"
        Me.sldRecordMic.Size = New System.Drawing.Size(224, 30)
        Me.sldRecordMic.TabIndex = 8
        Me.sldRecordMic.TickFrequency = 10
        '
        'lblRecordMic
        '
        Me.lblRecordMic.AutoSize = true
        Me.lblRecordMic.Location = New System.Drawing.Point(45, 26)
        Me.lblRecordMic.Name = "lblRecordMic"
        Me.lblRecordMic.Size = New System.Drawing.Size(39, 13)
        Me.lblRecordMic.TabIndex = 4
        Me.lblRecordMic.Text = "Level :"
        '
        'chkBoost
        '
        Me.chkBoost.AutoSize = true
        Me.chkBoost.Location = New System.Drawing.Point(92, 61)
        Me.chkBoost.Name = "chkBoost"
        Me.chkBoost.Size = New System.Drawing.Size(60, 17)
        Me.chkBoost.TabIndex = 9
        Me.chkBoost.Text = "+20 dB"
        Me.chkBoost.UseVisualStyleBackColor = true
        '
        'grpPlayback
        '
        Me.grpPlayback.Controls.Add(Me.chkPlayLineMute)
        Me.grpPlayback.Controls.Add(Me.chkMicPlayMute)
        Me.grpPlayback.Controls.Add(Me.chkWaveMute)
        Me.grpPlayback.Controls.Add(Me.chkMasterMute)
        Me.grpPlayback.Controls.Add(Me.lblPlayLine)
        Me.grpPlayback.Controls.Add(Me.lblPlayMic)
        Me.grpPlayback.Controls.Add(Me.Label2)
        Me.grpPlayback.Controls.Add(Me.Label1)
        Me.grpPlayback.Controls.Add(Me.sldPlayLine)
        Me.grpPlayback.Controls.Add(Me.sldPlayMic)
        Me.grpPlayback.Controls.Add(Me.sldWave)
        Me.grpPlayback.Controls.Add(Me.sldMaster)
        Me.grpPlayback.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grpPlayback.Location = New System.Drawing.Point(16, 13)
        Me.grpPlayback.Name = "grpPlayback"
        Me.grpPlayback.Size = New System.Drawing.Size(390, 173)
        Me.grpPlayback.TabIndex = 1
        Me.grpPlayback.TabStop = false
        Me.grpPlayback.Text = "Playback"
        '
        'chkPlayLineMute
        '
        Me.chkPlayLineMute.AutoSize = true
        Me.chkPlayLineMute.Location = New System.Drawing.Point(315, 132)
        Me.chkPlayLineMute.Name = "chkPlayLineMute"
        Me.chkPlayLineMute.Size = New System.Drawing.Size(50, 17)
        Me.chkPlayLineMute.TabIndex = 7
        Me.chkPlayLineMute.Text = "Mute"
        Me.chkPlayLineMute.UseVisualStyleBackColor = true
        '
        'chkMicPlayMute
        '
        Me.chkMicPlayMute.AutoSize = true
        Me.chkMicPlayMute.Location = New System.Drawing.Point(315, 95)
        Me.chkMicPlayMute.Name = "chkMicPlayMute"
        Me.chkMicPlayMute.Size = New System.Drawing.Size(50, 17)
        Me.chkMicPlayMute.TabIndex = 5
        Me.chkMicPlayMute.Text = "Mute"
        Me.chkMicPlayMute.UseVisualStyleBackColor = true
        '
        'chkWaveMute
        '
        Me.chkWaveMute.AutoSize = true
        Me.chkWaveMute.Location = New System.Drawing.Point(317, 57)
        Me.chkWaveMute.Name = "chkWaveMute"
        Me.chkWaveMute.Size = New System.Drawing.Size(50, 17)
        Me.chkWaveMute.TabIndex = 3
        Me.chkWaveMute.Text = "Mute"
        Me.chkWaveMute.UseVisualStyleBackColor = true
        '
        'chkMasterMute
        '
        Me.chkMasterMute.AutoSize = true
        Me.chkMasterMute.Location = New System.Drawing.Point(317, 24)
        Me.chkMasterMute.Name = "chkMasterMute"
        Me.chkMasterMute.Size = New System.Drawing.Size(50, 17)
        Me.chkMasterMute.TabIndex = 1
        Me.chkMasterMute.Text = "Mute"
        Me.chkMasterMute.UseVisualStyleBackColor = true
        '
        'lblPlayLine
        '
        Me.lblPlayLine.AutoSize = true
        Me.lblPlayLine.Location = New System.Drawing.Point(49, 132)
        Me.lblPlayLine.Name = "lblPlayLine"
        Me.lblPlayLine.Size = New System.Drawing.Size(33, 13)
        Me.lblPlayLine.TabIndex = 7
        Me.lblPlayLine.Text = "Line :"
        '
        'lblPlayMic
        '
        Me.lblPlayMic.AutoSize = true
        Me.lblPlayMic.Location = New System.Drawing.Point(13, 95)
        Me.lblPlayMic.Name = "lblPlayMic"
        Me.lblPlayMic.Size = New System.Drawing.Size(69, 13)
        Me.lblPlayMic.TabIndex = 6
        Me.lblPlayMic.Text = "Microphone :"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(40, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Wave :"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(37, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Master :"
        '
        'sldPlayLine
        '
        Me.sldPlayLine.AutoSize = false
        Me.sldPlayLine.LargeChange = 1
        Me.sldPlayLine.Location = New System.Drawing.Point(87, 131)
        Me.sldPlayLine.Maximum = 100
        Me.sldPlayLine.Name = "sldPlayLine"
        Me.sldPlayLine.Size = New System.Drawing.Size(224, 30)
        Me.sldPlayLine.TabIndex = 6
        Me.sldPlayLine.TickFrequency = 10
        '
        'sldPlayMic
        '
        Me.sldPlayMic.AutoSize = false
        Me.sldPlayMic.LargeChange = 1
        Me.sldPlayMic.Location = New System.Drawing.Point(87, 94)
        Me.sldPlayMic.Maximum = 100
        Me.sldPlayMic.Name = "sldPlayMic"
        Me.sldPlayMic.Size = New System.Drawing.Size(224, 30)
        Me.sldPlayMic.TabIndex = 4
        Me.sldPlayMic.TickFrequency = 10
        '
        'sldWave
        '
        Me.sldWave.AutoSize = false
        Me.sldWave.LargeChange = 1
        Me.sldWave.Location = New System.Drawing.Point(87, 56)
        Me.sldWave.Maximum = 100
        Me.sldWave.Name = "sldWave"
        Me.sldWave.Size = New System.Drawing.Size(224, 30)
        Me.sldWave.TabIndex = 2
        Me.sldWave.TickFrequency = 10
        '
        'sldMaster
        '
        Me.sldMaster.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.sldMaster.AutoSize = false
        Me.sldMaster.LargeChange = 1
        Me.sldMaster.Location = New System.Drawing.Point(87, 20)
        Me.sldMaster.Maximum = 100
        Me.sldMaster.Name = "sldMaster"
        Me.sldMaster.Size = New System.Drawing.Size(224, 30)
        Me.sldMaster.TabIndex = 0
        Me.sldMaster.TickFrequency = 10
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.grpLineIn)
        Me.TabPage2.Controls.Add(Me.grpRxPlayback)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(412, 372)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Rx Levels"
        '
        'grpLineIn
        '
        Me.grpLineIn.Controls.Add(Me.chkNoMonitor)
        Me.grpLineIn.Controls.Add(Me.lblRecordLine)
        Me.grpLineIn.Controls.Add(Me.sldRecord)
        Me.grpLineIn.Location = New System.Drawing.Point(16, 192)
        Me.grpLineIn.Name = "grpLineIn"
        Me.grpLineIn.Size = New System.Drawing.Size(388, 66)
        Me.grpLineIn.TabIndex = 16
        Me.grpLineIn.TabStop = false
        Me.grpLineIn.Text = "Line In"
        '
        'chkNoMonitor
        '
        Me.chkNoMonitor.AutoSize = true
        Me.chkNoMonitor.Location = New System.Drawing.Point(319, 23)
        Me.chkNoMonitor.Name = "chkNoMonitor"
        Me.chkNoMonitor.Size = New System.Drawing.Size(64, 17)
        Me.chkNoMonitor.TabIndex = 16
        Me.chkNoMonitor.Text = "No Mon"
        Me.chkNoMonitor.UseVisualStyleBackColor = true
        '
        'lblRecordLine
        '
        Me.lblRecordLine.AutoSize = true
        Me.lblRecordLine.Location = New System.Drawing.Point(39, 24)
        Me.lblRecordLine.Name = "lblRecordLine"
        Me.lblRecordLine.Size = New System.Drawing.Size(42, 13)
        Me.lblRecordLine.TabIndex = 13
        Me.lblRecordLine.Text = "Level  :"
        '
        'sldRecord
        '
        Me.sldRecord.AutoSize = false
        Me.sldRecord.LargeChange = 1
        Me.sldRecord.Location = New System.Drawing.Point(84, 19)
        Me.sldRecord.Maximum = 100
        Me.sldRecord.Name = "sldRecord"
        Me.sldRecord.Size = New System.Drawing.Size(224, 30)
        Me.sldRecord.TabIndex = 15
        Me.sldRecord.TickFrequency = 10
        '
        'grpRxPlayback
        '
        Me.grpRxPlayback.Controls.Add(Me.chkRxLineMute)
        Me.grpRxPlayback.Controls.Add(Me.chkRxPlayMicMute)
        Me.grpRxPlayback.Controls.Add(Me.chkRXWaveMute)
        Me.grpRxPlayback.Controls.Add(Me.chkRxMasterMute)
        Me.grpRxPlayback.Controls.Add(Me.lblRxPlayLine)
        Me.grpRxPlayback.Controls.Add(Me.lblRxPlayMic)
        Me.grpRxPlayback.Controls.Add(Me.Label9)
        Me.grpRxPlayback.Controls.Add(Me.Label10)
        Me.grpRxPlayback.Controls.Add(Me.sldRxPlayLine)
        Me.grpRxPlayback.Controls.Add(Me.sldRxPlayMic)
        Me.grpRxPlayback.Controls.Add(Me.sldRxWave)
        Me.grpRxPlayback.Controls.Add(Me.sldRxMaster)
        Me.grpRxPlayback.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grpRxPlayback.Location = New System.Drawing.Point(16, 15)
        Me.grpRxPlayback.Name = "grpRxPlayback"
        Me.grpRxPlayback.Size = New System.Drawing.Size(390, 173)
        Me.grpRxPlayback.TabIndex = 2
        Me.grpRxPlayback.TabStop = false
        Me.grpRxPlayback.Text = "Playback"
        '
        'chkRxLineMute
        '
        Me.chkRxLineMute.AutoSize = true
        Me.chkRxLineMute.Location = New System.Drawing.Point(315, 132)
        Me.chkRxLineMute.Name = "chkRxLineMute"
        Me.chkRxLineMute.Size = New System.Drawing.Size(50, 17)
        Me.chkRxLineMute.TabIndex = 7
        Me.chkRxLineMute.Text = "Mute"
        Me.chkRxLineMute.UseVisualStyleBackColor = true
        '
        'chkRxPlayMicMute
        '
        Me.chkRxPlayMicMute.AutoSize = true
        Me.chkRxPlayMicMute.Location = New System.Drawing.Point(315, 95)
        Me.chkRxPlayMicMute.Name = "chkRxPlayMicMute"
        Me.chkRxPlayMicMute.Size = New System.Drawing.Size(50, 17)
        Me.chkRxPlayMicMute.TabIndex = 5
        Me.chkRxPlayMicMute.Text = "Mute"
        Me.chkRxPlayMicMute.UseVisualStyleBackColor = true
        '
        'chkRXWaveMute
        '
        Me.chkRXWaveMute.AutoSize = true
        Me.chkRXWaveMute.Location = New System.Drawing.Point(317, 57)
        Me.chkRXWaveMute.Name = "chkRXWaveMute"
        Me.chkRXWaveMute.Size = New System.Drawing.Size(50, 17)
        Me.chkRXWaveMute.TabIndex = 3
        Me.chkRXWaveMute.Text = "Mute"
        Me.chkRXWaveMute.UseVisualStyleBackColor = true
        '
        'chkRxMasterMute
        '
        Me.chkRxMasterMute.AutoSize = true
        Me.chkRxMasterMute.Location = New System.Drawing.Point(317, 24)
        Me.chkRxMasterMute.Name = "chkRxMasterMute"
        Me.chkRxMasterMute.Size = New System.Drawing.Size(50, 17)
        Me.chkRxMasterMute.TabIndex = 1
        Me.chkRxMasterMute.Text = "Mute"
        Me.chkRxMasterMute.UseVisualStyleBackColor = true
        '
        'lblRxPlayLine
        '
        Me.lblRxPlayLine.AutoSize = true
        Me.lblRxPlayLine.Location = New System.Drawing.Point(49, 132)
        Me.lblRxPlayLine.Name = "lblRxPlayLine"
        Me.lblRxPlayLine.Size = New System.Drawing.Size(33, 13)
        Me.lblRxPlayLine.TabIndex = 7
        Me.lblRxPlayLine.Text = "Line :"
        '
        'lblRxPlayMic
        '
        Me.lblRxPlayMic.AutoSize = true
        Me.lblRxPlayMic.Location = New System.Drawing.Point(13, 95)
        Me.lblRxPlayMic.Name = "lblRxPlayMic"
        Me.lblRxPlayMic.Size = New System.Drawing.Size(69, 13)
        Me.lblRxPlayMic.TabIndex = 6
        Me.lblRxPlayMic.Text = "Microphone :"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(40, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Wave :"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(37, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Master :"
        '
        'sldRxPlayLine
        '
        Me.sldRxPlayLine.AutoSize = false
        Me.sldRxPlayLine.LargeChange = 1
        Me.sldRxPlayLine.Location = New System.Drawing.Point(87, 131)
        Me.sldRxPlayLine.Maximum = 100
        Me.sldRxPlayLine.Name = "sldRxPlayLine"
        Me.sldRxPlayLine.Size = New System.Drawing.Size(224, 30)
        Me.sldRxPlayLine.TabIndex = 6
        Me.sldRxPlayLine.TickFrequency = 10
        '
        'sldRxPlayMic
        '
        Me.sldRxPlayMic.AutoSize = false
        Me.sldRxPlayMic.LargeChange = 1
        Me.sldRxPlayMic.Location = New System.Drawing.Point(87, 94)
        Me.sldRxPlayMic.Maximum = 100
        Me.sldRxPlayMic.Name = "sldRxPlayMic"
        Me.sldRxPlayMic.Size = New System.Drawing.Size(224, 30)
        Me.sldRxPlayMic.TabIndex = 4
        Me.sldRxPlayMic.TickFrequency = 10
        '
        'sldRxWave
        '
        Me.sldRxWave.AutoSize = false
        Me.sldRxWave.LargeChange = 1
        Me.sldRxWave.Location = New System.Drawing.Point(87, 56)
        Me.sldRxWave.Maximum = 100
        Me.sldRxWave.Name = "sldRxWave"
        Me.sldRxWave.Size = New System.Drawing.Size(224, 30)
        Me.sldRxWave.TabIndex = 2
        Me.sldRxWave.TickFrequency = 10
        '
        'sldRxMaster
        '
        Me.sldRxMaster.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.sldRxMaster.AutoSize = false
        Me.sldRxMaster.LargeChange = 1
        Me.sldRxMaster.Location = New System.Drawing.Point(87, 20)
        Me.sldRxMaster.Maximum = 100
        Me.sldRxMaster.Name = "sldRxMaster"
        Me.sldRxMaster.Size = New System.Drawing.Size(224, 30)
        Me.sldRxMaster.TabIndex = 0
        Me.sldRxMaster.TickFrequency = 10
        '
        'frmSound
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdOkay
        Me.ClientSize = New System.Drawing.Size(453, 470)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdOkay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpKeyword(Me, "Sound Card Levels")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.Name = "frmSound"
        Me.HelpProvider1.SetShowHelp(Me, true)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sound Card Levels"
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.grpMicrophone.ResumeLayout(false)
        Me.grpMicrophone.PerformLayout
        CType(Me.sldInputGate,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldMicBoost,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldDsp,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldRecordMic,System.ComponentModel.ISupportInitialize).EndInit
        Me.grpPlayback.ResumeLayout(false)
        Me.grpPlayback.PerformLayout
        CType(Me.sldPlayLine,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldPlayMic,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldWave,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldMaster,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage2.ResumeLayout(false)
        Me.grpLineIn.ResumeLayout(false)
        Me.grpLineIn.PerformLayout
        CType(Me.sldRecord,System.ComponentModel.ISupportInitialize).EndInit
        Me.grpRxPlayback.ResumeLayout(false)
        Me.grpRxPlayback.PerformLayout
        CType(Me.sldRxPlayLine,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldRxPlayMic,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldRxWave,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sldRxMaster,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents cmdOkay As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents grpMicrophone As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sldInputGate As System.Windows.Forms.TrackBar
    Friend WithEvents lblBoostSlider As System.Windows.Forms.Label
    Friend WithEvents sldMicBoost As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAttn As System.Windows.Forms.Label
    Friend WithEvents sldDsp As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents sldRecordMic As System.Windows.Forms.TrackBar
    Friend WithEvents lblRecordMic As System.Windows.Forms.Label
    Friend WithEvents chkBoost As System.Windows.Forms.CheckBox
    Friend WithEvents grpPlayback As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlayLineMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkMicPlayMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaveMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkMasterMute As System.Windows.Forms.CheckBox
    Friend WithEvents lblPlayLine As System.Windows.Forms.Label
    Friend WithEvents lblPlayMic As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sldPlayLine As System.Windows.Forms.TrackBar
    Friend WithEvents sldPlayMic As System.Windows.Forms.TrackBar
    Friend WithEvents sldWave As System.Windows.Forms.TrackBar
    Friend WithEvents sldMaster As System.Windows.Forms.TrackBar
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpLineIn As System.Windows.Forms.GroupBox
    Friend WithEvents chkNoMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents lblRecordLine As System.Windows.Forms.Label
    Friend WithEvents sldRecord As System.Windows.Forms.TrackBar
    Friend WithEvents grpRxPlayback As System.Windows.Forms.GroupBox
    Friend WithEvents chkRxLineMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkRxPlayMicMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkRXWaveMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkRxMasterMute As System.Windows.Forms.CheckBox
    Friend WithEvents lblRxPlayLine As System.Windows.Forms.Label
    Friend WithEvents lblRxPlayMic As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents sldRxPlayLine As System.Windows.Forms.TrackBar
    Friend WithEvents sldRxPlayMic As System.Windows.Forms.TrackBar
    Friend WithEvents sldRxWave As System.Windows.Forms.TrackBar
    Friend WithEvents sldRxMaster As System.Windows.Forms.TrackBar
End Class
