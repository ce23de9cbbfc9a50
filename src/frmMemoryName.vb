''' <summary>
''' Edits a quick memory's name. On closing, including when Enter is pressed, the text is saved in
''' the current preset's QuickMem section under "QuickMem" plus txtName's Tag, so Tag must be set
''' before the form closes.
''' </summary>
Public Class frmMemoryName

    Private Sub frmMemoryName_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSetting(CurrentPreset, "QuickMem", "QuickMem" & txtName.Tag.ToString, txtName.Text)
    End Sub

    Private Sub frmMemoryName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtName.SelectAll()
    End Sub

    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Close()
        End If
    End Sub

End Class
