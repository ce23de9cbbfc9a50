Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ResetToFactoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusNotch As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SetEqualizerFlatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents MiscToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusIdAfterTransmit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReceiveSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RunTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseEqualizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusAGC As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SignalPort As System.IO.Ports.SerialPort
    Friend WithEvents StatusTune As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InOverLoad As System.Windows.Forms.PictureBox
    Friend WithEvents OutOverLoad As System.Windows.Forms.PictureBox
    Friend WithEvents EmailRenriRexSoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PurchaseLicenseKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadPresetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPreset As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CheckForUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerifyThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents AudioGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RevesionHIstoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusOnTens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatPort As System.IO.Ports.SerialPort
    Friend WithEvents AutoUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnPreset4 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreset3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreset2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreset1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
