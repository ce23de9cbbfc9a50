''' <summary>
''' Shown at exit while the program is unlicensed: how long it ran, and the way to a licence.
''' When the caller disabled Close, it is enabled after a few seconds.
''' </summary>
Public Class frmNag
    Private Sub frmNag_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblMessage.Text = Application.ProductName & " is not licensed." & vbCr & vbCr & _
            "This session ran for " & CInt((AppEndTime - AppStartTime).TotalMinutes) & " minute(s)." & vbCr & vbCr & _
            "Please purchase a license key to support its development."
        Timer1.Enabled = Not Button2.Enabled
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Button2.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        frmLicenseManager.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub frmNag_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not Button2.Enabled
    End Sub
End Class
