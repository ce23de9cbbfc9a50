<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVacLevels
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.chkDisableAudioStream = New System.Windows.Forms.CheckBox
        Me.chkVacWaveMute = New System.Windows.Forms.CheckBox
        Me.chkVacMasterMute = New System.Windows.Forms.CheckBox
        Me.sldWave = New System.Windows.Forms.TrackBar
        Me.sldMaster = New System.Windows.Forms.TrackBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.GroupBox1.SuspendLayout()
        CType(Me.sldWave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblNote)
        Me.GroupBox1.Controls.Add(Me.chkDisableAudioStream)
        Me.GroupBox1.Controls.Add(Me.chkVacWaveMute)
        Me.GroupBox1.Controls.Add(Me.chkVacMasterMute)
        Me.GroupBox1.Controls.Add(Me.sldWave)
        Me.GroupBox1.Controls.Add(Me.sldMaster)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(364, 217)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Virtual Audio Cable Levels"
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(34, 157)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(299, 57)
        Me.lblNote.TabIndex = 7
        Me.lblNote.Text = "Label3"
        '
        'chkDisableAudioStream
        '
        Me.chkDisableAudioStream.AutoSize = True
        Me.chkDisableAudioStream.Location = New System.Drawing.Point(37, 126)
        Me.chkDisableAudioStream.Name = "chkDisableAudioStream"
        Me.chkDisableAudioStream.Size = New System.Drawing.Size(61, 17)
        Me.chkDisableAudioStream.TabIndex = 5
        Me.chkDisableAudioStream.Text = "Disable"
        Me.chkDisableAudioStream.UseVisualStyleBackColor = True
        '
        'chkVacWaveMute
        '
        Me.chkVacWaveMute.AutoSize = True
        Me.chkVacWaveMute.Location = New System.Drawing.Point(290, 80)
        Me.chkVacWaveMute.Name = "chkVacWaveMute"
        Me.chkVacWaveMute.Size = New System.Drawing.Size(50, 17)
        Me.chkVacWaveMute.TabIndex = 4
        Me.chkVacWaveMute.Text = "Mute"
        Me.chkVacWaveMute.UseVisualStyleBackColor = True
        '
        'chkVacMasterMute
        '
        Me.chkVacMasterMute.AutoSize = True
        Me.chkVacMasterMute.Location = New System.Drawing.Point(290, 30)
        Me.chkVacMasterMute.Name = "chkVacMasterMute"
        Me.chkVacMasterMute.Size = New System.Drawing.Size(50, 17)
        Me.chkVacMasterMute.TabIndex = 2
        Me.chkVacMasterMute.Text = "Mute"
        Me.chkVacMasterMute.UseVisualStyleBackColor = True
        '
        'sldWave
        '
        Me.sldWave.AutoSize = False
        Me.sldWave.Location = New System.Drawing.Point(82, 80)
        Me.sldWave.Maximum = 100
        Me.sldWave.Name = "sldWave"
        Me.sldWave.Size = New System.Drawing.Size(191, 30)
        Me.sldWave.TabIndex = 3
        Me.sldWave.TickFrequency = 10
        '
        'sldMaster
        '
        Me.sldMaster.AutoSize = False
        Me.sldMaster.Location = New System.Drawing.Point(82, 30)
        Me.sldMaster.Maximum = 100
        Me.sldMaster.Name = "sldMaster"
        Me.sldMaster.Size = New System.Drawing.Size(191, 30)
        Me.sldMaster.TabIndex = 1
        Me.sldMaster.TickFrequency = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Wave :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Master :"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(323, 248)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(232, 248)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 6
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Equalizer_Net.chm"
        '
        'frmVacLevels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 295)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "65")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.Name = "frmVacLevels"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Virtual Audio Cable Levels"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sldWave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sldWave As System.Windows.Forms.TrackBar
    Friend WithEvents sldMaster As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDisableAudioStream As System.Windows.Forms.CheckBox
    Friend WithEvents chkVacWaveMute As System.Windows.Forms.CheckBox
    Friend WithEvents chkVacMasterMute As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
