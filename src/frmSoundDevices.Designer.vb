<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoundDevices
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSoundDevices))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbPlayback = New System.Windows.Forms.ComboBox()
        Me.cmbMicrophone = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOkay = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSampleRate = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmbLine = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbVac = New System.Windows.Forms.ComboBox()
        Me.PanelVac = New System.Windows.Forms.Panel()
        Me.btnPostVac = New System.Windows.Forms.RadioButton()
        Me.btnPreVac = New System.Windows.Forms.RadioButton()
        Me.chkDisableVac = New System.Windows.Forms.CheckBox()
        Me.chkReverbEnabled = New System.Windows.Forms.CheckBox()
        Me.btnStandard = New System.Windows.Forms.RadioButton()
        Me.btnLarge = New System.Windows.Forms.RadioButton()
        Me.btnSmall = New System.Windows.Forms.RadioButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblLatency = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbRxPlayback = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkEnableEffectsMessages = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRight = New System.Windows.Forms.RadioButton()
        Me.btnLeft = New System.Windows.Forms.RadioButton()
        Me.btnNormal = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PanelVac.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Playback Device (Tx Audio) : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Microphone Device (Tx Source) :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmbPlayback
        '
        Me.cmbPlayback.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlayback.FormattingEnabled = True
        Me.cmbPlayback.Location = New System.Drawing.Point(175, 21)
        Me.cmbPlayback.Name = "cmbPlayback"
        Me.cmbPlayback.Size = New System.Drawing.Size(234, 21)
        Me.cmbPlayback.TabIndex = 1
        '
        'cmbMicrophone
        '
        Me.cmbMicrophone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMicrophone.FormattingEnabled = True
        Me.cmbMicrophone.Location = New System.Drawing.Point(175, 51)
        Me.cmbMicrophone.Name = "cmbMicrophone"
        Me.cmbMicrophone.Size = New System.Drawing.Size(234, 21)
        Me.cmbMicrophone.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(283, 483)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(57, 23)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOkay
        '
        Me.cmdOkay.Location = New System.Drawing.Point(346, 483)
        Me.cmdOkay.Name = "cmdOkay"
        Me.cmdOkay.Size = New System.Drawing.Size(57, 23)
        Me.cmdOkay.TabIndex = 16
        Me.cmdOkay.Text = "Okay"
        Me.cmdOkay.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(89, 242)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Sample Rate : "
        '
        'cmbSampleRate
        '
        Me.cmbSampleRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSampleRate.FormattingEnabled = True
        Me.cmbSampleRate.Items.AddRange(New Object() {"11025", "16000", "22050", "32000", "44100", "48000", "96000"})
        Me.cmbSampleRate.Location = New System.Drawing.Point(172, 239)
        Me.cmbSampleRate.Name = "cmbSampleRate"
        Me.cmbSampleRate.Size = New System.Drawing.Size(127, 21)
        Me.cmbSampleRate.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(102, 273)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Buffer Size : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(52, 333)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Audio Thread Priority : "
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        Me.cmbPriority.Items.AddRange(New Object() {"Low", "Below Normal", "Normal", "Above Normal", "Highest"})
        Me.cmbPriority.Location = New System.Drawing.Point(172, 330)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(127, 21)
        Me.cmbPriority.TabIndex = 12
        '
        'cmdEnd
        '
        Me.cmdEnd.ForeColor = System.Drawing.Color.Red
        Me.cmdEnd.Location = New System.Drawing.Point(48, 483)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(78, 23)
        Me.cmdEnd.TabIndex = 17
        Me.cmdEnd.Text = "End Program"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'cmbLine
        '
        Me.cmbLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLine.FormattingEnabled = True
        Me.cmbLine.Location = New System.Drawing.Point(172, 202)
        Me.cmbLine.Name = "cmbLine"
        Me.cmbLine.Size = New System.Drawing.Size(234, 21)
        Me.cmbLine.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Line In Device (Rx Source) : "
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(220, 483)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(57, 23)
        Me.cmdHelp.TabIndex = 15
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(64, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Virtual Audio Cable : "
        '
        'cmbVac
        '
        Me.cmbVac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVac.FormattingEnabled = True
        Me.cmbVac.Location = New System.Drawing.Point(175, 80)
        Me.cmbVac.Name = "cmbVac"
        Me.cmbVac.Size = New System.Drawing.Size(234, 21)
        Me.cmbVac.TabIndex = 4
        '
        'PanelVac
        '
        Me.PanelVac.Controls.Add(Me.btnPostVac)
        Me.PanelVac.Controls.Add(Me.btnPreVac)
        Me.PanelVac.Location = New System.Drawing.Point(260, 109)
        Me.PanelVac.Name = "PanelVac"
        Me.PanelVac.Size = New System.Drawing.Size(149, 24)
        Me.PanelVac.TabIndex = 6
        '
        'btnPostVac
        '
        Me.btnPostVac.AutoSize = True
        Me.btnPostVac.Location = New System.Drawing.Point(77, 3)
        Me.btnPostVac.Name = "btnPostVac"
        Me.btnPostVac.Size = New System.Drawing.Size(71, 17)
        Me.btnPostVac.TabIndex = 7
        Me.btnPostVac.TabStop = True
        Me.btnPostVac.Text = "Post Proc"
        Me.btnPostVac.UseVisualStyleBackColor = True
        '
        'btnPreVac
        '
        Me.btnPreVac.AutoSize = True
        Me.btnPreVac.Location = New System.Drawing.Point(5, 3)
        Me.btnPreVac.Name = "btnPreVac"
        Me.btnPreVac.Size = New System.Drawing.Size(66, 17)
        Me.btnPreVac.TabIndex = 6
        Me.btnPreVac.TabStop = True
        Me.btnPreVac.Text = "Pre Proc"
        Me.btnPreVac.UseVisualStyleBackColor = True
        '
        'chkDisableVac
        '
        Me.chkDisableVac.AutoSize = True
        Me.chkDisableVac.Location = New System.Drawing.Point(174, 114)
        Me.chkDisableVac.Name = "chkDisableVac"
        Me.chkDisableVac.Size = New System.Drawing.Size(85, 17)
        Me.chkDisableVac.TabIndex = 5
        Me.chkDisableVac.Text = "Disable VAC"
        Me.chkDisableVac.UseVisualStyleBackColor = True
        '
        'chkReverbEnabled
        '
        Me.chkReverbEnabled.AutoSize = True
        Me.chkReverbEnabled.Location = New System.Drawing.Point(99, 370)
        Me.chkReverbEnabled.Name = "chkReverbEnabled"
        Me.chkReverbEnabled.Size = New System.Drawing.Size(145, 17)
        Me.chkReverbEnabled.TabIndex = 13
        Me.chkReverbEnabled.Text = "Enable Effects Processor"
        Me.chkReverbEnabled.UseVisualStyleBackColor = True
        '
        'btnStandard
        '
        Me.btnStandard.AutoSize = True
        Me.btnStandard.Location = New System.Drawing.Point(224, 271)
        Me.btnStandard.Name = "btnStandard"
        Me.btnStandard.Size = New System.Drawing.Size(68, 17)
        Me.btnStandard.TabIndex = 10
        Me.btnStandard.TabStop = True
        Me.btnStandard.Text = "Standard"
        Me.btnStandard.UseVisualStyleBackColor = True
        '
        'btnLarge
        '
        Me.btnLarge.AutoSize = True
        Me.btnLarge.Location = New System.Drawing.Point(298, 271)
        Me.btnLarge.Name = "btnLarge"
        Me.btnLarge.Size = New System.Drawing.Size(52, 17)
        Me.btnLarge.TabIndex = 11
        Me.btnLarge.TabStop = True
        Me.btnLarge.Text = "Large"
        Me.btnLarge.UseVisualStyleBackColor = True
        '
        'btnSmall
        '
        Me.btnSmall.AutoSize = True
        Me.btnSmall.Location = New System.Drawing.Point(168, 271)
        Me.btnSmall.Name = "btnSmall"
        Me.btnSmall.Size = New System.Drawing.Size(50, 17)
        Me.btnSmall.TabIndex = 9
        Me.btnSmall.TabStop = True
        Me.btnSmall.Text = "Small"
        Me.btnSmall.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Equalizer_Net.chm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(52, 516)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(326, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Please Check Sound Card Levels After Reselecting Sound Devices"
        Me.Label8.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(66, 303)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(103, 13)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "Estimated Latency : "
        '
        'lblLatency
        '
        Me.lblLatency.AutoSize = True
        Me.lblLatency.Location = New System.Drawing.Point(172, 303)
        Me.lblLatency.Name = "lblLatency"
        Me.lblLatency.Size = New System.Drawing.Size(39, 13)
        Me.lblLatency.TabIndex = 20
        Me.lblLatency.Text = "Label9"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Playback Device (Rx Audio) : "
        '
        'cmbRxPlayback
        '
        Me.cmbRxPlayback.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRxPlayback.FormattingEnabled = True
        Me.cmbRxPlayback.Location = New System.Drawing.Point(175, 151)
        Me.cmbRxPlayback.Name = "cmbRxPlayback"
        Me.cmbRxPlayback.Size = New System.Drawing.Size(234, 21)
        Me.cmbRxPlayback.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(172, 175)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(189, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "(May be same as Tx Playback Device)"
        '
        'chkEnableEffectsMessages
        '
        Me.chkEnableEffectsMessages.AutoSize = True
        Me.chkEnableEffectsMessages.Location = New System.Drawing.Point(98, 395)
        Me.chkEnableEffectsMessages.Name = "chkEnableEffectsMessages"
        Me.chkEnableEffectsMessages.Size = New System.Drawing.Size(236, 17)
        Me.chkEnableEffectsMessages.TabIndex = 24
        Me.chkEnableEffectsMessages.Text = "Enable Error Messages on Effects Processor"
        Me.chkEnableEffectsMessages.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRight)
        Me.GroupBox1.Controls.Add(Me.btnLeft)
        Me.GroupBox1.Controls.Add(Me.btnNormal)
        Me.GroupBox1.Location = New System.Drawing.Point(48, 418)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 55)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pseudo Stereo"
        '
        'btnRight
        '
        Me.btnRight.AutoSize = True
        Me.btnRight.Location = New System.Drawing.Point(241, 23)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(83, 17)
        Me.btnRight.TabIndex = 2
        Me.btnRight.TabStop = True
        Me.btnRight.Text = "Rght Master"
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.btnLeft.AutoSize = True
        Me.btnLeft.Location = New System.Drawing.Point(126, 23)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(78, 17)
        Me.btnLeft.TabIndex = 1
        Me.btnLeft.TabStop = True
        Me.btnLeft.Text = "Left Master"
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'btnNormal
        '
        Me.btnNormal.AutoSize = True
        Me.btnNormal.Location = New System.Drawing.Point(31, 23)
        Me.btnNormal.Name = "btnNormal"
        Me.btnNormal.Size = New System.Drawing.Size(58, 17)
        Me.btnNormal.TabIndex = 0
        Me.btnNormal.TabStop = True
        Me.btnNormal.Text = "Normal"
        Me.btnNormal.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(154, 483)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 23)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Refresh"
        Me.ToolTip1.SetToolTip(Me.Button1, "Refresh sound devices" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(37, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "(Duplicate Output Stream)"
        '
        'frmSoundDevices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(432, 538)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkEnableEffectsMessages)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbRxPlayback)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblLatency)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkReverbEnabled)
        Me.Controls.Add(Me.chkDisableVac)
        Me.Controls.Add(Me.PanelVac)
        Me.Controls.Add(Me.cmbVac)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbLine)
        Me.Controls.Add(Me.btnSmall)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.cmbPriority)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnLarge)
        Me.Controls.Add(Me.btnStandard)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbSampleRate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdOkay)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmbMicrophone)
        Me.Controls.Add(Me.cmbPlayback)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider1.SetHelpKeyword(Me, "Sound Devices")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSoundDevices"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Sound Devices"
        Me.PanelVac.ResumeLayout(False)
        Me.PanelVac.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPlayback As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMicrophone As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOkay As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSampleRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents cmbLine As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbVac As System.Windows.Forms.ComboBox
    Friend WithEvents PanelVac As System.Windows.Forms.Panel
    Friend WithEvents btnPostVac As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreVac As System.Windows.Forms.RadioButton
    Friend WithEvents chkDisableVac As System.Windows.Forms.CheckBox
    Friend WithEvents chkReverbEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents btnStandard As System.Windows.Forms.RadioButton
    Friend WithEvents btnLarge As System.Windows.Forms.RadioButton
    Friend WithEvents btnSmall As System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblLatency As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbRxPlayback As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkEnableEffectsMessages As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRight As System.Windows.Forms.RadioButton
    Friend WithEvents btnLeft As System.Windows.Forms.RadioButton
    Friend WithEvents btnNormal As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
