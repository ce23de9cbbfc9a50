<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindRadio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindRadio))
        Me.FindRadio = New System.ComponentModel.BackgroundWorker()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chkDisableHandShake = New System.Windows.Forms.CheckBox()
        Me.chkDisableRTS = New System.Windows.Forms.CheckBox()
        Me.cmbPower = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FindRadio
        '
        Me.FindRadio.WorkerSupportsCancellation = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(473, 208)
        Me.TextBox1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(398, 285)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(317, 285)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Start"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chkDisableHandShake
        '
        Me.chkDisableHandShake.AutoSize = True
        Me.chkDisableHandShake.Location = New System.Drawing.Point(12, 231)
        Me.chkDisableHandShake.Name = "chkDisableHandShake"
        Me.chkDisableHandShake.Size = New System.Drawing.Size(237, 17)
        Me.chkDisableHandShake.TabIndex = 3
        Me.chkDisableHandShake.Text = "Disable Handshake (Some Kenwood cables)"
        Me.chkDisableHandShake.UseVisualStyleBackColor = True
        '
        'chkDisableRTS
        '
        Me.chkDisableRTS.AutoSize = True
        Me.chkDisableRTS.Location = New System.Drawing.Point(270, 231)
        Me.chkDisableRTS.Name = "chkDisableRTS"
        Me.chkDisableRTS.Size = New System.Drawing.Size(194, 17)
        Me.chkDisableRTS.TabIndex = 4
        Me.chkDisableRTS.Text = "Disable RTS (Earlier Yaesu Models)"
        Me.chkDisableRTS.UseVisualStyleBackColor = True
        '
        'cmbPower
        '
        Me.cmbPower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPower.FormattingEnabled = True
        Me.cmbPower.Items.AddRange(New Object() {"None", "RTS", "DTR"})
        Me.cmbPower.Location = New System.Drawing.Point(97, 9)
        Me.cmbPower.Name = "cmbPower"
        Me.cmbPower.Size = New System.Drawing.Size(62, 21)
        Me.cmbPower.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbPower)
        Me.Panel1.Location = New System.Drawing.Point(7, 264)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 65)
        Me.Panel1.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(231, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Some Icom and Yaesu TTL cables usually RTS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Interface Power: "
        '
        'frmFindRadio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 355)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkDisableRTS)
        Me.Controls.Add(Me.chkDisableHandShake)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFindRadio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Find Radio"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FindRadio As System.ComponentModel.BackgroundWorker
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkDisableHandShake As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisableRTS As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPower As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
