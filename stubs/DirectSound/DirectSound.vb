' Stand-in for Managed DirectX DirectSound (Microsoft.DirectX.DirectSound): the sound cards.
' A fixed set of devices whose audio lives in 16-bit PCM WAV files in one folder, named by the
' environment variable EQ_SOUND_FOLDER (default: the folder "sound" beside the program). A capture
' buffer plays "<device description>.wav" into itself at the real-time pace of its format (looping,
' silence without a file) and signals its notification positions; playing secondary buffers are
' mixed, with their Volume applied, into "<device description>.wav" of their playback device.
' Effects are kept but do not change the audio.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Namespace Microsoft.DirectX.DirectSound

    Public Enum WaveFormatTag As Short
        Pcm = 1
    End Enum

    Public Enum LockFlag
        None = 0
        FromWriteCursor = 1
        EntireBuffer = 2
    End Enum

    Public Enum CooperativeLevel
        Normal = 1
        Priority = 2
        WritePrimary = 4
    End Enum

    <Flags> Public Enum BufferPlayFlags
        [Default] = 0
        Looping = 1
    End Enum

    Public Enum EffectsReturnValue
        Unallocated = 0
        LocatedInHardware = 1
        LocatedInSoftware = 2
    End Enum

    Public Structure WaveFormat
        Public FormatTag As WaveFormatTag
        Public SamplesPerSecond As Integer
        Public BitsPerSample As Short
        Public Channels As Short
        Public BlockAlign As Short
        Public AverageBytesPerSecond As Integer
    End Structure

    Public Structure DeviceInformation
        Public Description As String
        Public DriverGuid As Guid
    End Structure

    Public Structure BufferPositionNotify
        Public Offset As Integer
        Public EventNotifyHandle As IntPtr
    End Structure

    Public Structure EffectDescription
        Public GuidEffectClass As Guid
        Public LocateInSoftware As Boolean
    End Structure

    Public Structure BufferCaps
        Public BufferBytes As Integer
        Public ControlEffects As Boolean
    End Structure

    Public Structure CaptureBufferCaps
        Public BufferBytes As Integer
    End Structure

    ''' <summary>The stand-in's devices and the folder of their WAV files.</summary>
    Friend Module StandInDevices
        ' Index 0 is the primary driver entry, as DirectSound lists it.
        Friend ReadOnly Playback As String() = {"Primary Sound Driver", "Speakers (Stand-in Sound Card)",
            "Headphones (Stand-in USB Audio)", "Line 1 (Virtual Audio Cable)"}
        Friend ReadOnly Recording As String() = {"Primary Sound Capture Driver", "Microphone (Stand-in Sound Card)",
            "Line In (Stand-in USB Audio)", "Line 1 In (Virtual Audio Cable)"}

        Friend Function List(ByVal names As String(), ByVal kind As Integer) As DeviceInformation()
            Dim result(names.Length - 1) As DeviceInformation
            For i = 0 To names.Length - 1
                result(i).Description = names(i)
                If i > 0 Then result(i).DriverGuid = New Guid(kind, 0, 0, 0, 0, 0, 0, 0, 0, 0, CByte(i))
            Next
            Return result
        End Function

        Friend Function Find(ByVal names As String(), ByVal kind As Integer, ByVal id As Guid) As String
            For Each d In List(names, kind)
                If d.DriverGuid = id Then Return d.Description
            Next
            Throw New ArgumentException("No sound device has the Guid " & id.ToString())
        End Function

        Friend Function WavPath(ByVal description As String) As String
            Dim folder = Environment.GetEnvironmentVariable("EQ_SOUND_FOLDER")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sound")
            Return Path.Combine(folder, description & ".wav")
        End Function

        Friend Sub CopyTo(ByVal source As Array, ByVal target As Byte(), ByVal offset As Integer)
            Buffer.BlockCopy(source, 0, target, offset, Math.Min(Buffer.ByteLength(source), target.Length - offset))
        End Sub
    End Module

    ''' <summary>The devices of one kind; index 0 is the primary driver.</summary>
    Public MustInherit Class DeviceList
        Private ReadOnly items As DeviceInformation()
        Protected Sub New(ByVal items As DeviceInformation())
            Me.items = items
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return items.Length
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As DeviceInformation
            Get
                Return items(index)
            End Get
        End Property
    End Class

    Public Class DevicesCollection
        Inherits DeviceList
        Public Sub New()
            MyBase.New(List(Playback, 1))
        End Sub
    End Class

    Public Class CaptureDevicesCollection
        Inherits DeviceList
        Public Sub New()
            MyBase.New(List(Recording, 2))
        End Sub
    End Class

    Public Class Device
        Implements IDisposable
        Friend ReadOnly Description As String
        Public Sub New(ByVal driverGuid As Guid)
            Description = Find(Playback, 1, driverGuid)
        End Sub
        ''' <summary>
        ''' Does nothing in this stub: the owner window and level are ignored, and buffers play
        ''' without one being set. DirectSound applies the level to the device and needs one set
        ''' before its buffers can play.
        ''' </summary>
        Public Sub SetCooperativeLevel(ByVal owner As IntPtr, ByVal level As CooperativeLevel)
        End Sub
        Public Property Disposed As Boolean
        Public Sub Dispose() Implements IDisposable.Dispose
            Disposed = True
        End Sub
    End Class

    Public Class Capture
        Implements IDisposable
        Friend ReadOnly Description As String
        Public Sub New(ByVal driverGuid As Guid)
            Description = Find(Recording, 2, driverGuid)
        End Sub
        Public Property Disposed As Boolean
        Public Sub Dispose() Implements IDisposable.Dispose
            Disposed = True
        End Sub
    End Class

    Public Class CaptureBufferDescription
        Public Format As WaveFormat
        Public WaveMapped As Boolean
        Public BufferBytes As Integer
    End Class

    Public Class BufferDescription
        Public Format As WaveFormat
        Public BufferBytes As Integer
        Public GlobalFocus As Boolean
        Public LocateInSoftware As Boolean
        Public ControlEffects As Boolean
        Public ControlPan As Boolean
        Public Control3D As Boolean
        Public ControlVolume As Boolean
        Public CanGetCurrentPosition As Boolean
    End Class

    ''' <summary>Ticks a buffer's cursor on at the real-time pace of its format.</summary>
    Public MustInherit Class TimedBuffer
        Implements IDisposable
        Protected ReadOnly Data As Byte()
        Protected ReadOnly Format As WaveFormat
        Protected ReadOnly Gate As New Object
        Private worker As Thread
        Private running As Boolean

        Protected Sub New(ByVal bytes As Integer, ByVal format As WaveFormat)
            If bytes <= 0 OrElse format.BlockAlign <= 0 Then Throw New ArgumentException("Invalid buffer description")
            Data = New Byte(bytes - 1) {}
            Me.Format = format
        End Sub

        ' Called on the buffer's own thread with the cursor before and after each tick (bytes).
        Protected MustOverride Sub Advance(ByVal fromByte As Long, ByVal toByte As Long)

        Protected Sub StartClock()
            If running Then Exit Sub
            running = True
            worker = New Thread(AddressOf Run) With {.IsBackground = True}
            worker.Start()
        End Sub

        ' The cursor in bytes since the buffer was made; it goes on from where Stop left it.
        Protected Position As Long

        Private Sub Run()
            Dim clock = Diagnostics.Stopwatch.StartNew()
            Dim origin = Position
            While running
                Thread.Sleep(5)
                Dim target = origin + CLng(clock.Elapsed.TotalSeconds * Format.SamplesPerSecond) * Format.BlockAlign
                If target > Position Then
                    SyncLock Gate
                        Advance(Position, target)
                    End SyncLock
                    Position = target
                End If
            End While
        End Sub

        Public Sub [Stop]()
            running = False
            If worker IsNot Nothing AndAlso worker IsNot Thread.CurrentThread Then worker.Join()
            worker = Nothing
        End Sub

        ''' <summary>
        ''' The flag is ignored, so data always goes in at offset; DirectSound with FromWriteCursor
        ''' writes at the buffer's write cursor instead. Bytes that run past the end of the buffer
        ''' are dropped here, where DirectSound wraps them round to its start.
        ''' </summary>
        Public Sub Write(ByVal offset As Integer, ByVal source As Array, ByVal flag As LockFlag)
            SyncLock Gate
                CopyTo(source, Data, offset)
            End SyncLock
        End Sub

        Public Property Disposed As Boolean
        Public Overridable Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
            Disposed = True
        End Sub
    End Class

    Public Class CaptureBuffer
        Inherits TimedBuffer
        Private ReadOnly source As Byte()
        Private sourcePos As Long
        Friend Notifications As BufferPositionNotify() = {}
        Friend Events As EventWaitHandle() = {}

        Public Sub New(ByVal desc As CaptureBufferDescription, ByVal device As Capture)
            MyBase.New(desc.BufferBytes, desc.Format)
            source = ReadWav(WavPath(device.Description), desc.Format)
        End Sub

        ' The data of a 16-bit PCM WAV file, made stereo where the format is and the file mono.
        Private Shared Function ReadWav(ByVal file As String, ByVal format As WaveFormat) As Byte()
            If Not IO.File.Exists(file) Then Return Nothing
            Using r As New BinaryReader(IO.File.OpenRead(file))
                r.ReadBytes(12)
                Dim channels As Short = 1
                While r.BaseStream.Position + 8 <= r.BaseStream.Length
                    Dim id = Text.Encoding.ASCII.GetString(r.ReadBytes(4))
                    Dim size = r.ReadInt32()
                    Dim chunk = r.ReadBytes(size)
                    If id = "fmt " Then channels = BitConverter.ToInt16(chunk, 2)
                    If id = "data" Then
                        If channels = format.Channels OrElse channels <> 1 Then Return chunk
                        Dim stereo(chunk.Length * 2 - 1) As Byte
                        For i = 0 To chunk.Length - 2 Step 2
                            stereo(i * 2) = chunk(i) : stereo(i * 2 + 1) = chunk(i + 1)
                            stereo(i * 2 + 2) = chunk(i) : stereo(i * 2 + 3) = chunk(i + 1)
                        Next
                        Return stereo
                    End If
                    If size Mod 2 = 1 Then r.ReadByte()
                End While
            End Using
            Return Nothing
        End Function

        Protected Overrides Sub Advance(ByVal fromByte As Long, ByVal toByte As Long)
            For p = fromByte To toByte - 1
                Dim at = CInt(p Mod Data.Length)
                If source Is Nothing OrElse source.Length = 0 Then
                    Data(at) = 0
                Else
                    Data(at) = source(CInt(sourcePos Mod source.Length))
                    sourcePos += 1
                End If
                For i = 0 To Notifications.Length - 1
                    If Notifications(i).Offset = at Then Events(i).Set()
                Next
            Next
        End Sub

        ''' <summary>
        ''' looping is ignored: the cursor always wraps, and capture goes on until Stop.
        ''' DirectSound, without looping, stops capturing at the end of the buffer.
        ''' </summary>
        Public Sub Start(ByVal looping As Boolean)
            StartClock()
        End Sub

        Public ReadOnly Property Caps As CaptureBufferCaps
            Get
                Return New CaptureBufferCaps With {.BufferBytes = Data.Length}
            End Get
        End Property

        ''' <summary>Reads ranks(0) values of the given type from the byte offset on, wrapping round.</summary>
        Public Function Read(ByVal bufferStartingLocation As Integer, ByVal returnedDataType As Type, ByVal flag As LockFlag, ByVal ParamArray ranks As Integer()) As Array
            Dim result = Array.CreateInstance(returnedDataType, ranks(0))
            Dim bytes(Buffer.ByteLength(result) - 1) As Byte
            SyncLock Gate
                For i = 0 To bytes.Length - 1
                    bytes(i) = Data((bufferStartingLocation + i) Mod Data.Length)
                Next
            End SyncLock
            Buffer.BlockCopy(bytes, 0, result, 0, bytes.Length)
            Return result
        End Function
    End Class

    Public Class Notify
        Implements IDisposable
        Private ReadOnly owner As CaptureBuffer
        Public Sub New(ByVal buffer As CaptureBuffer)
            owner = buffer
        End Sub
        Public Sub SetNotificationPositions(ByVal positions As BufferPositionNotify())
            Dim events(positions.Length - 1) As EventWaitHandle
            For i = 0 To positions.Length - 1
                events(i) = New EventWaitHandle(False, EventResetMode.AutoReset)
                events(i).SafeWaitHandle = New SafeWaitHandle(positions(i).EventNotifyHandle, False)
            Next
            owner.Events = events
            owner.Notifications = positions
        End Sub
        Public Property Disposed As Boolean
        Public Sub Dispose() Implements IDisposable.Dispose
            owner.Notifications = New BufferPositionNotify() {}
            Disposed = True
        End Sub
    End Class

    Public Class SecondaryBuffer
        Inherits TimedBuffer
        Private ReadOnly speaker As Speaker
        Private ReadOnly effectsAllowed As Boolean
        Private ReadOnly effects As New Dictionary(Of Guid, Object)
        Private playFrom As Long

        Public Sub New(ByVal desc As BufferDescription, ByVal device As Device)
            MyBase.New(desc.BufferBytes, desc.Format)
            effectsAllowed = desc.ControlEffects
            speaker = Speaker.Of(device.Description, desc.Format)
        End Sub

        ' Hundredths of a dB: -10000 is silent, 0 full.
        Public Property Volume As Integer

        Public ReadOnly Property Caps As BufferCaps
            Get
                Return New BufferCaps With {.BufferBytes = Data.Length, .ControlEffects = effectsAllowed}
            End Get
        End Property

        ''' <summary>
        ''' priority and flags are ignored, so the buffer always plays round and round until Stop.
        ''' DirectSound plays a buffer once and stops at its end unless Looping is given.
        ''' </summary>
        Public Sub Play(ByVal priority As Integer, ByVal flags As BufferPlayFlags)
            playFrom = speaker.Now() - Position
            StartClock()
        End Sub

        Protected Overrides Sub Advance(ByVal fromByte As Long, ByVal toByte As Long)
            ' Volume is applied whether or not the description asked for ControlVolume, and it is
            ' not held to -10000..0, so a positive value amplifies. DirectSound refuses the volume
            ' of a buffer made without ControlVolume and refuses values outside that range.
            Dim gain = If(Volume <= -10000, 0.0, Math.Pow(10, Volume / 2000.0))
            Dim samples(CInt((toByte - fromByte) \ 2) - 1) As Short
            For i = 0 To samples.Length - 1
                samples(i) = CShort(Math.Round(BitConverter.ToInt16(Data, CInt((fromByte + i * 2) Mod Data.Length)) * gain))
            Next
            speaker.Mix(samples, playFrom + fromByte)
        End Sub

        ''' <summary>
        ''' This stub accepts effects while the buffer is playing; DirectSound refuses SetEffects on
        ''' a playing buffer.
        ''' </summary>
        Public Function SetEffects(ByVal descriptions As EffectDescription()) As EffectsReturnValue()
            If Not effectsAllowed Then Throw New InvalidOperationException("The buffer was not created with ControlEffects.")
            effects.Clear()
            Dim result(descriptions.Length - 1) As EffectsReturnValue
            For i = 0 To descriptions.Length - 1
                Dim kind = descriptions(i).GuidEffectClass
                If kind = DSoundHelper.StandardCompressorGuid Then effects(kind) = New CompressorEffect
                If kind = DSoundHelper.StandardEchoGuid Then effects(kind) = New EchoEffect
                If kind = DSoundHelper.StandardWavesReverbGuid Then effects(kind) = New WavesReverbEffect
                result(i) = If(effects.ContainsKey(kind), EffectsReturnValue.LocatedInSoftware, EffectsReturnValue.Unallocated)
            Next
            Return result
        End Function

        ''' <summary>
        ''' index and guidInterface are ignored, and the object is looked up by effect class alone.
        ''' A class that was not set gives Nothing here, where DirectSound fails the call.
        ''' </summary>
        Public Function GetObjectInPath(ByVal guidObject As Guid, ByVal index As Integer, ByVal guidInterface As Guid) As Object
            Return If(effects.ContainsKey(guidObject), effects(guidObject), Nothing)
        End Function
    End Class

    ''' <summary>One playback device's WAV file, into which its playing buffers are mixed.</summary>
    Friend Class Speaker
        Private Shared ReadOnly all As New Dictionary(Of String, Speaker)
        Private ReadOnly file As FileStream
        Private ReadOnly format As WaveFormat
        Private ReadOnly clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Private written As Long

        Friend Shared Function [Of](ByVal description As String, ByVal format As WaveFormat) As Speaker
            SyncLock all
                If Not all.ContainsKey(description) Then all(description) = New Speaker(WavPath(description), format)
                Return all(description)
            End SyncLock
        End Function

        Private Sub New(ByVal path As String, ByVal format As WaveFormat)
            Me.format = format
            Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            file = New FileStream(path, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)
            Dim w As New BinaryWriter(file)
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(format.Channels) : w.Write(format.SamplesPerSecond)
            w.Write(format.AverageBytesPerSecond) : w.Write(format.BlockAlign) : w.Write(format.BitsPerSample)
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(0)
            w.Flush()
        End Sub

        ' The file's timeline: bytes since the device was first played on.
        Friend Function Now() As Long
            Return CLng(clock.Elapsed.TotalSeconds * format.SamplesPerSecond) * format.BlockAlign
        End Function

        ' Adds the samples into the file at that byte of its timeline, clamped to the Short range.
        Friend Sub Mix(ByVal samples As Short(), ByVal atByte As Long)
            SyncLock Me
                Dim existing(samples.Length * 2 - 1) As Byte
                file.Position = 44 + atByte
                If atByte < written Then file.Read(existing, 0, existing.Length)
                For i = 0 To samples.Length - 1
                    Dim sum = Math.Max(-32768, Math.Min(32767, BitConverter.ToInt16(existing, i * 2) + CInt(samples(i))))
                    BitConverter.GetBytes(CShort(sum)).CopyTo(existing, i * 2)
                Next
                file.Position = 44 + atByte
                file.Write(existing, 0, existing.Length)
                written = Math.Max(written, atByte + existing.Length)
                file.Position = 4 : file.Write(BitConverter.GetBytes(CInt(36 + written)), 0, 4)
                file.Position = 40 : file.Write(BitConverter.GetBytes(CInt(written)), 0, 4)
                file.Flush()
            End SyncLock
        End Sub
    End Class

    Public Class DSoundHelper
        Public Shared ReadOnly StandardCompressorGuid As New Guid("EF011F79-4000-406D-87AF-BFFB3FC39D57")
        Public Shared ReadOnly StandardEchoGuid As New Guid("EF3E932C-D40B-4F51-8CCF-3F98F1B29D5D")
        Public Shared ReadOnly StandardWavesReverbGuid As New Guid("87FC0268-9A55-4360-95AA-004A1D9DE26C")
        Public Shared ReadOnly InterfaceEffectsCompressor As New Guid("4BBD1154-62F6-4E2C-A15C-D3B6C417F7A0")
        Public Shared ReadOnly InterfaceEffectsEcho As New Guid("8BD28EDF-50DB-4E92-A2BD-445488D1ED42")
        Public Shared ReadOnly InterfaceEffectsWavesReverb As New Guid("46858C3A-0DC6-45E3-B760-D4EEF16CB325")
    End Class

    Public Structure EffectsCompressor
        Public Gain As Single
        Public Attack As Single
        Public Release As Single
        Public Threshold As Single
        Public Ratio As Single
        Public Predelay As Single
    End Structure

    Public Structure EffectsEcho
        Public WetDryMix As Single
        Public Feedback As Single
        Public LeftDelay As Single
        Public RightDelay As Single
        Public PanDelay As Integer
    End Structure

    Public Structure EffectsWavesReverb
        Public InGain As Single
        Public ReverbMix As Single
        Public ReverbTime As Single
        Public HighFrequencyRTRatio As Single
    End Structure

    Public Class CompressorEffect
        Public Const ReleaseMin As Single = 50
        Public Property AllParameters As EffectsCompressor
    End Class

    Public Class EchoEffect
        Public Const FeedbackMin As Single = 0
        Public Const WetDryMixMin As Single = 0
        Public Const LeftDelayMin As Single = 1
        Public Const RightDelayMin As Single = 1
        Public Property AllParameters As EffectsEcho
    End Class

    Public Class WavesReverbEffect
        Public Const ReverbMixMin As Single = -96
        Public Const ReverbTimeMin As Single = 0.001F
        Public Const InGainDefault As Single = 0
        Public Property AllParameters As EffectsWavesReverb
    End Class
End Namespace
