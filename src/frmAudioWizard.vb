''' <summary>
''' Helps set the microphone's record level from the live input peak.
''' </summary>
Public Class frmAudioWizard
    Private Sub frmAudioWizard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim result As Integer
        ' The mixer's level is kept within 0 to 100 before it is given to the slider.
        sldLevel.Value = Math.Max(0, Math.Min(100, GetMicRecordVolume(result)))
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The peak is capped at 32767, the largest 16-bit sample, so the ratio below never exceeds
        ' 1.
        Dim peak = Math.Min(32767, NoiseGatePeak)
        prgPeak.Value = CInt(peak)
        ' The reading is in dB below full scale. A peak of 16384 gives 20 * Log10(0.5), shown as
        ' -6.0 dB. Peaks below 1 show "silence" because the log of zero is undefined.
        lblPeak.Text = "Peak: " & If(peak < 1, "silence", Format(20 * Math.Log10(peak / 32767), "0.0") & " dB") & If(frmMain.EqInTx, "", "  (not transmitting)")
    End Sub

    Private Sub sldLevel_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldLevel.Scroll
        Dim result As Integer
        SetMicRecordVolume(sldLevel.Value, result)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub frmAudioWizard_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the timer so no tick runs after the form closes.
        Timer1.Enabled = False
    End Sub
End Class
