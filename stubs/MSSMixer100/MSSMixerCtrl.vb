' Stand-in for the ActiveX mixer control MSSMixer100.MSSMixerCtrl (the Windows mixer): one mixer
' per stand-in playback device, named as its DirectSound description, each with master and wave
' volume and mute. The levels are kept for the life of the process; they change no audio.
Imports Microsoft.DirectX.DirectSound

Namespace MSSMixer100

    Public Class MSSMixerCtrl
        ' Controls of each mixer: master volume, master mute, wave volume, wave mute.
        Private Shared ReadOnly ControlNames As String() = {"Master Volume", "Master Mute", "Wave Volume", "Wave Mute"}
        Private Const GenericPlayback As Short = &H400S, SourceWaveOut As Short = 31, SourceMaster As Short = 32
        Private Shared ReadOnly Names As New List(Of String)
        Private Shared ReadOnly Values As New List(Of Integer())
        Private pending As Integer

        Public Sub New()
            SyncLock Names
                If Names.Count = 0 Then
                    Dim devices As New DevicesCollection
                    For i = 1 To devices.Count - 1
                        Names.Add(devices(i).Description)
                        Values.Add(New Integer() {65535, 0, 65535, 0})
                    Next
                End If
            End SyncLock
        End Sub

        Public ReadOnly Property NMixers As Short
            Get
                Return CShort(Names.Count)
            End Get
        End Property

        Public Property MixerNumber As Short = -1

        Public ReadOnly Property MixerName As String
            Get
                Return If(MixerNumber < 0, "", Names(MixerNumber))
            End Get
        End Property

        Public ReadOnly Property NControls As Short
            Get
                Return CShort(If(MixerNumber < 0, 0, ControlNames.Length))
            End Get
        End Property

        Public Property ControlNumber As Short

        Public ReadOnly Property ControlName As String
            Get
                Return ControlNames(ControlNumber)
            End Get
        End Property

        Public Function GetControlValue(ByVal channel As Short) As Integer
            Return Values(MixerNumber)(ControlNumber)
        End Function

        Public Sub PutNewControlValue(ByVal channel As Short, ByVal value As Integer)
            pending = value
        End Sub

        Public Sub CommitNewControlValue()
            Values(MixerNumber)(ControlNumber) = pending
        End Sub

        ' The control values as "masterVolume,masterMute,waveVolume,waveMute"; status 0 is success.
        Public Function GetMixerState(ByRef status As Short) As String
            If MixerNumber < 0 Then
                status = 1
                Return Nothing
            End If
            status = 0
            Return String.Join(",", Values(MixerNumber))
        End Function

        Public Function SetMixerState(ByVal state As String) As Short
            Try
                Dim parts = state.Split(","c)
                Dim levels(ControlNames.Length - 1) As Integer
                For i = 0 To levels.Length - 1
                    levels(i) = Integer.Parse(parts(i))
                Next
                Values(MixerNumber) = levels
                Return 0
            Catch ex As Exception
                Return 1
            End Try
        End Function

        ' The volume control of a generic destination and source (master or wave out), or -1.
        Private Function Control(ByVal destination As Short, ByVal source As Short) As Integer
            If MixerNumber < 0 OrElse destination <> GenericPlayback Then Return -1
            If source = SourceMaster Then Return 0
            If source = SourceWaveOut Then Return 2
            Return -1
        End Function

        ' volume is 0 to 100.
        Public Function GetGenericVolume(ByVal destination As Short, ByVal source As Short, ByRef volume As Single, ByRef db As Single) As Short
            Dim c = Control(destination, source)
            If c < 0 Then Return 1
            volume = CSng(Math.Round(Values(MixerNumber)(c) * 100 / 65535))
            db = CSng(If(volume = 0, -96, 20 * Math.Log10(volume / 100)))
            Return 0
        End Function

        Public Function SetGenericVolume(ByVal destination As Short, ByVal source As Short, ByVal left As Single, ByVal right As Single) As Short
            Dim c = Control(destination, source)
            If c < 0 Then Return 1
            Values(MixerNumber)(c) = CInt(Math.Max(left, right) * 65535 / 100)
            Return 0
        End Function

        ' selected is 1 when the source plays, 0 when it is muted.
        Public Function GetGenericSelect(ByVal destination As Short, ByVal source As Short, ByRef selected As Short) As Short
            Dim c = Control(destination, source)
            If c < 0 Then Return 1
            selected = CShort(1 - Values(MixerNumber)(c + 1))
            Return 0
        End Function

        Public Function SetGenericSelect(ByVal destination As Short, ByVal source As Short, ByVal selected As Short) As Short
            Dim c = Control(destination, source)
            If c < 0 Then Return 1
            Values(MixerNumber)(c + 1) = If(selected = 0, 1, 0)
            Return 0
        End Function
    End Class
End Namespace
