Imports System.Threading
Imports Microsoft.DirectX.DirectSound

' The audio loop and the equalizer's controls.
Partial Public Class frmMain

    Private Sub dxCallBackLine()
        AudioLoop(False)
    End Sub

    Private Sub dxCallBackMic()
        AudioLoop(True)
    End Sub

    ''' <summary>
    ''' Waits on its capture buffer's notifications; each one ends a slice of CAPTURESIZE bytes,
    ''' which is processed and written to the output buffers at WritePtr. The outputs start playing,
    ''' looped, once two slices are written. Work on the form is posted to it, never waited for.
    ''' </summary>
    Private Sub AudioLoop(ByVal transmit As Boolean)
        Dim waits = If(transmit, WaitHndleMic, WaitHndleLine)
        Dim positions = If(transmit, EvntMic, EvntLine)
        While AudioIsRunning
            Dim signalled = WaitHandle.WaitAny(waits, 200)
            If signalled = WaitHandle.WaitTimeout OrElse Not AudioIsRunning Then Continue While
            Try
                SyncLock AudioLock
                    Dim captureBuffer = If(transmit, dscbMic, dscbLine)
                    If transmit <> EqInTx OrElse captureBuffer Is Nothing Then Continue While
                    Dim size = captureBuffer.Caps.BufferBytes
                    Dim start = (positions(signalled).Offset + 1 - CAPTURESIZE + size) Mod size
                    inbuffer = CType(captureBuffer.Read(start, GetType(Short), LockFlag.None, CAPTURESIZE \ 2), Short())
                    outbuffer = CType(inbuffer.Clone(), Short())
                    Dim outPeak = ProcessBlock(outbuffer)
                    Dim inPeak = NoiseGatePeak
                    BeginInvoke(Sub()
                                    SetProgressMeters(inPeak, outPeak)
                                    CheckNoisegateStatus()
                                End Sub)
                    If GraphShowing AndAlso PlotGraph IsNot Nothing Then BeginInvoke(PlotGraph, Spectrum(outbuffer))
                    If IsRecording AndAlso MyRecord IsNot Nothing Then MyRecord(inbuffer, outbuffer)

                    Dim at = WritePtr * CAPTURESIZE
                    If transmit Then
                        dsb.Write(at, If(MuteOutputDevice, New Short(outbuffer.Length - 1) {}, outbuffer), LockFlag.None)
                        If VACdsb IsNot Nothing Then VACdsb.Write(at, If(VacInOut = 0, inbuffer, outbuffer), LockFlag.None)
                    Else
                        RXdsb.Write(at, outbuffer, LockFlag.None)
                    End If
                    WritePtr = If(WritePtr >= MaxOutPtr, 0, WritePtr + 1)
                    pass += 1
                    If Firstpass AndAlso pass >= 2 Then
                        Firstpass = False
                        For Each buffer In {dsb, RXdsb, VACdsb}
                            If buffer IsNot Nothing Then buffer.Play(0, BufferPlayFlags.Looping)
                        Next
                    End If
                End SyncLock
            Catch ex As Exception
                ' A buffer torn down under the loop ends this pass; StopLooping ends the loop.
            End Try
        End While
    End Sub

    ''' <summary>Stops the capture and playback buffers and ends both audio threads.</summary>
    Public Sub StopLooping()
        AudioIsRunning = False
        For Each t In {NotifyThread, NotifyThreadMic}
            If t IsNot Nothing AndAlso t.IsAlive Then t.Join(2000)
        Next
        NotifyThread = Nothing
        NotifyThreadMic = Nothing
        For Each captureBuffer In {dscbLine, dscbMic}
            If captureBuffer IsNot Nothing Then captureBuffer.Stop()
        Next
        For Each buffer In {dsb, RXdsb, VACdsb, CwDsb}
            If buffer IsNot Nothing Then buffer.Stop()
        Next
    End Sub

    Private Sub StartLooping()
        NotifyThread.Start()
        NotifyThreadMic.Start()
    End Sub

    ''' <summary>
    ''' Makes the devices again from the settings and starts the audio; False when they cannot be
    ''' made.
    ''' </summary>
    Public Function Restart() As Boolean
        StopLooping()
        GetThreadVars()
        If Not CreateDevices() OrElse Not SetEvents() Then Return False
        StartLooping()
        SwitchEq(EqInTx)
        Return True
    End Function

    ''' <summary>
    ''' Loads the transmit or receive values of ControlGroup into the equalizer's sliders and
    ''' captions and into the processing.
    ''' </summary>
    Public Sub SetEqSliders()
        Dim jName = Prefix()
        Dim bands() As TrackBar = {sldEq0, sldEq1, sldEq2, sldEq3, sldEq4, sldEq5, sldEq6, sldEq7, sldEq8, sldEq9}
        For Each slider In bands
            LoadSlider(slider, jName & slider.Name, 0)
            SetEqCaptions(slider.Tag, slider.Value)
            EQ_Factor(slider.Tag) = NumberToScaling(slider.Value)
        Next
        LoadSlider(sldBass, jName & sldBass.Name, 0)
        SetDbCaption(sldBass.Value, lblBasedb)
        Bass_EQ = NumberToScaling(sldBass.Value)
        LoadSlider(sldTreble, jName & sldTreble.Name, 0)
        SetDbCaption(sldTreble.Value, lblTrebledb)
        Treble_EQ = NumberToScaling(sldTreble.Value)
        LoadSlider(sldHighPass, jName & sldHighPass.Name, 10)
        LoadSlider(sldLowPass, jName & sldLowPass.Name, 3000)
        LoadSlider(sldNotchDepth, jName & sldNotchDepth.Name, 0)
        lblNotchDepth.Text = sldNotchDepth.Value / 10 & " dB"
        txtNotchFreq.Text = GetSetting(CurrentPreset, ControlGroup, jName & txtNotchFreq.Name, "1000")
        cmbNotchWidth.SelectedItem = GetSetting(CurrentPreset, ControlGroup, jName & cmbNotchWidth.Name, "30 Hz")
        SetEqGroupText()
        ShowSwitches()
        SetDspVariables()
        SetEqTemplate()
    End Sub

    ' Sets a slider from the settings of ControlGroup, kept within its range.
    Private Sub LoadSlider(ByVal slider As TrackBar, ByVal key As String, ByVal defaultValue As Integer)
        Dim value = CInt(GetSetting(CurrentPreset, ControlGroup, key, CStr(defaultValue)))
        slider.Value = Math.Max(slider.Minimum, Math.Min(slider.Maximum, value))
    End Sub

    ''' <summary>The equalizer's caption: transmit or receive, and the pass band.</summary>
    Public Sub SetEqGroupText()
        EqGroupBox.Text = If(EqInTx, "Transmit", "Receive") & " Eq Controls  (" & sldHighPass.Value & " - " & sldLowPass.Value & " Hz)"
    End Sub

    Private Sub AudioGraphToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AudioGraphToolStripMenuItem.Click
        frmGraph.Show()
    End Sub
End Class
