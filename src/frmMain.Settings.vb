' Handles the main form's saved settings, mostly stored under the key for CurrentPreset.
' SetStatusBarMenus and GetThreadVars read those settings back into controls and form-level
' variables, using defaults when a key is missing. FirstTimeRun is the first-start setup. It
' checks the DirectSound devices, writes default audio values, shows the device and serial dialogs
' modally in turn, and then clears the FirstRun flag. Small helpers turn slider integers into gain
' and label text, and map a device description to its driver GUID string.
Option Strict Off
Option Explicit On

Imports Microsoft.DirectX.DirectSound

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Settings"
    Public Sub SetStatusBarMenus()
        ' The stored flag is the text that SaveSetting wrote from a Boolean, so "True" matches
        ' here. When the key is missing, the default False leaves both status items enabled.
        If GetSetting(CurrentPreset, "SerialPort", "chkDisableComm", False) = True Then
            StatusSpaceBar.Enabled = False
            StatusNoiseGate.Enabled = False
        Else
            StatusSpaceBar.Enabled = True
            StatusNoiseGate.Enabled = True
        End If
    End Sub
#End Region
#Region "First Time settings"
    Private Sub FirstTimeRun()
        'set as different buffer sizes and sample rate for each os
        '
        Try
            'Get the DirectSound device collections
            OutputDevices = New DevicesCollection
            ' If either collection cannot be built, End stops the whole process at once, so the
            ' device counts below are only reached with valid collections.
            InputDevices = New CaptureDevicesCollection
        Catch myerror As Exception
            MsgBox("DirectX Error :" & myerror.Message & vbCr & vbCr & "Unable to Continue", MsgBoxStyle.Critical, Application.ProductName)
            End
        End Try
        '
        If OutputDevices.Count = 1 Then 'only one entry for none found
            MsgBox("No Playback Sound Devices found." & vbCr & vbCr & "Program will Terminate.", MsgBoxStyle.Critical, Application.ProductName)
            End
        End If
        If InputDevices.Count = 1 Then 'only one entry for none found
            MsgBox("No Record Sound Devices found." & vbCr & vbCr & "Some sound devices need something to be physically plugged in, to be recognized." & vbCr & vbCr & "Program will Terminate.", MsgBoxStyle.Critical, Application.ProductName)
            End
        End If
        '
        MsgBox("Appears this is the First Time running this software" & vbCr & vbCr & "You will need to select the sound card devices to use.", MsgBoxStyle.Information, Application.ProductName)
        'set presets
        SaveSetting(Application.ProductName, ("PresetList"), ("Default"), ("Default"))
        'get os
        If MinorOs = 0 Then
            'set the buffer size
            SaveSetting(CurrentPreset, ("Devices"), ("BufferSize"), CStr(24))
            ' Both branches store the same 32000 sample rate. Only the buffer size depends on
            ' MinorOs: 24 when it is 0, otherwise 16.
            SaveSetting(CurrentPreset, ("Devices"), ("SampleRate"), CStr(32000))
        Else
            'set the buffer size
            SaveSetting(CurrentPreset, ("Devices"), ("BufferSize"), CStr(16))
            SaveSetting(CurrentPreset, ("Devices"), ("SampleRate"), CStr(32000))
        End If
        SaveSetting(CurrentPreset, ("Devices"), ("LineInput"), (""))
        'set the devices for both channels
        frmSoundDevices.cmdCancel.Enabled = False
        ' Cancel is disabled first, so the modal device dialog can only be closed by choosing
        ' devices before setup goes on.
        frmSoundDevices.ShowDialog()
        'set up the comm ports
        Try
            ' Taking element 0 throws when GetPortNames returns an empty array, and the Catch
            ' treats that as no serial ports. The port name itself is not used.
            Dim PortNames As String = IO.Ports.SerialPort.GetPortNames()(0)
            'there is a comms port so continue 
            If MsgBox("Setup Serial Port(s) now ?" & vbCr & vbCr & "Answering 'No' will Disable Serial Port Support." & vbCr & vbCr & "The Serial Ports can be set up later from the 'Settings' menu.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Application.ProductName) = MsgBoxResult.Yes Then
                'show the settings form because it couldn't activate the sub
                frmSettings.TabControl1.SelectTab(0)
                frmSettings.ShowDialog(Me)
            Else
                ' The Boolean is stored as the text "True", which SetStatusBarMenus and
                ' GetThreadVars later read back as disabling serial support.
                SaveSetting(CurrentPreset, ("SerialPort"), "chkDisableComm", True)
            End If
        Catch e As Exception
            SaveSetting(CurrentPreset, ("SerialPort"), "chkDisableComm", True)
            MsgBox("No Serial Ports were detected on your computer." & vbCr & vbCr & "Only 'Tx Only' and 'Rx Only' modes will be availble." & vbCr & vbCr & "The Cw Identifier will also be disabled.", MsgBoxStyle.Information, Application.ProductName)
        End Try
        'not needed now
        SaveSetting(Application.ProductName, "FirstRun", "FirstRun", False)

    End Sub
#End Region
#Region "Thread Variables"
    Private Sub GetThreadVars()
        ' Each value comes from the current preset, with the last argument used when the key is
        ' absent. Stored text that cannot be converted makes these conversions throw.
        VacInOut = Convert.ToInt32(GetSetting(CurrentPreset, ("Devices"), ("VacInOut"), (CStr(0))))
        CwKeyMode = Convert.ToInt32(GetSetting(CurrentPreset, ("Cw"), ("CwMode"), (CStr(3))))
        IdAfter = Convert.ToBoolean(GetSetting(CurrentPreset, "Cw", "chkCWAfterTransmit", True))
        WaitUntilUnkey = Convert.ToBoolean(GetSetting(CurrentPreset, "CW", "chkWaitUntilUnkey", False))

        CommPortDisabled = Convert.ToBoolean(GetSetting(CurrentPreset, "SerialPort", "chkDisableComm", False))
        '
        UseCatCommands = Convert.ToBoolean(GetSetting(CurrentPreset, "SerialPort", "CatCommands", False))
        SignalFromRadio = GetSetting(CurrentPreset, "SerialPort", "cmbSignalFrom", "CTS")
        SignalToRadio = GetSetting(CurrentPreset, "SerialPort", "cmbSignalTo", "RTS")
        ' The "&h" prefix makes CByte parse the stored text as hexadecimal. For example, "5E"
        ' becomes 94, while text above "FF" does not fit in a Byte and throws.
        IcomCivAddress = CByte("&h" & GetSetting(CurrentPreset, "SerialPort", "txtIcomCiv", CStr(0)))
        IcomCatCivAddress = CByte("&h" & GetSetting(CurrentPreset, "SerialPort", "txtCatCivAddress", CStr(0)))
        UseCatKeying = Convert.ToBoolean(GetSetting(CurrentPreset, "SerialPort", "chkUseCatKeying", False))

        PttDelay = Convert.ToInt32(GetSetting(CurrentPreset, "Misc", "sldPttDelay", CStr(25)))
        PttHang = Convert.ToInt32(GetSetting(CurrentPreset, "Misc", "sldPttHang", CStr(75)))
        PttDelayAllModes = Convert.ToBoolean(GetSetting(CurrentPreset, "Misc", "DelayAllModes", False))

        UseSecondPort = Convert.ToBoolean(GetSetting(CurrentPreset, "SerialPort", "chkSecondPort", False))
        SecondSignalTo = GetSetting(CurrentPreset, "SerialPort", "cmbSecondPortTo", "RTS")
        SecondSignalFrom = GetSetting(CurrentPreset, "SerialPort", "cmbSecondPortFrom", "CTS")

        'set the control key
        RecordKeyRadio = Convert.ToBoolean(GetSetting(Application.ProductName, "Recording", "chkKeyRadio", CStr(False)))
        ' The default is the integer code of Keys.Space (32), and any other saved key code is read
        ' back the same way.
        SpaceBarKeyToUse = Convert.ToInt32(GetSetting(CurrentPreset, "Misc", "KeyToUse", CStr(Keys.Space)))
        SpaceBarHoldDown = Convert.ToBoolean(GetSetting(CurrentPreset, "Misc", "btnHoldDown", False))
        ' With no saved keys, toggle is True and hold-down is False, so a fresh preset starts in
        ' toggle mode.
        SpaceBarToggle = Convert.ToBoolean(GetSetting(CurrentPreset, "Misc", "btnToggle", True))

        MuteOutputDevice = Convert.ToBoolean(GetSetting(CurrentPreset, "Devices", "MuteOutputDevice", CStr(False)))
        '
        CatWaitTime = CInt(GetSetting(CurrentPreset, "SerialPort", "cmbCatPolling", CStr(50)))
        CatSignalFrom = GetSetting(CurrentPreset, "SerialPort", "cmbCatTxSignal", "RTS")
        CtsSameTime = CBool(GetSetting(CurrentPreset, "Misc", "RTSCTSame", CStr(False)))

    End Sub
#End Region
#Region "Noise Gate"
    Private Function NumberToScaling(ByVal Number As Integer) As Double
        ' Number is in tenths of a dB, and the result is the amplitude ratio 10^(dB/20). For
        ' example, -60 gives -6 dB, then -0.3, then about 0.501, while 0 gives 1.0.
        Dim DB As Double = (Number / 10) / 20
        NumberToScaling = 10 ^ DB
    End Function
#End Region
#Region "Labels"
    Private Sub SetDbCaption(ByVal Value As Integer, ByVal TempLabel As Label)
        ' The value is in tenths, so 125 shows "12.5 dB" and -5 shows "-0.5 dB".
        ChangeText(TempLabel, (Format(Value / 10, "0.0") & " dB"))
    End Sub

    Private Sub SetNumberCaption(ByVal Value As Integer, ByVal TempLabel As Label)
        ChangeText(TempLabel, CStr(Value))
    End Sub
#End Region
    Private Function GetOutputAudioDevice(ByVal Temp As String) As String
        Dim Num As Integer
        ' Index 0 is skipped, which matches FirstTimeRun treating a count of 1 as no real device.
        ' Matching is an exact comparison, the first equal description wins, and no match returns
        ' "".
        For Num = 1 To OutputDevices.Count - 1
            If Temp = OutputDevices(Num).Description Then
                Return OutputDevices(Num).DriverGuid.ToString
            End If
        Next
        '
        Return ("")
    End Function
    '
    Private Function GetInputAudioDevice(ByVal Temp As String) As String
        Dim Num As Integer
        ' Works like the output lookup, but over the capture devices.
        For Num = 1 To InputDevices.Count - 1
            If Temp = InputDevices(Num).Description Then
                Return InputDevices(Num).DriverGuid.ToString
            End If
        Next
        '
        Return ("")
    End Function


    Public Sub SetGateLevelLabel()
        ' With the range option on, only the label doubles the slider value, so slider 30 shows
        ' 60. The slider itself keeps 30.
        If CBool(GetSetting(CurrentPreset, "Misc", "chkGateLevelRange", False)) = False Then
            SetNumberCaption(sldNoiseGateLevel.Value, lblNoiseGateLevel)
        Else
            SetNumberCaption(sldNoiseGateLevel.Value * 2, lblNoiseGateLevel)
        End If
    End Sub

End Class
