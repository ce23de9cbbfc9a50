<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecord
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
        Me.btnRecord = New System.Windows.Forms.Button()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.chkKeyRadio = New System.Windows.Forms.CheckBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnRecord
        '
        Me.btnRecord.Location = New System.Drawing.Point(12, 12)
        Me.btnRecord.Size = New System.Drawing.Size(75, 23)
        Me.btnRecord.Text = "Record"
        Me.btnRecord.Name = "btnRecord"
        '
        'btnPlay
        '
        Me.btnPlay.Location = New System.Drawing.Point(93, 12)
        Me.btnPlay.Size = New System.Drawing.Size(75, 23)
        Me.btnPlay.Text = "Play"
        Me.btnPlay.Name = "btnPlay"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(174, 12)
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.Text = "Stop"
        Me.btnStop.Name = "btnStop"
        '
        'chkKeyRadio
        '
        Me.chkKeyRadio.Location = New System.Drawing.Point(12, 45)
        Me.chkKeyRadio.Size = New System.Drawing.Size(237, 20)
        Me.chkKeyRadio.Text = "Key the radio while playing"
        Me.chkKeyRadio.Name = "chkKeyRadio"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 72)
        Me.lblStatus.Size = New System.Drawing.Size(237, 20)
        Me.lblStatus.Text = "Stopped"
        Me.lblStatus.Name = "lblStatus"
        '
        'frmRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnRecord)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.chkKeyRadio)
        Me.Controls.Add(Me.lblStatus)
        Me.ClientSize = New System.Drawing.Size(261, 100)
        Me.Text = "Record && Play"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmRecord"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRecord As System.Windows.Forms.Button
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents chkKeyRadio As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
End Class
