' Handles three jobs for the main form: driving the level meters and overload lights, switching
' the audio path between transmit and receive, and tearing everything down when the application
' closes. On close, child forms are shut first. Background work, serial ports, timers and
' DirectSound objects are released next. Mixer and sound-card levels are then saved or restored.
' SetEqTx and SetEqRx mirror each other: both mute the playback buffers, silence all buffers under
' AudioLock and swap which capture buffer runs. Only then do they rebuild the DSP settings and
' unmute the buffer that fits the current EqMode.
Imports WindowsApplication1.modDSP
Imports WindowsApplication1.modSPL2VB
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports MSSMixer100
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Threading
Imports System.Timers
Imports System.Math
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each value is clamped to its bar's Maximum. A value over the maximum counts toward overload.
    ''' A value above 29491.2 but within the maximum shows yellow without counting. Anything lower
    ''' shows green and clears the counter. For example, with a Maximum of 40000, 35000 gives yellow
    ''' and 45000 gives a count.
    ''' </summary>
    Public Sub SetProgressMeters(ByVal InValue As Double, ByVal OutValue As Double)
        Try
            ' Meter updates can arrive before the form's controls exist, so a missing bar makes
            ' the call do nothing.
            If prgDspIn Is Nothing Or prgDspOut Is Nothing Then
                Exit Sub
            End If

            If OutValue > prgDspOut.Maximum Then
                ChangeValue(prgDspOut, prgDspOut.Maximum)
                _outOverLoadCount += 1
                ' The counter is cleared only in the green branch, so yellow-zone values in
                ' between do not reset it. The light turns red on the 21st over-maximum call since
                ' the last green one.
                If _outOverLoadCount > 20 Then
                    OutOverLoad.BackColor = Color.Red
                Else
                    OutOverLoad.BackColor = Color.Yellow
                End If

            ElseIf OutValue > 29491.2 Then
                ChangeValue(prgDspOut, OutValue)
                OutOverLoad.BackColor = Color.Yellow
            Else
                _outOverLoadCount = 0
                ChangeValue(prgDspOut, OutValue)
                OutOverLoad.BackColor = Color.LimeGreen
            End If

            If InValue > prgDspIn.Maximum Then
                ChangeValue(prgDspIn, prgDspIn.Maximum)
                _inOverLoadCount += 1
                If _inOverLoadCount > 20 Then
                    InOverLoad.BackColor = Color.Red
                Else
                    InOverLoad.BackColor = Color.Yellow
                End If


            ElseIf InValue > 29491.2 Then
                ChangeValue(prgDspIn, InValue)
                InOverLoad.BackColor = Color.Yellow
            Else
                ChangeValue(prgDspIn, InValue)
                InOverLoad.BackColor = Color.LimeGreen
                _inOverLoadCount = 0
            End If


        Catch ex As Exception
            ' On any failure both lights fall back to green rather than showing a stale warning.
            InOverLoad.BackColor = Color.LimeGreen
            OutOverLoad.BackColor = Color.LimeGreen
        End Try
    End Sub


    ''' <summary>
    ''' Only forms whose window handle exists are closed. Because one Try wraps every step, an
    ''' exception from one Close skips all the steps after it.
    ''' </summary>
    Private Sub CloseForms()
        Try
            If frmRecord?.IsHandleCreated Then
                frmRecord?.Close()
            End If
            If frmSound?.IsHandleCreated Then
                frmSound?.Close()
            End If
            If frmSettings?.IsHandleCreated Then
                frmSettings?.Close()
            End If
            If frmReceive?.IsHandleCreated Then
                frmReceive?.Close()
            End If

            If frmSmallSpaceBar?.IsHandleCreated Then
                frmSmallSpaceBar?.Close()
            End If

            If frmSoundDevices?.IsHandleCreated Then
                frmSoundDevices?.Close()
            End If

            ' Clicking the tune button runs its own click handler, which takes care of turning
            ' tuning off, instead of changing TuneSignal directly.
            If TuneSignal Then
                StatusTune?.PerformClick()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        CloseForms()
        ' Lets the close messages from the child forms be handled before the application starts
        ' shutting down.
        Application.DoEvents()

        ' FormClosing shows the nag dialog while unlicensed.
        Try
            ' Application.Exit raises FormClosing on the open forms, so all of the cleanup below
            ' runs. Environment.Exit, the fallback, ends the process without it.
            Application.Exit()
        Catch
            Environment.Exit(0)
        End Try

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' In tray mode a user close only hides the form and cancels the close. Closes from
        ' Application.Exit or from Windows go on to the full shutdown below.
        If e.CloseReason = CloseReason.UserClosing And GetSetting(Application.ProductName, "Windows", "RunInTray", False) = True Then
            If GetSetting(Application.ProductName, "Windows", "ShowTrayWarning", True) = True Then frmTrayWarning.ShowDialog()
            Me.Hide()
            e.Cancel = True

            ' The balloon tip stays up for 2000 ms.
            If GetSetting(Application.ProductName, "Windows", "NoBalloonTips", False) = False Then NotifyIcon1.ShowBalloonTip(2000)

            Exit Sub
        End If
        isClosing = True
        CloseForms()

        ' Restoring the normal window state first means SaveWindowPos reads the form's normal
        ' bounds, not minimized or maximized ones.
        Me.WindowState = FormWindowState.Normal
        SaveWindowPos(Me)

        If LicenseGood = False Then
            Dim nagForm As New frmNag
            AppEndTime = Now

            ' Button2 is disabled, so the nag dialog cannot be dismissed with it during shutdown.
            nagForm.Button2.Enabled = False

            nagForm.ShowDialog()
        End If

        Me.Visible = False

        ' Each teardown step has its own Try, so a failure in one does not skip the ones after it.
        Try
            StopLooping()
        Catch ex As Exception

        End Try

        Try
            KillThreads()
        Catch ex As Exception

        End Try

        Try
            nspLmsFree(lmsSt)
        Catch ex As Exception

        End Try

        CloseHrdPort()
        ' Holding SerialPortLock keeps other code that takes the same lock from using a port while
        ' it is closed and disposed.
        SyncLock SerialPortLock

            Try
                If Not CatPort Is Nothing Then
                    ' The PinChanged handler is detached before the port closes, so no pin event
                    ' reaches the form during or after disposal.
                    If PinChangedAttatched Then RemoveHandler CatPort.PinChanged, AddressOf CatPort_PinChanged
                    PinChangedAttatched = False
                    If CatPort.IsOpen Then
                        CatPort.Close()
                    End If
                    CatPort.Dispose()
                End If
            Catch ex As Exception
            End Try

            Try
                If Not SignalPort Is Nothing Then
                    If SignalPort.IsOpen Then
                        SignalPort.Close()
                    End If
                    SignalPort.Dispose()
                End If
            Catch ex As Exception
            End Try

            Try

                If Not PttPort Is Nothing Then
                    If PttPort.IsOpen Then
                        PttPort.Handshake = System.IO.Ports.Handshake.None
                        PttPort.Close()
                    End If
                    PttPort.Dispose()
                End If
            Catch ex As Exception
            End Try
        End SyncLock

        Try
            If Not (NoisegateTimer Is Nothing) Then
                NoisegateTimer?.Stop()
                NoisegateTimer?.Dispose()
            End If
        Catch ex As Exception
        End Try

        Try
            If Not (IdTimer Is Nothing) Then
                IdTimer?.Stop()
                IdTimer?.Dispose()
            End If
        Catch ex As Exception
        End Try

        Try
            ' SystemEvents is static, so the handler would otherwise keep a reference to this form
            ' after it closes.
            RemoveHandler SystemEvents.PowerModeChanged, AddressOf mysleep
        Catch ex As Exception
        End Try


        ' The Disposed checks make a second pass through this code harmless. The capture and
        ' playback buffers and the notify objects are released before the device object ds, which
        ' goes last.
        If (dscbLine IsNot Nothing) AndAlso (Not dscbLine.Disposed) Then dscbLine?.Dispose()
        If (VACds IsNot Nothing) AndAlso (Not VACds.Disposed) Then VACds?.Dispose()
        If (VACdsb IsNot Nothing) AndAlso (Not VACdsb.Disposed) Then VACdsb?.Dispose()
        If (dscbMic IsNot Nothing) AndAlso (Not dscbMic.Disposed) Then dscbMic?.Dispose()
        If (dscMic IsNot Nothing) AndAlso (Not dscMic.Disposed) Then dscMic?.Dispose()
        If (dsb IsNot Nothing) AndAlso (Not dsb.Disposed) Then dsb?.Dispose()
        If (dscLine IsNot Nothing) AndAlso (Not dscLine.Disposed) Then dscLine?.Dispose()
        If (DxNotifyLine IsNot Nothing) AndAlso (Not DxNotifyLine.Disposed) Then DxNotifyLine?.Dispose()
        If (DxNotifyMic IsNot Nothing) AndAlso (Not DxNotifyMic.Disposed) Then DxNotifyMic?.Dispose()
        If (ds IsNot Nothing) AndAlso (Not ds.Disposed) Then ds?.Dispose()

        ' A single status variable is reused for all three mixers. Levels are saved only when
        ' GetMixerState returns a string and the status is 0.
        Dim state As Int16

        If NotifyIcon1 IsNot Nothing Then
            NotifyIcon1.Visible = False
            NotifyIcon1?.Dispose()
        End If
        If WaveMixer IsNot Nothing Then
            If WaveMixer.MixerNumber <> -1 Then
                Dim levels As String = WaveMixer.GetMixerState(state)
                If levels IsNot Nothing Then
                    If state = 0 Then
                        SaveSetting(CurrentPreset, "Devices", "WaveLevels", levels)
                        ' Only the wave mixer is also put back to its original settings after its
                        ' levels are saved.
                        WaveMixer.SetMixerState(OrgWaveSettings)
                    End If
                End If
            End If
        End If
        Dim output As String
        Dim mic As String
        Dim lineIn As String
        output = OutputGuid.ToString
        mic = MicInputGuid.ToString
        lineIn = LineInputGuid.ToString
        ' Each output device is opened just long enough to put back its original control settings.
        ' This is done first for the transmit output and then for the receive output, both paired
        ' with the same mic and line inputs.
        OpenSoundCard(output, mic, lineIn)
        SetVistaSoundControls(OrignalSoundCardSettings)
        CloseSoundCard(False)

        output = RxOutputGuid.ToString
        mic = MicInputGuid.ToString
        lineIn = LineInputGuid.ToString
        OpenSoundCard(output, mic, lineIn)
        SetVistaSoundControls(RxOrignalSoundCardSettings)
        CloseSoundCard(False)


        If VACMixer IsNot Nothing Then
            If VACMixer.MixerNumber <> -1 Then
                Dim levels As String = VACMixer.GetMixerState(state)
                If levels IsNot Nothing Then
                    If state = 0 Then
                        SaveSetting(CurrentPreset, "Devices", "VacLevels", levels)
                    End If
                End If
            End If
        End If

        If RxMixer IsNot Nothing Then
            If RxMixer.MixerNumber <> -1 Then
                Dim levels As String = RxMixer.GetMixerState(state)

                If levels IsNot Nothing Then
                    If state = 0 Then
                        SaveSetting(CurrentPreset, "Devices", "RxWaveLevels", levels)
                    End If
                End If
            End If
        End If

        CloseVirtual_1()

    End Sub
    ''' <summary>
    ''' Switches the audio path to transmit. Both playback buffers are set to -10000, DirectSound's
    ''' minimum volume, before they are cleared, so no old audio is heard during the switch.
    ''' </summary>
    Sub SetEqTx()
        Try
            If Not RXdsb Is Nothing Then
                If RXdsb.Volume <> -10000 Then
                    RXdsb.Volume = -10000
                End If
            End If
        Catch ex As Exception
        End Try
        Try
            If Not dsb Is Nothing Then
                If dsb.Volume <> -10000 Then
                    dsb.Volume = -10000
                End If
            End If

        Catch ex As Exception
        End Try

        EqInTx = True

        ' AudioLock keeps the audio processing that shares this lock from touching the buffers
        ' while they are zeroed and restarted.
        SyncLock AudioLock

            Try


                If Not dsb Is Nothing Then
                    Dim silence As Byte() = New Byte(dsb.Caps.BufferBytes - 1) {}
                    dsb.Write(0, silence, LockFlag.EntireBuffer)
                End If
                If Not RXdsb Is Nothing Then
                    Dim silence As Byte() = New Byte(RXdsb.Caps.BufferBytes - 1) {}
                    RXdsb.Write(0, silence, LockFlag.EntireBuffer)
                End If

                ' Line capture is stopped and mic capture is cleared and started looping, so only
                ' the microphone feeds the transmit path.
                If Not dscbLine Is Nothing Then
                    dscbLine.Stop()
                    Dim silence As Byte() = New Byte(dscbLine.Caps.BufferBytes - 1) {}
                    dscbLine.Write(0, silence, LockFlag.None)
                End If
                If Not dscbMic Is Nothing Then
                    Dim silence As Byte() = New Byte(dscbMic.Caps.BufferBytes - 1) {}
                    dscbMic.Write(0, silence, LockFlag.None)
                    dscbMic.Start(True)
                End If
            Catch ex As Exception
            End Try
        End SyncLock
        StatusTxRX.Text = "[ Transmit ]"

        ' The filter is recalculated before the effects, compressor and sliders are applied.
        CalcFilter()

        SetEffects()
        SetCompressor()
        SetEqSliders()

        ' The transmit buffer is unmuted only in EqMode 0 or 2. In any other mode it stays silent
        ' after the switch.
        If EqMode = 0 Or EqMode = 2 Then
            Try
                If Not dsb Is Nothing Then
                    If dsb.Volume <> 0 Then
                        dsb.Volume = 0
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Mirrors SetEqTx for receive. Mic capture is stopped and line capture is restarted, so the
    ''' line input feeds the receive path. The transmit buffer dsb is left muted.
    ''' </summary>
    Sub SetEqRx()
        Try
            If Not dsb Is Nothing Then
                dsb.Volume = -10000
            End If

        Catch ex As Exception
        End Try
        Try
            If Not RXdsb Is Nothing Then
                RXdsb.Volume = -10000
            End If

        Catch ex As Exception
        End Try

        EqInTx = False

        SyncLock AudioLock

            Try

                If Not dsb Is Nothing Then
                    Dim silence As Byte() = New Byte(dsb.Caps.BufferBytes - 1) {}
                    dsb.Write(0, silence, LockFlag.EntireBuffer)
                End If
                If Not RXdsb Is Nothing Then
                    Dim silence As Byte() = New Byte(RXdsb.Caps.BufferBytes - 1) {}
                    RXdsb.Write(0, silence, LockFlag.EntireBuffer)
                End If

                If Not dscbMic Is Nothing Then
                    dscbMic.Stop()
                    Dim silence As Byte() = New Byte(dscbMic.Caps.BufferBytes - 1) {}
                    dscbMic.Write(0, silence, LockFlag.None)
                End If
                If Not dscbLine Is Nothing Then
                    dscbLine.Stop()
                    Dim silence As Byte() = New Byte(dscbLine.Caps.BufferBytes - 1) {}
                    dscbLine.Write(0, silence, LockFlag.None)
                    dscbLine.Start(True)
                End If

            Catch ex As Exception
            End Try
        End SyncLock

        StatusTxRX.Text = "[ Receive ]"

        SetEffects()
        SetCompressor()
        SetEqSliders()
        ' Here the filter is recalculated last, after the other DSP settings are applied.
        CalcFilter()

        Try
            ' The receive buffer is unmuted in EqMode 3, or in EqMode 1 when it exists, and only
            ' if it is still at the minimum volume.
            If EqMode = 3 Or (EqMode = 1 AndAlso RXdsb IsNot Nothing) Then
                If RXdsb.Volume = -10000 Then
                    RXdsb.Volume = 0
                End If

            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Opens the gate when the measured peak is above the threshold. Stopping and then starting the
    ''' timer restarts its interval, so each new peak above the threshold pushes back its next
    ''' elapse.
    ''' </summary>
    Private Sub CheckNoisegateStatus()

        If NoiseGatePeak > NoiseGateLevel Then
            NoisegateTimer?.Stop()
            NoisegateTimer?.Start()
            grpNoiseGate.ForeColor = Color.ForestGreen
            NoiseGateOn = True
            ' In the noise gate mode the gate opening keys the radio.
            If EqMode = 2 AndAlso Not RadioInTx Then SetXcvrTxRx(True)
        End If

    End Sub

    ''' <summary>
    ''' A threshold of 0 means the gate is never closed here. For example, with NoiseGateLevel 0,
    ''' any peak above 0 opens the gate in CheckNoisegateStatus, and it then stays open.
    ''' </summary>
    Private Sub NoiseGateEvent()
        If NoiseGateLevel = 0 Then Exit Sub
        grpNoiseGate.ForeColor = SystemColors.ControlText
        NoiseGateOn = False
        ' In EqMode 2 closing the gate also unkeys the radio, but only if the radio is currently
        ' transmitting.
        If EqMode = 2 AndAlso RadioInTx Then SetXcvrTxRx(False)
    End Sub

End Class
