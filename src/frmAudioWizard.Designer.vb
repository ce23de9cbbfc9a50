<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAudioWizard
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.prgPeak = New System.Windows.Forms.ProgressBar()
        Me.lblPeak = New System.Windows.Forms.Label()
        Me.sldLevel = New System.Windows.Forms.TrackBar()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblHelp
        '
        Me.lblHelp.Location = New System.Drawing.Point(12, 12)
        Me.lblHelp.Size = New System.Drawing.Size(330, 45)
        Me.lblHelp.Text = "Speak into the microphone as you do on the air. Set the record level so that the peaks reach about three quarters of the bar."
        Me.lblHelp.Name = "lblHelp"
        '
        'prgPeak
        '
        Me.prgPeak.Location = New System.Drawing.Point(12, 62)
        Me.prgPeak.Size = New System.Drawing.Size(330, 20)
        Me.prgPeak.Maximum = 32767
        Me.prgPeak.Name = "prgPeak"
        '
        'lblPeak
        '
        Me.lblPeak.Location = New System.Drawing.Point(12, 87)
        Me.lblPeak.Size = New System.Drawing.Size(330, 20)
        Me.lblPeak.Name = "lblPeak"
        '
        'sldLevel
        '
        Me.sldLevel.Location = New System.Drawing.Point(12, 110)
        Me.sldLevel.Size = New System.Drawing.Size(330, 45)
        Me.sldLevel.Maximum = 100
        Me.sldLevel.TickFrequency = 10
        Me.sldLevel.Name = "sldLevel"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(267, 160)
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.Text = "Close"
        Me.cmdClose.Name = "cmdClose"
        '
        'Timer1
        '
        Me.Timer1.Interval = 100
        '
        'frmAudioWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.prgPeak)
        Me.Controls.Add(Me.lblPeak)
        Me.Controls.Add(Me.sldLevel)
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(354, 195)
        Me.Text = "Microphone Level Wizard"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmAudioWizard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents prgPeak As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPeak As System.Windows.Forms.Label
    Friend WithEvents sldLevel As System.Windows.Forms.TrackBar
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
