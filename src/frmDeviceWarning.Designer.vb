<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceWarning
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
        Me.lblMyMessage = New System.Windows.Forms.Label()
        Me.lblExcpetionMessage = New System.Windows.Forms.Label()
        Me.cmdOkay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMyMessage
        '
        Me.lblMyMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMyMessage.Size = New System.Drawing.Size(400, 40)
        Me.lblMyMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMyMessage.Name = "lblMyMessage"
        '
        'lblExcpetionMessage
        '
        Me.lblExcpetionMessage.Location = New System.Drawing.Point(12, 60)
        Me.lblExcpetionMessage.Size = New System.Drawing.Size(400, 60)
        Me.lblExcpetionMessage.Name = "lblExcpetionMessage"
        '
        'cmdOkay
        '
        Me.cmdOkay.Location = New System.Drawing.Point(337, 130)
        Me.cmdOkay.Size = New System.Drawing.Size(75, 23)
        Me.cmdOkay.Text = "OK"
        Me.cmdOkay.Name = "cmdOkay"
        '
        'frmDeviceWarning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblMyMessage)
        Me.Controls.Add(Me.lblExcpetionMessage)
        Me.Controls.Add(Me.cmdOkay)
        Me.ClientSize = New System.Drawing.Size(424, 165)
        Me.Text = "Sound Device Warning"
        Me.AcceptButton = Me.cmdOkay
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmDeviceWarning"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMyMessage As System.Windows.Forms.Label
    Friend WithEvents lblExcpetionMessage As System.Windows.Forms.Label
    Friend WithEvents cmdOkay As System.Windows.Forms.Button
End Class
