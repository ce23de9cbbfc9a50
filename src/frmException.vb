''' <summary>
''' Shows the report of an error that nothing else handled.
''' </summary>
Public Class frmException
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
