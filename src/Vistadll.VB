Module Vistadll

#If Not STANDINS Then
    Public Declare Function GetPlayBackDevice Lib "RenriRexSound.dll" (ByVal MixerNumber As Integer, ByRef Name As String, ByRef Guid As String) As Integer

    Public Declare Function GetRecordDevice Lib "RenriRexSound.dll" (ByVal MixerNumber As Integer, ByRef Name As String, ByRef Guid As String) As Integer

    Public Declare Function GetNumberPlayDevices Lib "RenriRexSound.dll" (ByVal Number As Integer) As Integer

    Public Declare Function GetNumberRecordDevices Lib "RenriRexSound.dll" (ByVal Number As Integer) As Integer

    Public Declare Function OpenDefaultDevices Lib "RenriRexSound.dll" () As Integer

    Public Declare Function GetDeviceNames Lib "RenriRexSound.dll" (ByRef output As String, ByRef LINE As String, ByRef Mic As String) As Integer

    Public Declare Function OpenSoundCard Lib "RenriRexSound.dll" (ByRef Guid As String, ByRef MicGuid As String, ByRef LineGuid As String) As Integer

    Public Declare Function CloseSoundCard Lib "RenriRexSound.dll" (ByVal RestoreSettings As Boolean) As Integer

    Public Declare Function SetMasterVolume Lib "RenriRexSound.dll" (ByVal volume As Integer, ByRef error1 As Integer) As Integer

    Public Declare Function GetMasterVolume Lib "RenriRexSound.dll" (ByRef error11 As Integer) As Integer

    Public Declare Function GetMasterMute Lib "RenriRexSound.dll" (ByRef error11 As Integer) As Boolean

    Public Declare Function SetMasterMute Lib "RenriRexSound.dll" (ByVal mute As Boolean, ByRef error11 As Integer) As Integer

    Public Declare Function SetLinePlayBack Lib "RenriRexSound.dll" (ByVal volume As Integer, ByRef error11 As Integer) As Integer

    Public Declare Function GetLinePlayBack Lib "RenriRexSound.dll" (ByRef error11 As Integer) As Integer


    Public Declare Function SetLinePlayBackMute Lib "RenriRexSound.dll" (ByVal mute As Boolean, ByRef error11 As Integer) As Integer

    Public Declare Function GetLinePlayBackMute Lib "RenriRexSound.dll" (ByRef error11 As Integer) As Boolean

    Public Declare Function SetMicPlayBack Lib "RenriRexSound.dll" (ByVal volume As Integer, ByRef error11 As Integer) As Integer

    Public Declare Function GetMicPlayBack Lib "RenriRexSound.dll" (ByRef error11 As Integer) As Integer

    Public Declare Function SetMicPlayBackMute Lib "RenriRexSound.dll" (ByVal mute As Boolean, ByRef error11 As Integer) As Integer

    Public Declare Function GetMicPlayBackMute Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Boolean

    Public Declare Function SetMicBoost Lib "RenriRexSound.dll" (ByVal mute As Integer, ByRef error1 As Integer) As Integer

    Public Declare Function GetMicBoost Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Boolean

    Public Declare Function GetMicSliderBoost Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Integer

    Public Declare Function GetMicSliderDetails Lib "RenriRexSound.dll" (ByRef error1 As Integer, _
       ByRef min As Integer, _
       ByRef max As Integer, _
       ByRef step_1 As Integer) As Integer

    Public Declare Function SetMicSliderBoost Lib "RenriRexSound.dll" (ByVal level As Integer, ByRef error1 As Integer) As Integer

    Public Declare Function SetNoMonitor Lib "RenriRexSound.dll" (ByVal mute As Boolean, ByRef error1 As Integer) As Integer

    Public Declare Function GetNoMonitor Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Boolean

    Public Declare Function GetEQRange Lib "RenriRexSound.dll" (ByVal min As Double, ByVal max As Double, ByVal step1 As Double) As Integer

    Public Declare Function SetBass Lib "RenriRexSound.dll" (ByVal value As Double, ByRef error1 As Integer) As Integer

    Public Declare Function GetBass Lib "RenriRexSound.dll" (ByRef value As Double, ByRef error1 As Integer) As Integer

    Public Declare Function SetTreble Lib "RenriRexSound.dll" (ByVal value As Double, ByRef error1 As Integer) As Integer

    Public Declare Function GetTreble Lib "RenriRexSound.dll" (ByRef value As Double, ByRef error1 As Integer) As Integer

    Public Declare Function SetMidRange Lib "RenriRexSound.dll" (ByVal value As Double, ByRef error1 As Integer) As Integer

    Public Declare Function GetMidRange Lib "RenriRexSound.dll" (ByRef value As Double, ByRef error1 As Integer) As Integer

    Public Declare Function SetMicRecordVolume Lib "RenriRexSound.dll" (ByVal volume As Integer, ByRef error1 As Integer) As Integer

    Public Declare Function GetMicRecordVolume Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Integer

    Public Declare Function SetLineRecordVolume Lib "RenriRexSound.dll" (ByVal volume As Integer, ByRef error1 As Integer) As Integer

    Public Declare Function GetLineRecordVolume Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Integer

    Public Declare Function SetWavePlayBack Lib "RenriRexSound.dll" (ByVal volume As Integer, ByRef error1 As Integer) As Integer

    Public Declare Function GetWavePlayBack Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Integer

    Public Declare Function OpenVirtual_1 Lib "RenriRexSound.dll" (ByRef Guid As String) As Integer

    Public Declare Function CloseVirtual_1 Lib "RenriRexSound.dll" () As Integer
    Public Declare Function GetVirtualVolume Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Integer
    Public Declare Function SetVirtualVolume Lib "RenriRexSound.dll" (ByVal volume As Integer, ByRef error1 As Integer) As Integer
    Public Declare Function SetVirtualMute Lib "RenriRexSound.dll" (ByVal mute As Integer, ByRef error1 As Integer) As Integer
    Public Declare Function GetVirtualMute Lib "RenriRexSound.dll" (ByRef error1 As Integer) As Boolean
#End If
    Public Sub SetVistaSoundControls(ByVal Settings As String)
        ' volume is passed in a string eg "50,FALSE,..."
        Dim h As Integer
        Try
            Dim Entries() As String = Settings.Split(","c)

            SetMasterVolume(CInt(Entries(0)), h)               ' integer
            SetMasterMute(CBool(Entries(1)), h)                ' boolean
            SetLinePlayBack(CInt(CLng(Entries(2))), h)         ' long integer
            SetLinePlayBackMute(CBool(Entries(3)), h)          ' boolean
            SetMicPlayBack(CInt(Entries(4)), h)                ' integer
            SetMicPlayBackMute(CBool(Entries(5)), h)           ' boolean
            SetMicBoost(CInt(CBool(Entries(6))), h)            ' boolean
            SetNoMonitor(CBool(Entries(7)), h)                 ' boolean
            SetBass(CDbl(Entries(8)), h)                       ' 0 - 1000
            SetMidRange(CDbl(Entries(9)), h)                   ' 0 - 1000
            SetTreble(CDbl(Entries(10)), h)     ' 0 - 1000
            SetMicRecordVolume(CInt(Entries(11)), h)           ' integer
            SetLineRecordVolume(CInt(Entries(12)), h)          ' long integer

            If UBound(Entries) > 13 Then                        'allow for older registry entries
                SetMicSliderBoost(CInt(Entries(13)), h)
            End If

        Catch ex As Exception
            MsgBox("Invalid Registry Entry for Sound Device Levels." & vbCr _
             & "Please check Sound Card Levels", _
                MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
        End Try
    End Sub
    Public Function GetVistaSettings() As String
        Dim txt As String = ""
        Dim f As Double, h As Integer

        Try

            txt = Trim(Str(GetMasterVolume(h))) & "," & GetMasterMute(h).ToString & ","
            txt = txt & GetLinePlayBack(h).ToString & "," & GetLinePlayBackMute(h).ToString & ","
            txt = txt & GetMicPlayBack(h).ToString & "," & GetMicPlayBackMute(h).ToString & ","
            txt = txt & GetMicBoost(h).ToString & "," & GetNoMonitor(h).ToString & ","
            GetBass(f, h)
            txt = txt & f.ToString & ","
            GetMidRange(f, h)
            txt = txt & f.ToString & ","
            GetTreble(f, h)
            txt = txt & f.ToString & ","
            txt = txt & GetMicRecordVolume(h).ToString & "," & GetLineRecordVolume(h).ToString & ","
            txt = txt & GetMicSliderBoost(h).ToString & ","

            Return txt

        Catch ex As Exception
            MsgBox("Corrupt Registry sound card settings" & vbCr _
                   & "Please check sound card levels.", _
                MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
            Return ""
        End Try

    End Function

End Module
