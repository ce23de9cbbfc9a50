' Handles events on the settings form: checkbox changes are saved under the current preset and
' flag the form as changed. A button opens a modal radio-finder dialog, set up from the chosen
' radio type and CI-V text, after closing the main form's PTT serial port. The primary port list
' is rebuilt each time it drops down.
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Private Sub chkCTSRTSsame_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCTSRTSsame.CheckedChanged
        SaveSetting(CurrentPreset, "Misc", "RTSCTSame", sender.checked)
        ' Flagging unsaved changes also enables Apply.
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub CheckBoxEcho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEcho.Click
        SaveSetting(CurrentPreset, "Reverb", "CheckBoxEcho", CheckBoxEcho.Checked)
        frmMain.SetEffects()
        Changed()
    End Sub

    Public WithEvents DetectRadio As frmFindRadio

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        DetectRadio = New frmFindRadio
        DetectRadio.RadioType = cmbSignalTo.SelectedItem.ToString
        DetectRadio.Text = "Find: " + cmbSignalTo.SelectedItem.ToString
        DetectRadio.CivAddress = txtIcomCiv.Text
        ' Only an existing, open port is closed.
        If My.Forms.frmMain.PttPort IsNot Nothing Then
            If My.Forms.frmMain.PttPort.IsOpen = True Then
                My.Forms.frmMain.PttPort.Close()
            End If

        End If

        ' ShowDialog blocks until the finder closes, and nothing here reopens the PTT port.
        DetectRadio.ShowDialog()

    End Sub


    Private Sub cmbPrimaryPort_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPrimaryPort.DropDown
        cmbPrimaryPort.Items.Clear()
        Dim Ports() As String = My.Forms.frmMain.GetOrderedPortNames
        ' Clearing first stops repeated drop-downs from duplicating entries, and with no ports the
        ' list stays empty with nothing selected.
        If Ports.Length = 0 Then Exit Sub

        cmbPrimaryPort.Items.AddRange(Ports)
        ' With no stored value this falls back to the first listed port.
        cmbPrimaryPort.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbPrimaryPort.Name, Ports(0))

    End Sub
End Class
