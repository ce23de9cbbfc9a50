' Handles the application events of the Visual Basic application framework. When an exception goes
' unhandled, the error form's text box is filled with build, OS and machine details plus the
' exception text, and the form is shown modally. A second launch either shows a balloon tip from
' the tray icon or brings the main window forward.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged

        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        End Sub

        ''' <summary>
        ''' Each header line is appended after a CRLF. Ampersands are removed from the exception
        ''' text before the modal dialog opens.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            My.Forms.frmException.txtError.Text = "RenriRex 10 Band Equalizer 2012"
            My.Forms.frmException.txtError.Text &= vbCrLf & "Build Date :" & My.Settings.BuildDate.ToString()
            My.Forms.frmException.txtError.Text &= vbCrLf & "OS Version: " & My.Computer.Info.OSFullName
            My.Forms.frmException.txtError.Text &= vbCrLf & "Computer Name:" & My.Computer.Name
            My.Forms.frmException.txtError.Text &= vbCrLf & vbCrLf & vbCrLf & Replace(e.Exception.ToString(), "&", "")
            My.Forms.frmException.ShowDialog()
        End Sub

        ''' <summary>
        ''' Only raised in single-instance mode, inside the already-running instance.
        ''' </summary>
        Public Sub Me_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' A visible tray icon gets a 3000 ms balloon tip, and the main form is left as it is.
            If My.Forms.frmMain.NotifyIcon1.Visible Then
                My.Forms.frmMain.NotifyIcon1.ShowBalloonTip(3000)
                Exit Sub
            End If
            My.Forms.frmMain.BringToFront()
            My.Forms.frmMain.Show()
        End Sub

    End Class

End Namespace
