''' <summary>
''' Says which sound device could not be made, and why.
''' </summary>
Public Class frmDeviceWarning
    Private Sub cmdOkay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOkay.Click
        Close()
    End Sub
End Class
