Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContextMemoryMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClearMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents NewVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
