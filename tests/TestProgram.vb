Imports System.Reflection
Imports System.Threading

' Starts frmMain as the program does (its default instance), on settings that a first run and
' the choice of the stand-in devices would have left, and drives it by its controls.
Module TestProgram
    ' The program's name as its own code reads it: the entry assembly's, or without one the
    ' calling assembly's.
    Public ReadOnly ProductName As String = If(Assembly.GetEntryAssembly() IsNot Nothing, Application.ProductName,
        GetType(frmMain).Assembly.GetCustomAttribute(Of AssemblyProductAttribute)().Product)
    Public ReadOnly Preset As String = ProductName & "\Default"
    ' The stand-in devices' WAV files, beside the tests.
    Public ReadOnly TestsFolder As String = IO.Path.GetDirectoryName(GetType(TestProgram).Assembly.Location)
    Public ReadOnly SoundFolder As String = UseSoundFolder(IO.Path.Combine(TestsFolder, "sound"))
    Public Const Speakers As String = "Speakers (Stand-in Sound Card)"
    Public Const Microphone As String = "Microphone (Stand-in Sound Card)"

    Sub ForgetSettings()
        For Each app In {ProductName, "EqTests"}
            Try
                DeleteSetting(app)
            Catch ex As ArgumentException
            End Try
        Next
    End Sub

    ' The settings of a user who has been through the first run, with serial ports disabled.
    Sub FirstRunDone()
        ForgetSettings()
        SaveSetting(ProductName, "FirstRun", "FirstRun", "False")
        SaveSetting(ProductName, "PresetList", "Default", "Default")
        SaveSetting(ProductName, "Update", "VersionUrl", IO.Path.Combine(SoundFolder, "missing.txt"))
        SaveSetting(Preset, "Devices", "Output", Speakers)
        SaveSetting(Preset, "Devices", "RxOutput", Speakers)
        SaveSetting(Preset, "Devices", "MicInput", Microphone)
        SaveSetting(Preset, "Devices", "LineInput", "Line In (Stand-in USB Audio)")
        SaveSetting(Preset, "Devices", "SampleRate", "32000")
        SaveSetting(Preset, "Devices", "BufferSize", "16")
        SaveSetting(Preset, "SerialPort", "chkDisableComm", "True")
    End Sub

    Private Function UseSoundFolder(ByVal folder As String) As String
        Environment.SetEnvironmentVariable("EQ_SOUND_FOLDER", folder)
        Return folder
    End Function

    Function StartMain() As frmMain
        Dim main = My.MyProject.Forms.frmMain
        main.Show()
        Pump(Function() main.IsHandleCreated)
        Return main
    End Function

    ' Ends the window, and those it opened (a closed Settings dialog too), without its closing questions.
    Sub DisposeMain()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) Not TypeOf o Is frmMain).ToArray()
            f.Dispose()
        Next
        My.MyProject.Forms.m_frmSettings?.Dispose()
        If My.MyProject.Forms.m_frmMain Is Nothing Then Exit Sub
        Dim main = My.MyProject.Forms.frmMain
        ' A tune or identifier being sent ends first: its feeder unkeys through the window.
        If TuneSignal Then main.StatusTune.PerformClick()
        Dim feeder = CType(GetType(frmMain).GetField("CwFeeder", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(main), Thread)
        Pump(Function() feeder Is Nothing OrElse Not feeder.IsAlive, 10000)
        main.StopLooping()
        main.ClosePorts()
        main.NotifyIcon1.Dispose()
        main.Dispose()
        My.MyProject.Forms.frmMain = Nothing
        Pump(Function() False, 100)
    End Sub

    ' Runs the window's messages until the condition holds, at most timeout milliseconds.
    Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal timeout As Integer = 5000) As Boolean
        Dim clock = Diagnostics.Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < timeout
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        End While
        Return condition()
    End Function

    ' Raises a control's event as a user's action does, through its protected On... method.
    Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Sub Scroll(ByVal slider As TrackBar, ByVal value As Integer)
        slider.Value = value
        Raise(slider, "OnScroll", EventArgs.Empty)
    End Sub

    Sub MouseUp(ByVal control As Control, ByVal button As MouseButtons)
        Raise(control, "OnMouseUp", New MouseEventArgs(button, 1, 1, 1, 0))
    End Sub

    ' Answers the next modal dialog that shows a button with this text, once the button is
    ' enabled, after doing what is given to the dialog; returns how many it answered.
    Function Answer(ByVal buttonText As String, Optional ByVal before As Action(Of Form) = Nothing) As Func(Of Integer)
        Dim count = 0
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
                                       Dim button = FindButton(f, buttonText)
                                       If button Is Nothing OrElse Not button.Enabled OrElse Not f.Visible Then Continue For
                                       timer.Stop()
                                       count += 1
                                       If before IsNot Nothing Then before(f)
                                       button.PerformClick()
                                       Exit For
                                   Next
                               End Sub
        timer.Start()
        Return Function() count
    End Function

    ' Does what is given to the next window of that type that shows.
    Function WhenShown(Of T As Form)(ByVal action As Action(Of T)) As Func(Of Integer)
        Dim count = 0
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim shown = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                   If shown Is Nothing Then Exit Sub
                                   timer.Stop()
                                   count += 1
                                   action(shown)
                               End Sub
        timer.Start()
        Return Function() count
    End Function

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return CType(c, Button)
            Dim inner = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ' A stereo WAV file of tones for a stand-in device, at 32000 Hz.
    Sub WriteTones(ByVal device As String, ByVal amplitude As Double, ByVal ParamArray frequencies() As Double)
        IO.Directory.CreateDirectory(SoundFolder)
        Using w As New IO.BinaryWriter(IO.File.Create(IO.Path.Combine(SoundFolder, device & ".wav")))
            Dim frames = 32000 * 4
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + frames * 4) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(1S) : w.Write(2S) : w.Write(32000) : w.Write(128000) : w.Write(4S) : w.Write(16S)
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(frames * 4)
            For i = 0 To frames - 1
                Dim v = CShort(frequencies.Sum(Function(f) amplitude * Math.Sin(2 * Math.PI * f * i / 32000)))
                w.Write(v) : w.Write(v)
            Next
        End Using
    End Sub

    ' The left channel of the last seconds of a stand-in device's output file.
    Function Played(ByVal device As String, ByVal seconds As Double) As Short()
        Dim bytes As Byte()
        Using f As New IO.FileStream(IO.Path.Combine(SoundFolder, device & ".wav"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Dim count = (CInt(Math.Min(f.Length - 44, seconds * 128000)) \ 4) * 4
            f.Position = f.Length - count
            ReDim bytes(count - 1)
            f.Read(bytes, 0, count)
        End Using
        Dim left(bytes.Length \ 4 - 1) As Short
        For i = 0 To left.Length - 1
            left(i) = BitConverter.ToInt16(bytes, i * 4)
        Next
        Return left
    End Function

    ' The amplitude of one frequency in samples at 32000 Hz.
    Function Amplitude(ByVal samples() As Short, ByVal frequency As Double) As Double
        Dim re = 0.0, im = 0.0
        For i = 0 To samples.Length - 1
            re += samples(i) * Math.Cos(2 * Math.PI * frequency * i / 32000)
            im += samples(i) * Math.Sin(2 * Math.PI * frequency * i / 32000)
        Next
        Return 2 * Math.Sqrt(re * re + im * im) / samples.Length
    End Function
End Module
