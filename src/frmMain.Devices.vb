Imports System.Runtime.InteropServices
Imports System.Windows
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports MSSMixer100


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Sound device enumerations used for all mics and speakers

    'DirectX Declarations

    'Device Mixer Setting Strings

    'Device Description Strings

    'Sound card Orig Settings

    'Vac Variables

    'Latency

    'Class sound device enumeration (also creates DX devices and settings)
    Private Function CreateDevices() As Boolean
        'Sooooo many things can go wrong here...
        Dim VACGuid As System.Guid 'Guid gets the VAC sound card(s)
        Dim ErrCode As Integer
        Dim b As Integer = 0 'Needed for below

        Try
            'Audio device determination
            OutputDevices = New DevicesCollection
            InputDevices = New CaptureDevicesCollection
        Catch ex As Exception
            MsgBox(("DirectX Error :" & ex.Message & vbCr & vbCr & "Unable to Continue" & vbCr & vbCr & "Managed DirectX probably not installed properly"), MsgBoxStyle.Critical, Application.ProductName)
            End 'End of software
        End Try

        'Clean this up
        If Not dscLine Is Nothing Then
            dscLine.Dispose()
            dscLine = Nothing
        End If
        If Not dscbLine Is Nothing Then
            dscbLine.Dispose()
            dscbLine = Nothing
        End If
        If Not dscMic Is Nothing Then
            dscMic.Dispose()
            dscMic = Nothing
        End If
        If Not dscbMic Is Nothing Then
            dscbMic.Dispose()
            dscbMic = Nothing
        End If
        If Not dsb Is Nothing Then
            dsb.Dispose()
            dsb = Nothing
        End If
        If Not RXdsb Is Nothing Then
            RXdsb.Dispose()
            RXdsb = Nothing
        End If
        If Not ds Is Nothing Then
            ds.Dispose()
            ds = Nothing
        End If
        If Not RXds Is Nothing Then
            RXds.Dispose()
            RXds = Nothing
        End If
        If Not VACds Is Nothing Then
            VACds.Dispose()
            VACds = Nothing
        End If
        If Not VACdsb Is Nothing Then
            VACdsb.Dispose()
            VACdsb = Nothing
        End If
        If Not CwDsb Is Nothing Then
            CwDsb.Dispose()
            CwDsb = Nothing
        End If

        'Create the devices here
        Dim VACdev As String = ""

        ' Index 0 is the extra entry, so a count of 1 means no real device. The loops below start
        ' at 1 for the same reason.
        If InputDevices.Count = 1 Then ' This includes "Nothing" device
            MsgBox("No Record Sound Devices found!" & vbCr & vbCr & "Software needs at least one Record Sound Device." & vbCr & vbCr & "Program will Terminate.", MsgBoxStyle.Critical, Application.ProductName)
            End                             'Program ends
        End If
        If OutputDevices.Count = 1 Then
            MsgBox("No Sound Playback Devices found!" & vbCr & vbCr & "Software needs at least one Playback Sound Device." & vbCr & vbCr & "Program will Terminate.", MsgBoxStyle.Critical, Application.ProductName)
            End
        End If

        ''''Set up the transmit Format here 
        With FxFormat
            .FormatTag = WaveFormatTag.Pcm
            .SamplesPerSecond = GetSetting(CurrentPreset, "Devices", "SampleRate", 22050)
            .BitsPerSample = 16 'Change to 16 bits
            .Channels = 2
            ' 16-bit stereo gives (16 / 8) * 2 = 4 bytes per sample frame.
            .BlockAlign = CShort((.BitsPerSample / 8) * .Channels)
            ' At the default 22050 Hz this is 22050 * 4 = 88200 bytes per second.
            .AverageBytesPerSecond = .SamplesPerSecond * .BlockAlign
        End With

        Try
            ' The first real device is at index 1, so that is the default when nothing is saved.
            OutputGuid = New System.Guid(GetOutputAudioDevice(GetSetting(CurrentPreset, "Devices", "Output", OutputDevices(1).Description))) 'Guid gets the sound card(s)
            ' When no RX output has been chosen, RX follows the TX output device, and that choice
            ' is saved for later runs.
            If GetSetting(CurrentPreset, "Devices", "RxOutput", "") = "" Then
                RxOutputGuid = New System.Guid(GetOutputAudioDevice(GetSetting(CurrentPreset, "Devices", "Output", OutputDevices(1).Description)))
                SaveSetting(CurrentPreset, "Devices", "RxOutput", GetSetting(CurrentPreset, "Devices", "Output", OutputDevices(1).Description))
            Else
                RxOutputGuid = New System.Guid(GetOutputAudioDevice(GetSetting(CurrentPreset, "Devices", "RxOutput", OutputDevices(1).Description)))
            End If

            LineInputGuid = New System.Guid(GetInputAudioDevice(GetSetting(CurrentPreset, "Devices", "LineInput", InputDevices(1).Description)))
            ' Any failure resolving the four device GUIDs returns False without showing a dialog.
            MicInputGuid = New System.Guid(GetInputAudioDevice(GetSetting(CurrentPreset, "Devices", "MicInput", "")))
        Catch ex As Exception
            Return False
        End Try

        'Here we create the sound devices
        Try
            ds = New DirectSound.Device(OutputGuid)
        Catch ex As Exception
            ' Disposing the default instance first means the labels below are set on a fresh form
            ' each time it is shown.
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create TX Direct Sound Playback Device"
            frmDeviceWarning.ShowDialog()
            Return False ' No device
        End Try

        'RX output path
        Try
            RXds = New DirectSound.Device(RxOutputGuid)
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create RX Direct Sound Record Device (Microphone)"
            frmDeviceWarning.ShowDialog()
            Return False ' No device
        End Try

        Try 'Create RX line in capture device
            dscLine = New DirectSound.Capture(LineInputGuid)
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message
            frmDeviceWarning.lblMyMessage.Text = "Unable to Line In Capture Device (Rx Audio)"
            frmDeviceWarning.ShowDialog()
            Return False 'Line Capture failed
        End Try

        Try 'Create Microphone Capture device
            dscMic = New DirectSound.Capture(MicInputGuid)
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message
            frmDeviceWarning.lblMyMessage.Text = "Unable to create Microphone Sound Capture Device"
            frmDeviceWarning.ShowDialog()
            Return False 'Microphone Capture failed
        End Try

        'Set Coperative mode so other prorgram can access sound card
        ds.SetCooperativeLevel(Me.Handle, DirectSound.CooperativeLevel.Priority)
        RXds.SetCooperativeLevel(Me.Handle, DirectSound.CooperativeLevel.Priority)

        'DScb we have two buffers (Therefore two buffer descriptors and buffers) 1 for the line and the other for the Mic 
        'Both have the same buffer descriptor and buffer.
        dscbd = New DirectSound.CaptureBufferDescription

        'Set the buffer to be used by both devices
        With dscbd
            .Format = FxFormat
            .WaveMapped = True 'Auto sets the write positon came be????
            .BufferBytes = GetSetting(CurrentPreset, "Devices", "BufferSize", 16)
            ' The setting is in kilobytes and only 16, 24 or 32 is accepted. Anything else is
            ' reset to 24, not to the default of 16, and written back.
            If Not .BufferBytes = 16 And Not .BufferBytes = 24 And Not .BufferBytes = 32 Then
                MsgBox("Registry Buffer Size Currupt." & vbCr & vbCr & "Resetting to Standard Buffers.", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
                .BufferBytes = 24
                SaveSetting(CurrentPreset, "Devices", "BufferSize", 24)
            End If
            ' This must come after the check above, which works on the kilobyte value. 16 becomes
            ' 16384 bytes.
            .BufferBytes = .BufferBytes * 1024 'Sets the total ammout of bytes to be collected in the capture buffer.
            ' Worked example at 22050 Hz with 16 KB: 32768 / 88.2 gives about 371 ms. The capture
            ' size is doubled because the playback buffers are twice the capture buffer.
            Latency = CInt(.BufferBytes * 2) / (FxFormat.AverageBytesPerSecond / 1000)
        End With

        'Both the RX Secondary Buffer and the Send Secondary buffer are based off the dscb buffer only x 2
        'Therefore lets create them now before we set the CaptureBufferDescriptor is used create them here.
        Try
            If Not dscLine Is Nothing Then
                dscbLine = New DirectSound.CaptureBuffer(dscbd, dscLine) 'Capture line in
            Else
                Throw New Exception("Line In capture is null (RX Audio)")
            End If
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create Line in Capture Buffer (Rx Audio)"
            frmDeviceWarning.ShowDialog()
            Return False 'Line Capture Buffer Failed
        End Try

        Try
            If Not dscMic Is Nothing Then
                dscbMic = New DirectSound.CaptureBuffer(dscbd, dscMic) 'Capture microphone
            Else
                Throw New Exception("Mic capture is null")
            End If
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create Microphone Capture Buffer"
            frmDeviceWarning.ShowDialog()
            Return False 'Microphone Capture Buffer Failed
        End Try

        'Create the Secondary Buffer Description
        dsbd = New DirectSound.BufferDescription
        With dsbd
            ' This description is reused for the TX, RX, CW and VAC buffers, so all of them are
            ' twice the capture buffer size and share FxFormat.
            .BufferBytes = dscbd.BufferBytes * 2
            ' With global focus the buffer keeps playing while another application has focus.
            .GlobalFocus = True
            .LocateInSoftware = True
            .ControlEffects = True
            .ControlPan = True
            .Control3D = False
            .ControlVolume = True
            .CanGetCurrentPosition = True
            .Format = FxFormat
        End With

        'Now create the TX output Secondary Buffer
        Try
            dsb = New DirectSound.SecondaryBuffer(dsbd, ds)
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message & " Object dsb"
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create Direct Sound Secondary Buffer TX Playback"
            frmDeviceWarning.ShowDialog()
            Return False 'Devices needed manual corrections
        End Try

        'Create the RX output device Secondary Buffer
        Try
            ' Only the TX buffer and the VAC buffer are created with effect control. RX and CW
            ' buffers are created with ControlEffects off, so effects cannot be added to them
            ' later.
            dsbd.ControlEffects = False
            RXdsb = New DirectSound.SecondaryBuffer(dsbd, RXds)
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message & " Object Rxdsb"
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create Direct Sound Secondary Buffer RX Playback"
            frmDeviceWarning.ShowDialog()
            Return False 'Devices needed manual corrections
        End Try

        'Create the CW Secondary Buffer
        Try
            dsbd.ControlEffects = False
            CwDsb = New DirectSound.SecondaryBuffer(dsbd, ds)
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message & " Object CwDsb"
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create CW Direct Sound Secondary Buffer"
            frmDeviceWarning.ShowDialog()
            Return False 'Devices needed manual corrections
        End Try
        ' This leaves the description without effects unless the VAC branch below turns them back
        ' on.
        dsbd.ControlEffects = False

        'Now create the VAC Secondary Buffer (VAC buffer control is based off VAC mixer controls and is device driven)
        VACdev = GetSetting(CurrentPreset, "Devices", "VACdevice", "")

        Try
            ' VAC is only opened when the saved name contains "VIRTUAL" in any case. Otherwise
            ' VACdsb stays Nothing, VACGuid stays Guid.Empty and the VAC menu stays disabled.
            If VACdev <> "" And VACdev.ToUpper.Contains("VIRTUAL") Then
                VACGuid = New System.Guid(GetOutputAudioDevice(VACdev))
                VACds = New DirectSound.Device(VACGuid)
                VACds.SetCooperativeLevel(Me.Handle, DirectSound.CooperativeLevel.Priority)
                ' This must be turned back on here because it was switched off for the RX and CW
                ' buffers above.
                dsbd.ControlEffects = True ' First buffer has effects 
                VACdsb = New DirectSound.SecondaryBuffer(dsbd, VACds) 'Only one secondary buffer can have effects just use first one
            End If
        Catch ex As Exception
            frmDeviceWarning.Dispose()
            ' The VAC choice is cleared on failure, so the next run starts without a VAC device.
            SaveSetting(CurrentPreset, "Devices", "VACdevice", "")
            frmDeviceWarning.lblExcpetionMessage.Text = "Exception: " & ex.Message & " Object VAC"
            frmDeviceWarning.lblMyMessage.Text = "Unable to Create GUID for VAC"
            frmDeviceWarning.ShowDialog()
            Return False 'Devices needed manual corrections
        End Try

        'This is only used for text display on the setup screen
        For b = 1 To (OutputDevices.Count - 1)
            If (OutputDevices.Item(b).DriverGuid = OutputGuid) Then OutputDeviceDescription = OutputDevices.Item(b).Description
            If (OutputDevices.Item(b).DriverGuid = VACGuid) Then VacDescription = OutputDevices.Item(b).Description
            If (OutputDevices.Item(b).DriverGuid = RxOutputGuid) Then RxOutputDeviceDescription = OutputDevices.Item(b).Description
        Next

        'Find the mixer control (First one). This also pops up an error if the control is missing or not registered.
        Try
            ' A missing file and a control that cannot be created both end the program.
#If STANDINS Then
            If True Then
#Else
            If System.IO.File.Exists(System.IO.Path.GetFullPath(Environment.SystemDirectory) & "\MSSMixer100.ocx") Then
#End If
                WaveMixer = New MSSMixerCtrl
            Else
                MsgBox(System.IO.Path.GetFullPath(Environment.SystemDirectory) & "\MSSMixer100.ocx is missing." & vbCr & vbCr & "Please reinstall program", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
                End
            End If
        Catch ex As Exception
            MsgBox(System.IO.Path.GetFullPath(Environment.SystemDirectory) & "\MSSMixer100.ocx is not registered properly." & vbCr & vbCr & "Please reinstall program", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
            End
        End Try

        ' The mixer name is compared with the same number of leading characters of the device
        ' description. If nothing matches, the mixer is left on the last index tried.
        For b = 0 To (WaveMixer.NMixers - 1)
            WaveMixer.MixerNumber = b
            If WaveMixer.MixerName = Mid(OutputDeviceDescription, 1, Len(WaveMixer.MixerName)) Then Exit For
        Next

        VACMixer = New MSSMixerCtrl
        For b = 0 To (VACMixer.NMixers - 1)
            VACMixer.MixerNumber = b
            If VACMixer.MixerName = Mid(VacDescription, 1, Len(VACMixer.MixerName)) Then Exit For
        Next

        RxMixer = New MSSMixerCtrl
        For b = 0 To (RxMixer.NMixers - 1)
            RxMixer.MixerNumber = b
            If RxMixer.MixerName = Mid(RxOutputDeviceDescription, 1, Len(RxMixer.MixerName)) Then Exit For
        Next

        'This is only used for text display on the setup screen
        For b = 1 To (InputDevices.Count - 1)
            If (InputDevices.Item(b).DriverGuid = LineInputGuid) Then InputDeviceDescription = InputDevices.Item(b).Description
            If (InputDevices.Item(b).DriverGuid = MicInputGuid) Then MicInputDeviceDescription = InputDevices.Item(b).Description
        Next

        Try
            'Save PC wave levels for playback (VAC)
            CloseSoundCard(False)
            OpenSoundCard(OutputGuid.ToString, MicInputGuid.ToString, LineInputGuid.ToString)
            ' The current levels are read before the saved ones are applied, so they can be
            ' restored later. The default is the current state, so with nothing saved the levels
            ' stay as they are.
            OrignalSoundCardSettings = GetVistaSettings()
            SetVistaSoundControls(GetSetting(CurrentPreset, "Devices", "SoundCardLevels", GetVistaSettings()))

            ' Save Mic Record setting 
            If MicInputDeviceDescription.ToLower.Contains("virtual") Then
                MicVirtualGain = GetMicRecordVolume(ErrCode)
            Else
                ' -1 marks a physical device. Virtual devices keep their current record gain
                ' instead.
                MicVirtualGain = -1 'Mark it as real
            End If

            'Save RX wave levels for playback (RX)
            CloseSoundCard(False)
            OpenSoundCard(RxOutputGuid.ToString, MicInputGuid.ToString, LineInputGuid.ToString)
            RxOrignalSoundCardSettings = GetVistaSettings()
            SetVistaSoundControls(GetSetting(CurrentPreset, "Devices", "RxSoundCardLevels", GetVistaSettings()))

            'Save Line Record setting 
            If InputDeviceDescription.ToLower.Contains("virtual") Then
                LineInVirtualGain = GetLineRecordVolume(ErrCode)
            Else
                LineInVirtualGain = -1 'Mark it as real
            End If
            CloseSoundCard(False)

        Catch
            ' This failure is not fatal; device creation still continues and can return True.
            MsgBox("Unable to acesss selected sound device controls." & vbCr & vbCr & "You will have to use the Windows Mixer Controls", MsgBoxStyle.Critical, Application.ProductName)
        End Try

        'Set up the VAC levels for changes
        mnuVACLevels.Enabled = False
        If Not VACdsb Is Nothing Then
            CloseVirtual_1() '' VAC Setting here
            OpenVirtual_1(VACGuid.ToString)
            ' b is reused as a temporary. Level defaults to 100 and mute to 0 when nothing is
            ' saved.
            b = CInt(GetSetting(CurrentPreset, "Devices", "VACMasterLevel", CStr(100)))
            SetVirtualVolume(b, (ErrCode))
            b = CInt(GetSetting(CurrentPreset, "Devices", "VACMasterMute", CStr(0)))
            SetVirtualMute(b, (ErrCode))
            MuteOutputDevice = GetSetting(CurrentPreset, "Devices", "MuteOutputDevice", CStr(False))
            mnuVACLevels.Enabled = True
            VACMixer.SetMixerState(GetSetting(CurrentPreset, "Devices", "VacLevels", VACMixer.GetMixerState(ErrCode)))
        End If

        'Also save original PC sound card settings here
        OrgWaveSettings = WaveMixer.GetMixerState(ErrCode)
        OrgVacSettings = VACMixer.GetMixerState(ErrCode)
        OrgRXMixerSettings = RxMixer.GetMixerState(ErrCode)

        'ReSet default settings
        WaveMixer.SetMixerState(GetSetting(CurrentPreset, "Devices", "WaveLevels", WaveMixer.GetMixerState(ErrCode)))
        RxMixer.SetMixerState(GetSetting(CurrentPreset, "Devices", "RxWaveLevels", RxMixer.GetMixerState(ErrCode)))

        'Refresh sound form if it is open
        If frmSound.IsHandleCreated Then frmSound.InitControls(frmSound.TabControl1.SelectedIndex)

        'Reset sound effect system
        CompObject = Nothing
        ReverbObject = Nothing
        VacCompObject = Nothing
        VACReverbObject = Nothing
        WaveEchoObject = Nothing
        VacEchoObject = Nothing

        CreateDsbEffects(dsb, CompObject, ReverbObject, EchoObject)
        If Not VACdsb Is Nothing Then CreateDsbEffects(VACdsb, VacCompObject, VACReverbObject, VacEchoObject)
        ' Effect parameters are applied only after both effect-capable buffers have their effects
        ' created.
        SetEffects()
        SetCompressor()

        Return True

    End Function

End Class
