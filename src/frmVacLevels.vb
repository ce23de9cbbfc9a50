''' <summary>
''' Shows and adjusts Virtual Audio Cable levels. On load it reads the master volume and mute
''' through module-level functions, and the wave-out volume and selection through frmMain.VACMixer.
''' It disables any wave control whose read does not return 0. Each control event writes its change
''' straight back to the device, and some events also persist the value under CurrentPreset. Window
''' position is restored on load and saved on close.
''' </summary>
Public Class frmVacLevels
    Private Sub frmVacLevels_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveWindowPos(Me)
    End Sub

    Private Sub frmVacLevels_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim volume As Single
        Dim db As Single
        Dim errorCode As Integer
        Dim select1 As Short

        ' Restore the position first so the form opens in place before the device reads.
        GetWindowPos(Me)
        'Volume trackbars
        Try
            sldMaster.Value = GetVirtualVolume(errorCode)
            ' Assigning Checked here raises CheckedChanged when the value changes, which writes
            ' the mute state back and saves it to the preset.
            chkVacMasterMute.Checked = GetVirtualMute(errorCode) 'Still need ByRef

            ' The mixer calls return 0 on success; any other code leaves the wave slider disabled
            ' at 0.
            If frmMain.VACMixer.GetGenericVolume(MSSMIX_DEST_GENERIC_PLAYBACK, MSSMIX_SOURCE_WAVEOUT, volume, db) = 0 Then
                sldWave.Value = volume
                sldWave.Enabled = True
            Else
                sldWave.Value = 0
                sldWave.Enabled = False
            End If

            If frmMain.VACMixer.GetGenericSelect(MSSMIX_DEST_GENERIC_PLAYBACK, MSSMIX_SOURCE_WAVEOUT, select1) = 0 Then
                chkVacWaveMute.Enabled = True
                ' The mixer's select flag is inverted for the checkbox: select 0 means the wave
                ' source is off, shown as muted. chkVacWaveMute_CheckedChanged applies the reverse
                ' mapping.
                If select1 = 0 Then
                    chkVacWaveMute.Checked = True
                Else
                    chkVacWaveMute.Checked = False
                End If
            Else
                chkVacWaveMute.Enabled = False
                chkVacWaveMute.Checked = False
            End If
        Catch ex As Exception
            MsgBox("Unexpected error on Virtual Audio Cable: " & ex.Message, MsgBoxStyle.Critical, Application.ProductName)
        End Try

        ' Mid keeps at most the first 50 characters; shorter descriptions are used whole.
        chkDisableAudioStream.Text = "Disable " & Mid(frmMain.OutputDeviceDescription, 1, 50)

        ' With no stored setting, the default "False" string converts to unchecked.
        chkDisableAudioStream.Checked = CBool(GetSetting(CurrentPreset, "Devices", "MuteOutputDevice", CStr(False)))
        lblNote.Text = "Disabling the Audio Stream does not 'Mute' the Sound Device, rather " & _
                "it shuts off the Equalizers Audio Stream (See Help File)"
        GroupBox1.Text = "Audio Levels : " & frmMain.VacDescription
    End Sub

    Private Sub sldWave_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldWave.Scroll
        ' sender is late-bound, and the same slider value is passed as both volume arguments.
        frmMain.VACMixer.SetGenericVolume(MSSMIX_DEST_GENERIC_PLAYBACK, MSSMIX_SOURCE_WAVEOUT, sender.value, sender.value)
    End Sub

    Private Sub sldMaster_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldMaster.Scroll
        Dim result As Integer
        SetVirtualVolume(sender.value, result) 'Range 0-100 (Vac : 0-65535)
        SaveSetting(CurrentPreset, "Devices", "VACMasterLevel", sender.value)
    End Sub

    Private Sub chkVacMasterMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVacMasterMute.CheckedChanged
        Dim result As Integer
        If sender.checked = True Then
            SetVirtualMute(1, result)
            ' The mute state is stored as 1 or 0 rather than True or False.
            SaveSetting(CurrentPreset, "Devices", "VACMasterMute", 1)
        Else
            SetVirtualMute(0, result)
            SaveSetting(CurrentPreset, "Devices", "VACMasterMute", 0)
        End If
    End Sub

    Private Sub chkVacWaveMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVacWaveMute.CheckedChanged
        Dim select1 As Short
        If sender.checked = True Then
            select1 = 0
        Else
            select1 = 1
        End If

        frmMain.VACMixer.SetGenericSelect(MSSMIX_DEST_GENERIC_PLAYBACK, MSSMIX_SOURCE_WAVEOUT, select1)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub chkDisableAudioStream_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisableAudioStream.CheckedChanged
        ' Sets the main form's stream flag, then persists it so the next load restores the
        ' checkbox.
        frmMain.MuteOutputDevice = sender.checked
        SaveSetting(CurrentPreset, "Devices", "MuteOutputDevice", sender.checked)


    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' Opens topic 65 of the help file in the application's startup folder.
        Help.ShowHelp(HelpParent, Application.StartupPath & _
                       "\equalizer_net.chm", HelpNavigator.TopicId, "65")

    End Sub
End Class
