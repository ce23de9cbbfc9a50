<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceive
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
        Me.lstFilters = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLow = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtHigh = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstFilters
        '
        Me.lstFilters.Location = New System.Drawing.Point(12, 12)
        Me.lstFilters.Size = New System.Drawing.Size(160, 134)
        Me.lstFilters.Name = "lstFilters"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(185, 15)
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.Text = "Name"
        Me.Label1.Name = "Label1"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(235, 12)
        Me.txtName.Size = New System.Drawing.Size(100, 20)
        Me.txtName.Name = "txtName"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(185, 41)
        Me.Label2.Size = New System.Drawing.Size(45, 20)
        Me.Label2.Text = "Low Hz"
        Me.Label2.Name = "Label2"
        '
        'txtLow
        '
        Me.txtLow.Location = New System.Drawing.Point(235, 38)
        Me.txtLow.Size = New System.Drawing.Size(100, 20)
        Me.txtLow.Name = "txtLow"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(185, 67)
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.Text = "High Hz"
        Me.Label3.Name = "Label3"
        '
        'txtHigh
        '
        Me.txtHigh.Location = New System.Drawing.Point(235, 64)
        Me.txtHigh.Size = New System.Drawing.Size(100, 20)
        Me.txtHigh.Name = "txtHigh"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(185, 94)
        Me.cmdSave.Size = New System.Drawing.Size(72, 23)
        Me.cmdSave.Text = "Save"
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(263, 94)
        Me.cmdDelete.Size = New System.Drawing.Size(72, 23)
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(263, 123)
        Me.cmdClose.Size = New System.Drawing.Size(72, 23)
        Me.cmdClose.Text = "Close"
        Me.cmdClose.Name = "cmdClose"
        '
        'frmReceive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lstFilters)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLow)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHigh)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(347, 158)
        Me.Text = "Receive Settings"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmReceive"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstFilters As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLow As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHigh As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
