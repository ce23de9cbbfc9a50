' Attaches DirectSound compressor, reverb and echo effects to a secondary buffer and pushes stored
' preset values into them. It also builds the capture notification events and threads, and handles
' the level, device, microphone and EQ controls. CreateDsbEffects hands the located effect objects
' back through ByRef arguments and records in the settings store which effects succeeded.
' SetCompressor and SetEffects then read the same settings and write parameters to CompObject,
' ReverbObject and EchoObject, and to their Vac counterparts when present. SetEvents sizes its
' arrays from the BufferSize setting, places notification offsets and creates the callback
' threads, but does not start them. The slider handlers save values under CurrentPreset and
' ControlGroup, prefix the key with "Rx" when EqInTx is False, recompute factors and call
' SetEqTemplate.
Imports System.Threading
Imports Microsoft.DirectX.DirectSound
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " DirectSound Stuff"

    ''' <summary>
    ''' Returns False only when the buffer lacks effect control or SetEffects throws. It returns
    ''' True whenever an effect chain was applied, even if every output ends as Nothing, so callers
    ''' must test Compressor, Reverb and Echo themselves.
    ''' </summary>
    Private Function CreateDsbEffects(ByRef _dsb As SecondaryBuffer, ByRef Compressor As CompressorEffect, ByRef Reverb As WavesReverbEffect, ByRef Echo As EchoEffect) As Boolean

        ' Do we want to hear useless messages
        Dim ShowMessages As Boolean = CBool(VB.Interaction.GetSetting(CurrentPreset, "Devices", "Show Messages", True))

        ' Caps.ControlEffects is set only when the buffer was created with effect control; without
        ' it SetEffects cannot be used and the Else branch turns everything off.
        If _dsb.Caps.ControlEffects Then

            ' The outputs are cleared first so that objects from an earlier call never survive
            ' when an effect is not located this time.
            Reverb = Nothing
            Compressor = Nothing
            Echo = Nothing

            ' Specify we want Compressor, Reverb and Echo in the same buffer.
            ' One cannot not specify the need for mixing when using FX.

            Dim dx8EffectsDesc() As EffectDescription
            Dim result() As EffectsReturnValue
            ' Reverb and echo are requested together under the single ReverbEnabled flag; echo has
            ' no separate gate here. The order of the descriptors fixes the result indexes: 0 is
            ' the compressor, 1 the reverb and 2 the echo.
            If CBool(VB.Interaction.GetSetting(CurrentPreset, "Devices", "ReverbEnabled", False)) Then
                ReDim dx8EffectsDesc(2)
                ReDim result(2)
                dx8EffectsDesc(0).GuidEffectClass = DSoundHelper.StandardCompressorGuid
                dx8EffectsDesc(0).LocateInSoftware = True
                dx8EffectsDesc(1).GuidEffectClass = DSoundHelper.StandardWavesReverbGuid
                dx8EffectsDesc(1).LocateInSoftware = True
                dx8EffectsDesc(2).GuidEffectClass = DSoundHelper.StandardEchoGuid
                dx8EffectsDesc(2).LocateInSoftware = True
            Else
                ReDim dx8EffectsDesc(0)
                ReDim result(0)
                dx8EffectsDesc(0).GuidEffectClass = DSoundHelper.StandardCompressorGuid
                dx8EffectsDesc(0).LocateInSoftware = True
            End If

            Try
                ' SetEffects returns one status per descriptor in the same order, replacing the
                ' array sized above.
                result = _dsb.SetEffects(dx8EffectsDesc)
            Catch ex As Exception
                If ShowMessages Then
                    VB.Interaction.MsgBox("Unknown error setting Effects Processor: " & ex.Message, MsgBoxStyle.Information, Application.ProductName)
                End If
                ' After a failure both flags are saved off, so the next call for this preset asks
                ' only for the compressor.
                VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(True))
                VB.Interaction.SaveSetting(CurrentPreset, "Devices", "ReverbEnabled", CStr(False))
                sldCompressor.Value = sldCompressor.Minimum
                sldCompressor.Enabled = False
                Return False
            End Try
            ' Only LocatedInSoftware counts as success; any other status leaves the compressor
            ' unavailable.
            If result(0) = EffectsReturnValue.LocatedInSoftware Then
                ' Index 0 selects the first instance of the compressor class in the buffer's
                ' effect path.
                Compressor = _dsb.GetObjectInPath(DSoundHelper.StandardCompressorGuid, 0, DSoundHelper.InterfaceEffectsCompressor)

                If Not Compressor Is Nothing Then
                    VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(False))
                    sldCompressor.Enabled = True
                Else
                    VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(True))
                    sldCompressor.Enabled = False
                End If
            Else
                VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(True))
                Compressor = Nothing
                sldCompressor.Enabled = False
            End If

            ' Length 3 occurs only when reverb and echo were requested, so the compressor-only
            ' case skips this block.
            If result.Length = 3 Then
                If result(1) = EffectsReturnValue.LocatedInSoftware Then
                    Reverb = _dsb.GetObjectInPath(DSoundHelper.StandardWavesReverbGuid, 0, DSoundHelper.InterfaceEffectsWavesReverb)
                    If Not Reverb Is Nothing Then
                        VB.Interaction.SaveSetting(CurrentPreset, "Devices", "ReverbEnabled", CStr(True))
                    Else
                        If ShowMessages Then
                            VB.Interaction.MsgBox("Unknown error setting up Reverb: " & dx8EffectsDesc(1).ToString, MsgBoxStyle.OkOnly, Application.ProductName)
                        End If
                        VB.Interaction.SaveSetting(CurrentPreset, "Devices", "ReverbEnabled", CStr(False))
                    End If
                Else
                    VB.Interaction.SaveSetting(CurrentPreset, "Devices", "ReverbEnabled", CStr(False))
                End If
                If result(2) = EffectsReturnValue.LocatedInSoftware Then
                    Echo = _dsb.GetObjectInPath(DSoundHelper.StandardEchoGuid, 0, DSoundHelper.InterfaceEffectsEcho)
                    If Not Echo Is Nothing Then
                        VB.Interaction.SaveSetting(CurrentPreset, "Devices", "EchoEnabled", CStr(True))
                    Else
                        If ShowMessages Then
                            VB.Interaction.MsgBox("Unknown error setting up Echo: " & dx8EffectsDesc(2).ToString, MsgBoxStyle.OkOnly, Application.ProductName)
                        End If
                        VB.Interaction.SaveSetting(CurrentPreset, "Devices", "EchoEnabled", CStr(False))
                    End If
                Else
                    VB.Interaction.SaveSetting(CurrentPreset, "Devices", "EchoEnabled", CStr(False))
                End If

                ' Every flag is tested because VB And does not short-circuit. When none of the
                ' three effects was obtained, the chain is rebuilt with the compressor alone as a
                ' fallback.
                If Reverb Is Nothing And Compressor Is Nothing And Echo Is Nothing Then

                    ReDim dx8EffectsDesc(0)
                    ReDim result(0)
                    dx8EffectsDesc(0).GuidEffectClass = DSoundHelper.StandardCompressorGuid
                    dx8EffectsDesc(0).LocateInSoftware = True
                    ' Calling SetEffects again replaces the whole earlier chain on the buffer.
                    result = _dsb.SetEffects(dx8EffectsDesc)

                    If result(0) = EffectsReturnValue.LocatedInSoftware Then
                        Compressor = _dsb.GetObjectInPath(DSoundHelper.StandardCompressorGuid, 0, DSoundHelper.InterfaceEffectsCompressor)
                        If Compressor Is Nothing Then
                            If ShowMessages Then
                                VB.Interaction.MsgBox("Error setting Compressor", MsgBoxStyle.OkOnly, Application.ProductName)
                            End If
                            VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(True))
                            sldCompressor.Value = sldCompressor.Minimum
                            sldCompressor.Enabled = False
                        Else
                            VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(False))
                            sldCompressor.Enabled = True
                        End If
                    Else
                        If ShowMessages Then
                            VB.Interaction.MsgBox("Error setting Compressor: " & result(0).ToString, MsgBoxStyle.Information, Application.ProductName)
                        End If
                        VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(True))
                        sldCompressor.Value = sldCompressor.Minimum
                        sldCompressor.Enabled = False
                    End If
                End If
            End If
            Return True
        Else
            If ShowMessages Then
                VB.Interaction.MsgBox("Unable to Setup Effects Processor" & vbCr & vbCr & "Sound Card does not support Effects", MsgBoxStyle.Information, Application.ProductName)
            End If
            VB.Interaction.SaveSetting(CurrentPreset, "Devices", "CompressorDisabled", CStr(True))
            VB.Interaction.SaveSetting(CurrentPreset, "Devices", "ReverbEnabled", CStr(False))
            sldCompressor.Value = sldCompressor.Minimum
            sldCompressor.Enabled = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' The compressor is engaged only when the stored slider value is above 90 and EqInTx is True.
    ''' Otherwise it is set to pass-through.
    ''' </summary>
    Private Sub SetCompressor()

        If Not CompObject Is Nothing Then
            ' Compression = 90 means off
            Dim Compression As Integer = CInt(VB.Interaction.GetSetting(CurrentPreset, ControlGroup, sldCompressor.Name, 90))
            ' Parameters are read, changed and written back whole through AllParameters, so fields
            ' not set here keep their current values.
            CompressorEffects = CompObject.AllParameters
            If Compression > 90 And EqInTx = True Then
                CompressorEffects.Attack = 5
                CompressorEffects.Predelay = 1
                CompressorEffects.Ratio = 3
                ' The threshold is the slider value divided by 10 and negated. For example, 200
                ' gives -20 dB, and with Ratio 3 the gain becomes (1-3)*(-20/3)-6, about 7.33 dB.
                CompressorEffects.Threshold = -(CDbl(VB.Interaction.GetSetting(CurrentPreset, ControlGroup, sldCompressor.Name, 0)) / 10)
                CompressorEffects.Release = 300
                CompressorEffects.Gain = (1 - CompressorEffects.Ratio) * (CompressorEffects.Threshold / CompressorEffects.Ratio) - 6
            Else
                ' A ratio of 1 with zero threshold and gain leaves the signal uncompressed.
                CompressorEffects.Release = CompressorEffect.ReleaseMin
                CompressorEffects.Attack = 5
                CompressorEffects.Ratio = 1
                CompressorEffects.Threshold = 0
                CompressorEffects.Gain = 0
            End If
            CompObject.AllParameters = CompressorEffects
            ' The same parameter set is mirrored to VacCompObject when it exists, so both paths
            ' stay matched.
            If Not VacCompObject Is Nothing Then
                VacCompObject.AllParameters = CompressorEffects
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reverb and echo are applied only when EqInTx is True and their stored enable flags in the
    ''' "Reverb" section are true; otherwise each is driven to its minimum values.
    ''' </summary>
    Public Sub SetEffects()

        If Not ReverbObject Is Nothing Then
            ReverbEffects = ReverbObject.AllParameters
            If EqInTx = True And CBool(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "chkReverbEnabled", CStr(False))) Then
                ' The stored strings are converted with CSng. The defaults -12, 20 and 0 apply
                ' when a key is absent.
                ReverbEffects.ReverbMix = CSng(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "sldMix", "-12"))
                ReverbEffects.ReverbTime = CSng(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "sldTime", "20"))
                ReverbEffects.InGain = CSng(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "sldInputGain", "0"))
            Else
                ReverbEffects.ReverbMix = WavesReverbEffect.ReverbMixMin
                ReverbEffects.ReverbTime = WavesReverbEffect.ReverbTimeMin
                ReverbEffects.InGain = WavesReverbEffect.InGainDefault
            End If
            ReverbObject.AllParameters = ReverbEffects
            If Not VACReverbObject Is Nothing Then
                VACReverbObject.AllParameters = ReverbEffects
            End If
        End If

        If Not EchoObject Is Nothing Then
            EchoEffects = EchoObject.AllParameters
            If EqInTx = True And CBool(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "CheckBoxEcho", CStr(False))) Then
                EchoEffects.Feedback = CSng(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "sldEchoFeedback", CStr(EchoEffect.FeedbackMin)))
                EchoEffects.WetDryMix = CSng(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "sldEchoWetDry", CStr(EchoEffect.WetDryMixMin)))
                EchoEffects.PanDelay = 0
                ' Left and right delays both read sldEchoDelay, so they are equal unless the key
                ' is missing and the two minimum defaults differ.
                EchoEffects.LeftDelay = CSng(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "sldEchoDelay", CStr(EchoEffect.LeftDelayMin)))
                EchoEffects.RightDelay = CSng(VB.Interaction.GetSetting(CurrentPreset, "Reverb", "sldEchoDelay", CStr(EchoEffect.RightDelayMin)))
            Else
                EchoEffects.Feedback = EchoEffect.FeedbackMin
                EchoEffects.WetDryMix = EchoEffect.WetDryMixMin
                EchoEffects.PanDelay = 1
                EchoEffects.RightDelay = EchoEffect.RightDelayMin
                EchoEffects.LeftDelay = EchoEffect.LeftDelayMin
            End If
            EchoObject.AllParameters = EchoEffects
            If Not VacEchoObject Is Nothing Then
                VacEchoObject.AllParameters = EchoEffects
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stops any running notify loop and rebuilds the events. Returns False after showing a message
    ''' when either setup stage throws.
    ''' </summary>
    Public Function SetEvents() As Boolean
        If NotifyThread IsNot Nothing Or NotifyThreadMic IsNot Nothing Then
            StopLooping()
        End If

        'Make Events for each Flag(PlayBack buffer changediection Flag)

        ' Reset looping and stuff
        Dim count As Integer
        ' The number of notification points is BufferSize divided by 8. The default 24 gives 3
        ' points, which take the Case 2 thirds layout.
        Dim Events As Integer = CInt(VB.Interaction.GetSetting(CurrentPreset, "Devices", "BufferSize", "24"))
        ' The line and mic arrays always have the same size, because the mic offsets are copied
        ' from the line offsets below.
        ReDim EvntLine((Events \ 8) - 1)
        ReDim EvntMic((Events \ 8) - 1)
        ReDim WaitHndleLine((Events \ 8) - 1)
        ReDim WaitHndleMic((Events \ 8) - 1)
        ' With the default 24, MaxOutPtr is 24\4-1 = 5. WritePtr, Firstpass and pass are reset
        ' alongside the arrays so a rebuild starts from a clean state.
        MaxOutPtr = (Events \ 4) - 1
        WritePtr = 0
        Firstpass = True
        pass = 0
        Try
            For count = 0 To UBound(WaitHndleLine)
                ' The events start unsignalled; each signal releases one waiter and then resets
                ' itself.
                WaitHndleLine(count) = New AutoResetEvent(False)
                WaitHndleMic(count) = New AutoResetEvent(False)
            Next count

            ' Each offset is the last byte of an equal segment of the capture buffer, using
            ' integer division. With 9600 bytes and 3 points the offsets are 3199, 6399 and 9599.
            ' Only upper bounds 0 to 4, that is BufferSize 8 to 47, have a layout here.
            Select Case UBound(EvntLine)
                Case 0
                    ' The play cursor has reached the end it's cycle
                    EvntLine(0).Offset = dscbd.BufferBytes - 1
                Case 1
                    ' The play cursor has reached mid point
                    EvntLine(0).Offset = dscbd.BufferBytes \ 2 - 1
                    ' The play cursor has reached the end it's cycle
                    EvntLine(1).Offset = dscbd.BufferBytes - 1
                Case 2
                    ' The play cursor has reached the 1st third
                    EvntLine(0).Offset = dscbd.BufferBytes \ 3 - 1
                    ' The play cursor has reached the 2nd third
                    EvntLine(1).Offset = (dscbd.BufferBytes \ 3) * 2 - 1
                    ' The play cursor has reached the end it's cycle
                    EvntLine(2).Offset = dscbd.BufferBytes - 1
                Case 3
                    ' The play cursor has reached the 1st quarter
                    EvntLine(0).Offset = dscbd.BufferBytes \ 4 - 1
                    ' The play cursor has reached mid point
                    EvntLine(1).Offset = dscbd.BufferBytes \ 2 - 1
                    ' The play cursor has reached the 3rd quarter
                    EvntLine(2).Offset = (dscbd.BufferBytes \ 4) * 3 - 1
                    ' The play cursor has reached the end it's cycle
                    EvntLine(3).Offset = dscbd.BufferBytes - 1
                Case 4
                    ' The play cursor has reached the 1st fifth
                    EvntLine(0).Offset = dscbd.BufferBytes \ 5 - 1
                    ' The play cursor has reached the 2nd fifth
                    EvntLine(1).Offset = (dscbd.BufferBytes \ 5) * 2 - 1
                    ' The play cursor has reached the 3rd fifth
                    EvntLine(2).Offset = (dscbd.BufferBytes \ 5) * 3 - 1
                    ' The play cursor has reached the 4th fifth
                    EvntLine(3).Offset = (dscbd.BufferBytes \ 5) * 4 - 1
                    ' The play cursor has reached the end it's cycle
                    EvntLine(4).Offset = dscbd.BufferBytes - 1
            End Select
        Catch ex As Exception
            VB.Interaction.MsgBox("Unable to set Direct Sound notify events." & vbNewLine & vbNewLine & "Exception message : " & ex.Message, MsgBoxStyle.Critical, Application.ProductName)
            Return False
        End Try
        Try
            For count = 0 To UBound(EvntLine)
                ' The mic buffer gets the same offsets as the line buffer. Raw handles come from
                ' DangerousGetHandle, so the AutoResetEvent objects held in WaitHndleLine and
                ' WaitHndleMic must stay alive while notifications are active.
                EvntMic(count).Offset = EvntLine(count).Offset
                EvntLine(count).EventNotifyHandle = WaitHndleLine(count).SafeWaitHandle.DangerousGetHandle
                EvntMic(count).EventNotifyHandle = WaitHndleMic(count).SafeWaitHandle.DangerousGetHandle
            Next count
            AudioIsRunning = True
            ' The previous Notify is disposed before a new one is bound to the line capture buffer
            ' and given the positions.
            If DxNotifyLine IsNot Nothing Then DxNotifyLine.Dispose()
            DxNotifyLine = Nothing
            DxNotifyLine = New Notify(dscbLine)
            DxNotifyLine.SetNotificationPositions(EvntLine)

            If DxNotifyMic IsNot Nothing Then DxNotifyMic.Dispose()
            DxNotifyMic = Nothing
            DxNotifyMic = New Notify(dscbMic)
            DxNotifyMic.SetNotificationPositions(EvntMic)

            NotifyThread = Nothing
            NotifyThread = New Thread(AddressOf dxCallBackLine)
            ' The stored value is cast to ThreadPriority, so the default 2 gives Normal. The key
            ' is read as spelled, "Priorty".
            NotifyThread.Priority = CType(CInt(VB.Interaction.GetSetting(CurrentPreset, "Devices", "Priorty", "2")), ThreadPriority)
            ' Background threads do not keep the process alive; they are only constructed here and
            ' are not started.
            NotifyThread.IsBackground = True

            NotifyThreadMic = Nothing
            NotifyThreadMic = New Thread(AddressOf dxCallBackMic)
            NotifyThreadMic.Priority = CType(CInt(VB.Interaction.GetSetting(CurrentPreset, "Devices", "Priorty", "2")), ThreadPriority)
            NotifyThreadMic.IsBackground = True
        Catch ex As Exception
            VB.Interaction.MsgBox("Unable to set Direct Sound threads." & vbNewLine & vbNewLine & "Exception message : " & ex.Message, MsgBoxStyle.Critical, Application.ProductName)
            Return False
        End Try


        Return True
    End Function

#End Region

    ''' <summary>
    ''' Restores the frmSound instance from minimized, raises it and shows it modeless.
    ''' </summary>
    Private Sub SetLevelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetLevelsToolStripMenuItem.Click
        frmSound.WindowState = FormWindowState.Normal
        frmSound.BringToFront()
        frmSound.Show()
    End Sub

    Private Sub SetDevicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDevicesToolStripMenuItem.Click
        ' Opens the device form modally, blocking this form until it closes.
        frmSoundDevices.ShowDialog()
    End Sub

    Private Sub sldMicrophoneGain_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldMicrophoneGain.Scroll
        ' sender is an Object, so Name and value are resolved by late binding.
        VB.Interaction.SaveSetting(CurrentPreset, ControlGroup, sender.Name, sender.value)
        SetNumberCaption(sender.value, lblMicGain)
        SetDspVariables()
    End Sub

    ''' <summary>
    ''' Maps an EQ slider Tag from 0 to 9 to its dB label; any other tag updates nothing.
    ''' </summary>
    Private Sub SetEqCaptions(ByVal tag As Integer, ByVal value As Integer)
        Select Case tag
            Case 0
                SetDbCaption(value, lblDb0)
            Case 1
                SetDbCaption(value, lbldb1)
            Case 2
                SetDbCaption(value, lbldb2)
            Case 3
                SetDbCaption(value, lbldb3)
            Case 4
                SetDbCaption(value, lbldb4)
            Case 5
                SetDbCaption(value, lbldb5)
            Case 6
                SetDbCaption(value, lbldb6)
            Case 7
                SetDbCaption(value, lbldb7)
            Case 8
                SetDbCaption(value, lbldb8)
            Case 9
                SetDbCaption(value, lbldb9)

        End Select
    End Sub

    ''' <summary>
    ''' One handler serves all ten EQ sliders, and each slider's Tag indexes both EQ_Factor and its
    ''' label. In receive mode, sldEq3 is saved as "RxsldEq3", so transmit and receive curves are
    ''' stored apart.
    ''' </summary>
    Private Sub sldEq0_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldEq0.Scroll, sldEq1.Scroll, sldEq2.Scroll, sldEq3.Scroll, sldEq4.Scroll, sldEq5.Scroll, sldEq6.Scroll, sldEq7.Scroll, sldEq8.Scroll, sldEq9.Scroll
        Dim jName As String
        If EqInTx = True Then
            jName = ""
        Else
            jName = "Rx"
        End If
        VB.Interaction.SaveSetting(CurrentPreset, ControlGroup, jName + sender.name, sender.value)
        SetEqCaptions(sender.tag, sender.value)
        EQ_Factor(sender.Tag) = NumberToScaling(sender.value)
        SetEqTemplate()
    End Sub

    ''' <summary>
    ''' Follows the same Tx/Rx key scheme as the EQ sliders, but stores its scaling in Bass_EQ
    ''' before rebuilding the template.
    ''' </summary>
    Private Sub sldBass_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldBass.Scroll
        Dim jName As String
        If EqInTx = True Then
            jName = ""
        Else
            jName = "Rx"
        End If
        VB.Interaction.SaveSetting(CurrentPreset, ControlGroup, (jName + sender.name), sender.value)
        SetDbCaption(sender.value, lblBasedb)
        Bass_EQ = NumberToScaling(sender.value)
        SetEqTemplate()
    End Sub

    ''' <summary>
    ''' Follows the same scheme as the bass slider, storing its scaling in Treble_EQ.
    ''' </summary>
    Private Sub sldTreble_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldTreble.Scroll
        Dim jName As String
        If EqInTx = True Then
            jName = ""
        Else
            jName = "Rx"
        End If
        VB.Interaction.SaveSetting(CurrentPreset, ControlGroup, (jName + sender.name), sender.value)
        SetDbCaption(sender.value, lblTrebledb)
        Treble_EQ = NumberToScaling(sender.value)
        SetEqTemplate()
    End Sub

    ''' <summary>
    ''' The low edge goes to the high-pass slider and the high edge to the low-pass slider. The
    ''' group caption is refreshed through Invoke, which runs SetEqGroupText on the group box's
    ''' thread and waits for it to finish.
    ''' </summary>
    Public Sub SetHighLow(ByVal _low As Integer, ByVal _high As Integer)
        sldLowPass.Value = _high
        sldHighPass.Value = _low
        EqGroupBox.Invoke(Sub()
                              SetEqGroupText()
                          End Sub)
    End Sub
End Class
