' Stand-in for RenriRexSound.dll, the Windows DLL of sound-card level controls that
' src/Vistadll.VB declares: the functions that the program calls, with the same signatures. It
' keeps the levels of each sound card that OpenSoundCard opened, and the virtual cable's, for the
' life of the process; they change no audio. error1 is 0 on success, 1 when no card is open.
Public Module RenriRexSound
    Private Class Levels
        Public MasterVolume As Integer = 100, MasterMute As Boolean
        Public LinePlayBack As Integer = 50, LinePlayBackMute As Boolean = True
        Public MicPlayBack As Integer = 50, MicPlayBackMute As Boolean = True
        Public MicBoost As Boolean, MicSliderBoost As Integer, NoMonitor As Boolean = True
        Public Bass As Double = 500, MidRange As Double = 500, Treble As Double = 500
        Public MicRecordVolume As Integer = 75, LineRecordVolume As Integer = 75
        Public VirtualVolume As Integer = 100, VirtualMute As Boolean
    End Class

    Private ReadOnly Cards As New Dictionary(Of String, Levels)
    Private Card As Levels
    Private Virtual As Levels

    Private Function Open(ByVal key As String) As Levels
        SyncLock Cards
            If Not Cards.ContainsKey(key) Then Cards(key) = New Levels
            Return Cards(key)
        End SyncLock
    End Function

    ' Reads from the open card (or the virtual cable) and reports through error1.
    Private Function Use(Of T)(ByVal levels As Levels, ByRef error1 As Integer, ByVal read As Func(Of Levels, T)) As T
        error1 = If(levels Is Nothing, 1, 0)
        If levels Is Nothing Then Return Nothing
        Return read(levels)
    End Function

    Private Function Change(ByVal levels As Levels, ByRef error1 As Integer, ByVal write As Action(Of Levels)) As Integer
        error1 = If(levels Is Nothing, 1, 0)
        If levels IsNot Nothing Then write(levels)
        Return error1
    End Function

    Public Function OpenSoundCard(ByRef Guid As String, ByRef MicGuid As String, ByRef LineGuid As String) As Integer
        Card = Open(Guid & "|" & MicGuid & "|" & LineGuid)
        Return 0
    End Function

    Public Function CloseSoundCard(ByVal RestoreSettings As Boolean) As Integer
        Card = Nothing
        Return 0
    End Function

    Public Function SetMasterVolume(ByVal volume As Integer, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.MasterVolume = volume)
    End Function
    Public Function GetMasterVolume(ByRef error11 As Integer) As Integer
        Return Use(Card, error11, Function(l) l.MasterVolume)
    End Function
    Public Function SetMasterMute(ByVal mute As Boolean, ByRef error11 As Integer) As Integer
        Return Change(Card, error11, Sub(l) l.MasterMute = mute)
    End Function
    Public Function GetMasterMute(ByRef error11 As Integer) As Boolean
        Return Use(Card, error11, Function(l) l.MasterMute)
    End Function
    Public Function SetLinePlayBack(ByVal volume As Integer, ByRef error11 As Integer) As Integer
        Return Change(Card, error11, Sub(l) l.LinePlayBack = volume)
    End Function
    Public Function GetLinePlayBack(ByRef error11 As Integer) As Integer
        Return Use(Card, error11, Function(l) l.LinePlayBack)
    End Function
    Public Function SetLinePlayBackMute(ByVal mute As Boolean, ByRef error11 As Integer) As Integer
        Return Change(Card, error11, Sub(l) l.LinePlayBackMute = mute)
    End Function
    Public Function GetLinePlayBackMute(ByRef error11 As Integer) As Boolean
        Return Use(Card, error11, Function(l) l.LinePlayBackMute)
    End Function
    Public Function SetMicPlayBack(ByVal volume As Integer, ByRef error11 As Integer) As Integer
        Return Change(Card, error11, Sub(l) l.MicPlayBack = volume)
    End Function
    Public Function GetMicPlayBack(ByRef error11 As Integer) As Integer
        Return Use(Card, error11, Function(l) l.MicPlayBack)
    End Function
    Public Function SetMicPlayBackMute(ByVal mute As Boolean, ByRef error11 As Integer) As Integer
        Return Change(Card, error11, Sub(l) l.MicPlayBackMute = mute)
    End Function
    Public Function GetMicPlayBackMute(ByRef error1 As Integer) As Boolean
        Return Use(Card, error1, Function(l) l.MicPlayBackMute)
    End Function
    Public Function SetMicBoost(ByVal mute As Integer, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.MicBoost = (mute <> 0))
    End Function
    Public Function GetMicBoost(ByRef error1 As Integer) As Boolean
        Return Use(Card, error1, Function(l) l.MicBoost)
    End Function
    Public Function GetMicSliderBoost(ByRef error1 As Integer) As Integer
        Return Use(Card, error1, Function(l) l.MicSliderBoost)
    End Function
    ' The boost slider goes from 0 to 30 dB in steps of 10.
    Public Function GetMicSliderDetails(ByRef error1 As Integer, ByRef min As Integer, ByRef max As Integer, ByRef step_1 As Integer) As Integer
        min = 0 : max = 30 : step_1 = 10
        error1 = If(Card Is Nothing, 1, 0)
        Return error1
    End Function
    Public Function SetMicSliderBoost(ByVal level As Integer, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.MicSliderBoost = level)
    End Function
    Public Function SetNoMonitor(ByVal mute As Boolean, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.NoMonitor = mute)
    End Function
    Public Function GetNoMonitor(ByRef error1 As Integer) As Boolean
        Return Use(Card, error1, Function(l) l.NoMonitor)
    End Function
    Public Function SetBass(ByVal value As Double, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.Bass = value)
    End Function
    Public Function GetBass(ByRef value As Double, ByRef error1 As Integer) As Integer
        value = Use(Card, error1, Function(l) l.Bass)
        Return error1
    End Function
    Public Function SetTreble(ByVal value As Double, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.Treble = value)
    End Function
    Public Function GetTreble(ByRef value As Double, ByRef error1 As Integer) As Integer
        value = Use(Card, error1, Function(l) l.Treble)
        Return error1
    End Function
    Public Function SetMidRange(ByVal value As Double, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.MidRange = value)
    End Function
    Public Function GetMidRange(ByRef value As Double, ByRef error1 As Integer) As Integer
        value = Use(Card, error1, Function(l) l.MidRange)
        Return error1
    End Function
    Public Function SetMicRecordVolume(ByVal volume As Integer, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.MicRecordVolume = volume)
    End Function
    Public Function GetMicRecordVolume(ByRef error1 As Integer) As Integer
        Return Use(Card, error1, Function(l) l.MicRecordVolume)
    End Function
    Public Function SetLineRecordVolume(ByVal volume As Integer, ByRef error1 As Integer) As Integer
        Return Change(Card, error1, Sub(l) l.LineRecordVolume = volume)
    End Function
    Public Function GetLineRecordVolume(ByRef error1 As Integer) As Integer
        Return Use(Card, error1, Function(l) l.LineRecordVolume)
    End Function

    Public Function OpenVirtual_1(ByRef Guid As String) As Integer
        Virtual = Open("Virtual|" & Guid)
        Return 0
    End Function
    Public Function CloseVirtual_1() As Integer
        Virtual = Nothing
        Return 0
    End Function
    Public Function GetVirtualVolume(ByRef error1 As Integer) As Integer
        Return Use(Virtual, error1, Function(l) l.VirtualVolume)
    End Function
    Public Function SetVirtualVolume(ByVal volume As Integer, ByRef error1 As Integer) As Integer
        Return Change(Virtual, error1, Sub(l) l.VirtualVolume = volume)
    End Function
    Public Function SetVirtualMute(ByVal mute As Integer, ByRef error1 As Integer) As Integer
        Return Change(Virtual, error1, Sub(l) l.VirtualMute = (mute <> 0))
    End Function
    Public Function GetVirtualMute(ByRef error1 As Integer) As Boolean
        Return Use(Virtual, error1, Function(l) l.VirtualMute)
    End Function
End Module
