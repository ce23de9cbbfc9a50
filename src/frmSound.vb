''' <summary>
''' Shows and adjusts sound-card levels for two playback sides, TX and RX, chosen by the tab
''' control. Loading the form or switching tabs closes the sound card and reopens it with that
''' side's output device plus the microphone and line inputs. Each level is then read through Get
''' helpers that report into errorCode, and each control is enabled only when its read succeeds.
''' Wave volume and mute go through frmMain.WaveMixer or RxMixer, located by matching control names;
''' the control numbers found are kept in shared fields that the event handlers use. Slider and
''' checkbox events write straight back to the device, and closing offers to mute microphone
''' playback on both devices and saves levels under the current preset.
''' </summary>
Public Class frmSound
    ''' <summary>
    ''' Index of the mixer control whose name contains "MUT". It is shared by the TX and RX sides,
    ''' so it points into whichever mixer was initialized last. The init loops do not reset it, so
    ''' it keeps its previous value when no name matches.
    ''' </summary>
    Private WaveMuteControlNumber As Short
    ''' <summary>
    ''' Index of the wave volume control in the current mixer; -1 means none was found, and the wave
    ''' slider is then disabled.
    ''' </summary>
    Private WaveVolumeControlNumber As Short = -1
    ''' <summary>
    ''' Set True after Load has run the first InitControls, and False at close once the RX mixer
    ''' state has been handled.
    ''' </summary>
    Private SoundCardOpen As Boolean = False


    ''' <summary>
    ''' Index 0 is the TX tab and any other index is the RX tab. The sound card is closed first
    ''' because each Init routine reopens it with a different output device, so only one device is
    ''' open at a time.
    ''' </summary>
    Public Sub InitControls(ByVal _index As Integer)
        If _index = 0 Then
            CloseSoundCard(False)
            InitTxContols()
        Else
            CloseSoundCard(False)
            InitRxContols()
        End If

    End Sub

    ''' <summary>
    ''' Both Init routines open the card themselves, so the Master, Mic and Line helpers below act
    ''' on the TX output device opened here.
    ''' </summary>
    Public Sub InitTxContols()
        Dim errorCode As Integer = 0, controlIndex As Short, _Min As Integer, _Max As Integer, _Step As Integer
        OpenSoundCard(frmMain.OutputGuid.ToString, My.Forms.frmMain.MicInputGuid.ToString, My.Forms.frmMain.LineInputGuid.ToString)

        ' When RX and TX share one output device there is nothing separate to set, so the RX group
        ' is greyed out.
        If frmMain.RxOutputGuid = frmMain.OutputGuid Then
            grpRxPlayback.Enabled = False
        Else
            grpRxPlayback.Enabled = True
        End If

        grpPlayback.Text = "TX PlayBack Device: " & My.Forms.frmMain.OutputDeviceDescription
        grpMicrophone.Text = "Microphone : " & My.Forms.frmMain.MicInputDeviceDescription

        Try
            ' Reapplies the mixer state saved for this preset. The default passed to GetSetting is
            ' the mixer's current state, so when nothing has been saved the current levels are
            ' written back unchanged.
            frmMain.WaveMixer.SetMixerState(GetSetting(CurrentPreset, "Devices", "WaveLevels", frmMain.WaveMixer.GetMixerState(errorCode)))
            With frmMain.WaveMixer
                WaveVolumeControlNumber = -1
                ' The loop never exits early, so the last control whose upper-cased name contains
                ' "VOL" wins.
                For controlIndex = 0 To .NControls - 1
                    .ControlNumber = controlIndex
                    If InStr(UCase(.ControlName), "VOL") <> 0 Then
                        WaveVolumeControlNumber = .ControlNumber
                    End If

                Next controlIndex
                If WaveVolumeControlNumber <> -1 Then
                    sldWave.Enabled = True
                    .ControlNumber = WaveVolumeControlNumber
                    ' Mixer values are divided by 655 (65536 \ 100) to map them to 0..100. For
                    ' example, 32768 \ 655 = 50, and 65535 \ 655 = 100.
                    sldWave.Value = .GetControlValue(0) \ ((256 * 256) \ 100)
                Else
                    sldWave.Enabled = False
                    sldWave.Value = 0
                End If

                ' Unlike the volume search, this loop stops at the first name containing "MUT".
                For controlIndex = 0 To .NControls - 1
                    .ControlNumber = controlIndex
                    If InStr(UCase(.ControlName), "MUT") <> 0 Then
                        ' The number is kept first, as setting Checked writes the mute to it.
                        WaveMuteControlNumber = .ControlNumber
                        chkWaveMute.Checked = CBool(.GetControlValue(0))
                        Exit For
                    End If
                Next controlIndex
            End With
        Catch
            sldWave.Enabled = False
            chkWaveMute.Enabled = False
            Label2.Enabled = False
        End Try

        ' errorCode is reused by every helper and overwritten on each call; 0 means the read
        ' worked, and other values leave that control disabled.
        sldMaster.Value = GetMasterVolume(errorCode)
        If errorCode = 0 Then
            sldMaster.Enabled = True
        Else
            sldMaster.Enabled = False
        End If
        chkMasterMute.Checked = GetMasterMute(errorCode)
        If errorCode = 0 Then
            chkMasterMute.Enabled = True
        Else
            chkMasterMute.Enabled = False
            chkMasterMute.Checked = False
        End If
        sldPlayMic.Value = GetMicPlayBack(errorCode)
        If errorCode = 0 Then
            sldPlayMic.Enabled = True
            lblPlayMic.Enabled = True
        Else
            sldPlayMic.Enabled = False
            sldPlayMic.Value = 0
            lblPlayMic.Enabled = False
        End If
        chkMicPlayMute.Checked = GetMicPlayBackMute(errorCode)
        ' Only the value 1 disables this box, so other non-zero codes still leave it enabled.
        If errorCode = 1 Then
            chkMicPlayMute.Enabled = False
            chkMicPlayMute.Checked = False
        Else
            chkMicPlayMute.Enabled = True
        End If
        sldPlayLine.Value = GetLinePlayBack(errorCode)
        If errorCode = 0 Then
            sldPlayLine.Enabled = True
            lblPlayLine.Enabled = True
        Else
            sldPlayLine.Enabled = False
            sldPlayLine.Value = 0
            lblPlayLine.Enabled = False
        End If
        chkPlayLineMute.Checked = GetLinePlayBackMute(errorCode)
        If errorCode = 0 Then
            chkPlayLineMute.Enabled = True
        Else
            chkPlayLineMute.Enabled = False
            chkPlayLineMute.Checked = False
        End If

        sldRecordMic.Value = GetMicRecordVolume(errorCode)
        If errorCode = 0 Then
            sldRecordMic.Enabled = True
            lblRecordMic.Enabled = True
        Else
            sldRecordMic.Enabled = False
            sldRecordMic.Value = 0
            lblRecordMic.Enabled = False
        End If

        ' A device with a simple boost switch uses the checkbox. Otherwise, a stepped boost slider
        ' is tried, and the slider is used only when GetMicSliderDetails returns 0.
        chkBoost.Checked = GetMicBoost(errorCode)
        If errorCode = 0 Then
            chkBoost.Enabled = True
            Label3.Enabled = True
            sldMicBoost.Enabled = False
            lblBoostSlider.Enabled = False
        Else
            chkBoost.Enabled = False
            chkBoost.Checked = False

            If GetMicSliderDetails(errorCode, _Min, _Max, _Step) = 0 Then


                Label3.Enabled = True
                sldMicBoost.Enabled = True

                ' Minimum and Maximum are set before Value because a TrackBar throws when Value
                ' falls outside its range.
                sldMicBoost.Minimum = _Min
                sldMicBoost.Maximum = _Max
                sldMicBoost.LargeChange = _Step
                sldMicBoost.SmallChange = _Step
                sldMicBoost.TickFrequency = _Step
                sldMicBoost.Value = GetMicSliderBoost(errorCode)
                ' The label shows the boost as "+N dB" using the slider value, for example "+20
                ' dB".
                lblBoostSlider.Text = "+" & sldMicBoost.Value.ToString & " dB"

            Else
                sldMicBoost.Enabled = False
                lblBoostSlider.Enabled = False
                Label3.Enabled = False
            End If
        End If

        ' Setting sldDsp.Value raises ValueChanged, which sldDsp_Scroll also handles. When the
        ' stored value differs, that handler updates MicrophoneAttenuation and lblAttn and saves
        ' the setting again.
        sldDsp.Value = CInt(GetSetting(CurrentPreset, "Devices", "MicrophoneAttn", CStr(0)))
        ' sldInputGate's handler only listens to Scroll, so its label is updated here by hand, and
        ' InputGateLevel is not changed by this line.
        sldInputGate.Value = CInt(GetSetting(CurrentPreset, "Misc", "sldInputGate", CStr(0)))
        Label5.Text = sldInputGate.Value.ToString

    End Sub

    ''' <summary>
    ''' Mirrors InitTxContols for the RX output and RxMixer, with state saved under "RxWaveLevels".
    ''' It sets line record volume and the no-monitor option instead of mic record volume and boost.
    ''' </summary>
    Public Sub InitRxContols()
        Dim errorCode As Integer = 0, controlIndex As Short

        ' The Master, Mic and Line helpers below now act on the RX output device.
        OpenSoundCard(frmMain.RxOutputGuid.ToString, My.Forms.frmMain.MicInputGuid.ToString, My.Forms.frmMain.LineInputGuid.ToString)

        If frmMain.RxOutputGuid = frmMain.OutputGuid Then
            grpRxPlayback.Enabled = False
        Else
            grpRxPlayback.Enabled = True
        End If

        grpRxPlayback.Text = "Rx PlayBack Device: " & My.Forms.frmMain.RxOutputDeviceDescription
        grpLineIn.Text = "Line In : " & My.Forms.frmMain.InputDeviceDescription

        Try
            ' The saved RX state is used when present; otherwise the mixer's own current state is
            ' reapplied.
            frmMain.RxMixer.SetMixerState(GetSetting(CurrentPreset, "Devices", "RxWaveLevels", frmMain.RxMixer.GetMixerState(errorCode)))
            With frmMain.RxMixer
                WaveVolumeControlNumber = -1
                For controlIndex = 0 To .NControls - 1
                    .ControlNumber = controlIndex
                    If InStr(UCase(.ControlName), "VOL") <> 0 Then
                        WaveVolumeControlNumber = .ControlNumber
                    End If

                Next controlIndex
                If WaveVolumeControlNumber <> -1 Then
                    sldRxWave.Enabled = True
                    .ControlNumber = WaveVolumeControlNumber
                    ' This uses the same scaling as the TX slider: the mixer value is divided by
                    ' 655, so 65535 becomes 100.
                    sldRxWave.Value = .GetControlValue(0) \ ((256 * 256) \ 100)
                Else
                    sldRxWave.Enabled = False
                    sldRxWave.Value = 0
                End If

                For controlIndex = 0 To .NControls - 1
                    .ControlNumber = controlIndex
                    If InStr(UCase(.ControlName), "MUT") <> 0 Then
                        WaveMuteControlNumber = .ControlNumber
                        chkRXWaveMute.Checked = CBool(.GetControlValue(0))
                        Exit For
                    End If
                Next controlIndex
            End With
        Catch
            sldRxWave.Enabled = False
            chkRXWaveMute.Enabled = False
            Label9.Enabled = False
        End Try

        sldRxMaster.Value = GetMasterVolume(errorCode)
        If errorCode = 0 Then
            sldRxMaster.Enabled = True
        Else
            sldRxMaster.Enabled = False
        End If
        chkRxMasterMute.Checked = GetMasterMute(errorCode)
        If errorCode = 0 Then
            chkRxMasterMute.Enabled = True
        Else
            chkRxMasterMute.Enabled = False
            chkRxMasterMute.Checked = False
        End If
        sldRxPlayMic.Value = GetMicPlayBack(errorCode)
        If errorCode = 0 Then
            sldRxPlayMic.Enabled = True
            lblRxPlayMic.Enabled = True
        Else
            sldRxPlayMic.Enabled = False
            sldRxPlayMic.Value = 0
            lblRxPlayMic.Enabled = False
        End If
        chkRxPlayMicMute.Checked = GetMicPlayBackMute(errorCode)
        If errorCode = 1 Then
            chkRxPlayMicMute.Enabled = False
            chkRxPlayMicMute.Checked = False
        Else
            chkRxPlayMicMute.Enabled = True
        End If
        sldRxPlayLine.Value = GetLinePlayBack(errorCode)
        If errorCode = 0 Then
            sldRxPlayLine.Enabled = True
            lblRxPlayLine.Enabled = True
        Else
            sldRxPlayLine.Enabled = False
            sldRxPlayLine.Value = 0
            lblRxPlayLine.Enabled = False
        End If
        chkRxLineMute.Checked = GetLinePlayBackMute(errorCode)
        If errorCode = 0 Then
            chkRxLineMute.Enabled = True
        Else
            chkRxLineMute.Enabled = False
            chkRxLineMute.Checked = False
        End If

        ' The RX tab records from line-in, so this reads line record volume instead of the
        ' microphone.
        sldRecord.Value = GetLineRecordVolume(errorCode)
        If errorCode = 0 Then
            sldRecord.Enabled = True
            lblRecordLine.Enabled = True
        Else
            sldRecord.Enabled = False
            sldRecord.Value = 0
            lblRecordLine.Enabled = False
        End If

        ' Like every row above, this box is unchecked and disabled when the read reports a
        ' non-zero errorCode.
        chkNoMonitor.Checked = GetNoMonitor(errorCode)
        If errorCode = 0 Then
            chkNoMonitor.Enabled = True
        Else
            chkNoMonitor.Enabled = False
            chkNoMonitor.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The device that is open for the current tab is handled first. The card is then reopened on
    ''' the other output so both sides get the mute prompt and a saved snapshot. Exceptions are
    ''' swallowed so the form always closes.
    ''' </summary>
    Private Sub frmSound_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim levels As String

        Windows.SaveWindowPos(Me)
        Dim errorCode As Integer = 0
        Dim _mic As Boolean = False

        If TabControl1.SelectedIndex = 0 Then
            Try
                ' The prompt appears only when the mute state was read without error and playback
                ' is unmuted.
                _mic = GetMicPlayBackMute(errorCode)
                If errorCode = 0 AndAlso _mic = False Then
                    If MsgBox("Tx Playback Microphone should be Muted." + vbCr + vbCr + "Mute Now?",
                    vbQuestion + vbYesNo, Application.ProductName) = vbYes Then
                        SetMicPlayBackMute(True, errorCode)
                    End If
                End If

                ' The TX snapshot from GetVistaSettings goes under "SoundCardLevels" and the RX
                ' snapshot under "RxSoundCardLevels", always keyed by the current preset.
                SaveSetting(CurrentPreset, "Devices", "SoundCardLevels", GetVistaSettings)

                ' The card is closed before reopening it on the RX output so the next reads and
                ' writes reach that device.
                CloseSoundCard(False)
                OpenSoundCard(frmMain.RxOutputGuid.ToString, My.Forms.frmMain.MicInputGuid.ToString, My.Forms.frmMain.LineInputGuid.ToString)

                _mic = GetMicPlayBackMute(errorCode)
                If errorCode = 0 AndAlso _mic = False Then
                    If MsgBox("Rx Playback Microphone should be Muted." + vbCr + vbCr + "Mute Now?",
                    vbQuestion + vbYesNo, Application.ProductName) = vbYes Then
                        SetMicPlayBackMute(True, errorCode)
                    End If
                End If

                SaveSetting(CurrentPreset, "Devices", "RxSoundCardLevels", GetVistaSettings)
                CloseSoundCard(False)
            Catch _Exceptioin As Exception
            End Try
        Else
            ' When the RX tab is open, the same steps run in reverse order: RX first, then TX.
            Try

                _mic = GetMicPlayBackMute(errorCode)
                If errorCode = 0 AndAlso _mic = False Then
                    If MsgBox("Rx Playback Microphone should be Muted." + vbCr + vbCr + "Mute Now?",
                    vbQuestion + vbYesNo, Application.ProductName) = vbYes Then
                        SetMicPlayBackMute(True, errorCode)
                    End If
                End If

                SaveSetting(CurrentPreset, "Devices", "RxSoundCardLevels", GetVistaSettings)
                CloseSoundCard(False)
                OpenSoundCard(frmMain.OutputGuid.ToString, My.Forms.frmMain.MicInputGuid.ToString, My.Forms.frmMain.LineInputGuid.ToString)

                _mic = GetMicPlayBackMute(errorCode)
                If errorCode = 0 AndAlso _mic = False Then
                    If MsgBox("Tx Playback Microphone should be Muted." + vbCr + vbCr + "Mute Now?",
                    vbQuestion + vbYesNo, Application.ProductName) = vbYes Then
                        SetMicPlayBackMute(True, errorCode)
                    End If
                End If

                SaveSetting(CurrentPreset, "Devices", "SoundCardLevels", GetVistaSettings)
                CloseSoundCard(False)

            Catch _Exceptioin As Exception
            End Try
        End If


        ' Each mixer state is saved only when GetMixerState reports status 0 and returns text, so
        ' a failed read keeps the previous setting.
        Try
            Dim status As Short = -1

            If frmMain.WaveMixer IsNot Nothing Then
                levels = frmMain.WaveMixer.GetMixerState(status)
                If status = 0 AndAlso levels IsNot Nothing Then
                    SaveSetting(CurrentPreset, "Devices", "WaveLevels", levels)
                End If
            End If
        Catch _Exceptioin As Exception
        End Try

        Try
            Dim status As Short = -1
            If frmMain.RxMixer IsNot Nothing Then
                levels = frmMain.RxMixer.GetMixerState(status)
                If status = 0 AndAlso levels IsNot Nothing Then
                    SaveSetting(CurrentPreset, "Devices", "RxWaveLevels", levels)
                End If
                ' This flag is cleared only inside this branch, when an RX mixer exists.
                SoundCardOpen = False
            End If
        Catch _Exceptioin As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The window position is restored before initializing the controls for the tab the form opens
    ''' on.
    ''' </summary>
    Private Sub frmSound_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Windows.GetWindowPos(Me)
        InitControls(TabControl1.SelectedIndex)
        SoundCardOpen = True
    End Sub

    Private Sub sldMaster_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldMaster.Scroll
        Dim errorCode As Integer

        ' This handler and sldRxMaster_Scroll call the same helper, which acts on whichever output
        ' device is currently open.
        SetMasterVolume(sldMaster.Value, errorCode)
    End Sub

    Private Sub sldWave_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldWave.Scroll
        Dim level As Integer

        ' This reverses the read scaling: slider 50 becomes 50 * 655 = 32750. A mixer value of
        ' 32768 read as 50 is therefore written back slightly lower.
        level = sldWave.Value * ((256 * 256) \ 100)
        With frmMain.WaveMixer
            ' The slider is disabled when WaveVolumeControlNumber is -1, so a scroll always comes
            ' with a found control.
            .ControlNumber = WaveVolumeControlNumber
            .PutNewControlValue(0, level)
            .CommitNewControlValue()
        End With
    End Sub

    Private Sub chkMasterMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMasterMute.CheckedChanged
        Dim errorCode As Integer

        SetMasterMute(chkMasterMute.Checked, errorCode)
    End Sub
    Private Sub chkWaveMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWaveMute.CheckedChanged
        With frmMain.WaveMixer
            .ControlNumber = WaveMuteControlNumber
            ' CShort(True) is -1 in Visual Basic and CShort(False) is 0. Reading back with CBool
            ' treats any non-zero value as muted.
            .PutNewControlValue(0, CShort(chkWaveMute.Checked))
            .CommitNewControlValue()
        End With
    End Sub

    Private Sub sldPlayMic_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldPlayMic.Scroll
        Dim errorCode As Integer

        SetMicPlayBack(sldPlayMic.Value, errorCode)
    End Sub

    Private Sub sldPlayLine_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldPlayLine.Scroll
        Dim errorCode As Integer

        SetLinePlayBack(sldPlayLine.Value, errorCode)
    End Sub

    Private Sub sldRecord_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRecord.Scroll
        Dim errorCode As Integer

        SetLineRecordVolume(sldRecord.Value, errorCode)

        ' For a device whose description contains "virtual", the slider value is also kept in
        ' LineInVirtualGain; -1 marks a real device.
        If frmMain.InputDeviceDescription.ToLower.Contains("virtual") Then
            LineInVirtualGain = sldRecord.Value
        Else
            LineInVirtualGain = -1
        End If
    End Sub

    Private Sub chkMicPlayMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMicPlayMute.CheckedChanged
        Dim errorCode As Integer

        SetMicPlayBackMute(chkMicPlayMute.Checked, errorCode)
    End Sub

    Private Sub chkPlayLineMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlayLineMute.CheckedChanged
        Dim errorCode As Integer

        SetLinePlayBackMute(chkPlayLineMute.Checked, errorCode)
    End Sub

    Private Sub chkBoost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoost.CheckedChanged
        Dim errorCode As Integer

        SetMicBoost(chkBoost.Checked, errorCode)
    End Sub

    Private Sub cmdOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOkay.Click
        Me.Close()
    End Sub

    Private Sub sldRecordMic_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRecordMic.Scroll
        Dim errorCode As Integer

        SetMicRecordVolume(sldRecordMic.Value, errorCode)

        ' This applies the same rule as line-in: for virtual mic devices MicVirtualGain takes the
        ' slider value, and otherwise it is set to -1.
        If My.Forms.frmMain.MicInputDeviceDescription.ToLower.Contains("virtual") Then
            MicVirtualGain = sldRecordMic.Value
        Else
            MicVirtualGain = -1
        End If
    End Sub

    ''' <summary>
    ''' Handling ValueChanged as well as Scroll means programmatic changes, such as the one in
    ''' InitTxContols, are applied and saved too.
    ''' </summary>
    Private Sub sldDsp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldDsp.Scroll, sldDsp.ValueChanged
        MicrophoneAttenuation = sldDsp.Value
        lblAttn.Text = sldDsp.Value & " dB"
        SaveSetting(CurrentPreset, "Devices", "MicrophoneAttn", sldDsp.Value)

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' The shared hidden HelpParent owns the help window, not this dialog.
        Help.ShowHelp(HelpParent, Application.StartupPath & "\equalizer_net.chm", HelpNavigator.TopicId, "55")
    End Sub

    Private Sub sldMicBoost_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldMicBoost.Scroll
        Dim errorCode As Integer, steps As Single

        ' The value snaps to the nearest multiple of the step, rounding halves away from zero. For
        ' example, with a step of 10, 14 gives 1.4, which rounds to 1 and becomes 10; 15 gives
        ' 1.5, which rounds to 2 and becomes 20.
        If sldMicBoost.Value Mod sldMicBoost.SmallChange <> 0 Then
            steps = CSng(sldMicBoost.Value / sldMicBoost.SmallChange)
            steps = Math.Round(steps, MidpointRounding.AwayFromZero)
            sldMicBoost.Value = CInt(steps * sldMicBoost.SmallChange)
        End If
        lblBoostSlider.Text = "+" & sldMicBoost.Value.ToString & " dB"

        ' The device receives the snapped value, matching the label.
        SetMicSliderBoost(Convert.ToInt32(sldMicBoost.Value), errorCode)
    End Sub

    Private Sub sldInputGate_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldInputGate.Scroll
        ' The setting key is the sender's Name, late bound, so it matches the "sldInputGate" key
        ' that InitTxContols reads.
        SaveSetting(CurrentPreset, "Misc", sender.name, CStr(sender.value))
        InputGateLevel = CInt(sender.value)
        Label5.Text = sldInputGate.Value.ToString
    End Sub

    Private Sub chkNoMonitor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoMonitor.CheckedChanged
        Dim errorCode As Integer
        SetNoMonitor(chkNoMonitor.Checked, errorCode)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The wizard runs modally, so this form waits until it closes.
        frmAudioWizard.ShowDialog()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' InitControls closes the current card first, so switching tabs moves every helper call to
        ' the other output device.
        InitControls(TabControl1.SelectedIndex)
    End Sub

    Private Sub sldRxMaster_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRxMaster.Scroll
        Dim errorCode As Integer

        SetMasterVolume(sldRxMaster.Value, errorCode)
    End Sub

    Private Sub sldRxWave_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRxWave.Scroll
        Dim level As Integer

        ' The RX wave slider uses the same 655-per-step scaling as the TX slider, but writes to
        ' RxMixer.
        level = sldRxWave.Value * ((256 * 256) \ 100)
        With frmMain.RxMixer
            ' WaveVolumeControlNumber was last set by InitRxContols when this tab is shown.
            .ControlNumber = WaveVolumeControlNumber
            .PutNewControlValue(0, level)
            .CommitNewControlValue()
        End With
    End Sub

    Private Sub sldRxPlayMic_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRxPlayMic.Scroll
        Dim errorCode As Integer

        SetMicPlayBack(sldRxPlayMic.Value, errorCode)
    End Sub

    Private Sub sldRxPlayLine_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldRxPlayLine.Scroll
        Dim errorCode As Integer

        SetLinePlayBack(sldRxPlayLine.Value, errorCode)
    End Sub

    Private Sub chkRxMasterMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRxMasterMute.CheckedChanged
        Dim errorCode As Integer

        SetMasterMute(chkRxMasterMute.Checked, errorCode)
    End Sub

    Private Sub chkRXWaveMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRXWaveMute.CheckedChanged
        With frmMain.RxMixer
            ' This shared number was last set by InitRxContols while this tab is active. CShort
            ' gives -1 for checked and 0 for unchecked, as on the TX side.
            .ControlNumber = WaveMuteControlNumber
            .PutNewControlValue(0, CShort(chkRXWaveMute.Checked))
            .CommitNewControlValue()
        End With
    End Sub

    Private Sub chkRxPlayMicMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRxPlayMicMute.CheckedChanged
        Dim errorCode As Integer

        ' Mic playback mute goes to whichever output device is open, which is the RX device while
        ' this tab is shown.
        SetMicPlayBackMute(chkRxPlayMicMute.Checked, errorCode)
    End Sub

    Private Sub chkRxLineMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRxLineMute.CheckedChanged
        Dim errorCode As Integer

        SetLinePlayBackMute(chkRxLineMute.Checked, errorCode)
    End Sub

End Class
