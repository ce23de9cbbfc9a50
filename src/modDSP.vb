Imports WindowsApplication1.modSPL2VB

''' <summary>
''' The equalizer's processing of the transmit and receive audio, a block of 2048 stereo frames at
''' a time: input gain and gate, noise reduction, the ten bands with bass, treble and the pass band
''' (one linear-phase FIR applied by FFT), the notch, the output gain, AGC and the noise gate. The
''' settings are those of the preset's ControlGroup, "Rx"-prefixed while receiving.
''' </summary>
Module modDSP
    ' The microphone gain slider, 0 to 100; the transmit output is scaled by TxGain / 40 (the
    ' default 40 leaves it as it is) and the tune tone is 163 * TxGain.
    Public TxGain As Double
    ' The band gains (50, 100, 200, 400, 800 Hz, 1.2, 1.6, 2.0, 2.4, 3.2 kHz), bass and treble, as
    ' amplitude ratios.
    Public EQ_Factor() As Double = {1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
    Public Bass_EQ As Double = 1
    Public Treble_EQ As Double = 1
    ' The input block's peak and the gate's level, in sample units, and whether the gate is open.
    Public NoiseGatePeak As Double
    Public NoiseGateLevel As Double
    Public NoiseGateOn As Boolean
    ' The input gate ("Dwn Exp", 0 to 50) and the microphone attenuation (dB).
    Public InputGateLevel As Integer
    Public MicrophoneAttenuation As Integer
    ' The record gain (0 to 100) of a virtual input device, applied here; -1 marks a real device.
    Public MicVirtualGain As Integer = -1
    Public LineInVirtualGain As Integer = -1
    ' The noise reduction's adaptive filter.
    Public lmsSt As NSPLmsState
    Public GraphShowing As Boolean
    Public PlotGraph As PlotPixelDelegate
    Public Delegate Sub PlotPixelDelegate(ByVal M() As Double)

    Private Const Order As Integer = 12
    Private Const NFFT As Integer = 1 << Order
    Private Const Frames As Integer = NFFT \ 2
    Private Const Taps As Integer = 1025
    Private ReadOnly BandCentres() As Double = {50, 100, 200, 400, 800, 1200, 1600, 2000, 2400, 3200}
    Private SampleRate As Double = 22050
    ' Until the first design, all pass unchanged.
    Private Template() As Double = Enumerable.Repeat(1.0, Frames + 1).ToArray()
    Private PassBand() As Double = Enumerable.Repeat(1.0, Frames + 1).ToArray()
    Private Response() As DCplx = Enumerable.Repeat(New DCplx With {.re = 1}, Frames + 1).ToArray()
    ' The overlap-add tails, for receive (0) and transmit (1).
    Private Tails()() As Double = {New Double(Frames - 1) {}, New Double(Frames - 1) {}}
    Private Pseudo As Integer
    Private NrOn, NotchOn, AgcOn As Boolean
    Private AgcGain As Double = 1
    ' The notch: a peaking filter cutting by its depth, and its last two inputs and outputs.
    Private Notch() As Double = {1, 0, 0, 0, 0}
    Private NotchState(3) As Double
    ' The noise reduction predicts each sample from those NrDelay samples and more before it.
    Private Const NrTaps As Integer = 64
    Private Const NrDelay As Integer = 8
    Private NrHistory(NrDelay - 1) As Double

    ' The receive values are kept under "Rx" names.
    Friend Function Prefix() As String
        Return If(frmMain.EqInTx, "", "Rx")
    End Function

    Private Function Setting(ByVal key As String, ByVal defaultValue As String) As Double
        Return Val(GetSetting(CurrentPreset, ControlGroup, Prefix() & key, defaultValue))
    End Function

    Friend Function Switch(ByVal key As String) As Boolean
        Return CBool(GetSetting(CurrentPreset, ControlGroup, Prefix() & key, "False"))
    End Function

    ''' <summary>Reloads the gains and switches from the settings.</summary>
    Public Sub SetDspVariables()
        SampleRate = CDbl(GetSetting(CurrentPreset, "Devices", "SampleRate", "22050"))
        TxGain = Val(GetSetting(CurrentPreset, ControlGroup, "sldMicrophoneGain", "40"))
        MicrophoneAttenuation = CInt(GetSetting(CurrentPreset, "Devices", "MicrophoneAttn", "0"))
        InputGateLevel = CInt(GetSetting(CurrentPreset, "Misc", "sldInputGate", "0"))
        Pseudo = CInt(GetSetting(CurrentPreset, "Devices", "Pseudo", "0"))
        NoiseGateLevel = Val(GetSetting(CurrentPreset, ControlGroup, "sldNoiseGateLevel", "0")) * 10
        If CBool(GetSetting(CurrentPreset, "Misc", "chkGateLevelRange", "False")) Then NoiseGateLevel *= 2
        NotchOn = Switch("StatusNotch")
        AgcOn = Switch("StatusAGC")
        Dim nr = Switch("StatusNR")
        If nr And Not NrOn Then
            Dim weights(NrTaps - 1) As Double, delayLine(NrTaps - 1) As Double
            nspLmsFree(lmsSt)
            nspdLmsInit(0, weights, NrTaps, delayLine, 0.002, 0, 0, lmsSt)
        End If
        NrOn = nr
    End Sub

    ''' <summary>Rebuilds the response of the ten bands, bass and treble, then the filter.</summary>
    Public Sub SetEqTemplate()
        Dim shape(Frames) As Double
        For k = 0 To Frames
            Dim f = Math.Max(k * SampleRate / NFFT, 1)
            Dim dB = 20 * Math.Log10(EQ_Factor(0))
            For b = 1 To 9
                If f >= BandCentres(b) Then
                    dB = 20 * Math.Log10(EQ_Factor(b))
                ElseIf f > BandCentres(b - 1) Then
                    dB += (20 * Math.Log10(EQ_Factor(b)) - dB) * Math.Log(f / BandCentres(b - 1)) / Math.Log(BandCentres(b) / BandCentres(b - 1))
                    Exit For
                End If
            Next
            ' Bass shelves below 100 Hz to flat at 400 Hz, treble from flat at 1.5 kHz to 3 kHz up.
            dB += 20 * Math.Log10(Bass_EQ) * Math.Min(1, Math.Max(0, Math.Log(400 / f) / Math.Log(4)))
            dB += 20 * Math.Log10(Treble_EQ) * Math.Min(1, Math.Max(0, Math.Log(f / 1500) / Math.Log(2)))
            shape(k) = 10 ^ (dB / 20)
        Next
        Template = shape
        Design()
    End Sub

    ''' <summary>Rebuilds the high-pass, low-pass and notch from the settings, then the filter.</summary>
    Public Sub CalcFilter()
        SampleRate = CDbl(GetSetting(CurrentPreset, "Devices", "SampleRate", "22050"))
        Dim low = Setting("sldHighPass", "10"), high = Setting("sldLowPass", "3000")
        Dim bandTaps(NFFT - 1) As Double, band(Frames) As DCplx
        nspdFirBandpass(low / SampleRate, Math.Min(high, SampleRate / 2) / SampleRate, bandTaps, Taps, NSP_WindowType.NSP_WinHann, 1)
        nspdRealFftNip(bandTaps, band, Order, NSP_Forw)
        Dim shape(Frames) As Double
        For k = 0 To Frames
            shape(k) = Math.Sqrt(band(k).re ^ 2 + band(k).im ^ 2)
        Next
        PassBand = shape

        ' A peaking filter at the notch frequency, its bandwidth the notch width, cutting by the depth
        ' (tenths of a dB).
        Dim centre = Setting("txtNotchFreq", "1000"), width = Math.Max(1, Setting("cmbNotchWidth", "30"))
        Dim a = 10 ^ (-Setting("sldNotchDepth", "0") / 400)
        Dim w0 = 2 * Math.PI * Math.Min(centre, SampleRate / 2 - 1) / SampleRate
        Dim alpha = Math.Sin(w0) * width / (2 * Math.Max(centre, 1))
        Dim a0 = 1 + alpha / a
        Notch = {(1 + alpha * a) / a0, -2 * Math.Cos(w0) / a0, (1 - alpha * a) / a0, -2 * Math.Cos(w0) / a0, (1 - alpha / a) / a0}
        Design()
    End Sub

    ' The filter that is applied: a linear-phase FIR of Taps taps designed from the wanted
    ' magnitude (template times pass band) by its inverse FFT under a Hann window.
    Private Sub Design()
        Dim wanted(Frames) As DCplx, impulse(NFFT - 1) As Double, fir(NFFT - 1) As Double
        For k = 0 To Frames
            wanted(k).re = Template(k) * PassBand(k)
        Next
        nspdCcsFftNip(wanted, impulse, Order, NSP_Inv)
        For i = 0 To Taps - 1
            fir(i) = impulse((i - Taps \ 2 + NFFT) Mod NFFT)
        Next
        nspdWinHann(fir, Taps)
        Dim result(Frames) As DCplx
        nspdRealFftNip(fir, result, Order, NSP_Forw)
        Response = result
    End Sub

    ' The largest magnitude of the first n values.
    Private Function Peak(ByVal values() As Double, ByVal n As Integer) As Double
        Dim magnitudes(n - 1) As Double
        For i = 0 To n - 1
            magnitudes(i) = Math.Abs(values(i))
        Next
        Return nspdMax(magnitudes, n)
    End Function

    ''' <summary>
    ''' Processes a block of 2048 stereo frames in place, with the transmit or receive settings as
    ''' frmMain.EqInTx says, and returns the output peak. The input peak is left in NoiseGatePeak.
    ''' Devices\Pseudo picks the input: both channels mixed (0), left (1) or right (2); the result
    ''' goes out on both.
    ''' </summary>
    Public Function ProcessBlock(ByVal block() As Short) As Double
        Dim transmit = frmMain.EqInTx
        Dim samples(2 * Frames - 1) As Double, x(NFFT - 1) As Double
        nspdbInt16ToFloat(block, samples, 2 * Frames, 0)
        For i = 0 To Frames - 1
            x(i) = If(Pseudo = 1, samples(2 * i), If(Pseudo = 2, samples(2 * i + 1), (samples(2 * i) + samples(2 * i + 1)) / 2))
        Next

        Dim virtualGain = If(transmit, MicVirtualGain, LineInVirtualGain)
        Dim gain = If(transmit, 10 ^ (MicrophoneAttenuation / 20), 1) * If(virtualGain = -1, 1, virtualGain / 100)
        nspdbMpy1(gain, x, Frames)
        ' The input gate expands downwards: below its threshold a sample is scaled by its share of it.
        Dim threshold = InputGateLevel * 20
        If transmit AndAlso threshold > 0 Then
            For i = 0 To Frames - 1
                If Math.Abs(x(i)) < threshold Then x(i) *= Math.Abs(x(i)) / threshold
            Next
        End If
        NoiseGatePeak = Peak(x, Frames)

        ' The noise reduction keeps what the adaptive filter predicts of each sample from the
        ' samples NrDelay before it: the voice, not the noise.
        If NrOn Then
            Dim delayed(Frames - 1) As Double, wanted(Frames - 1) As Double, predicted(Frames - 1) As Double
            For i = 0 To Frames - 1
                delayed(i) = If(i < NrDelay, NrHistory(i), x(i - NrDelay)) / 32768
                wanted(i) = x(i) / 32768
            Next
            Array.Copy(x, Frames - NrDelay, NrHistory, 0, NrDelay)
            nspdbLmsDes(lmsSt, delayed, wanted, predicted, Frames)
            For i = 0 To Frames - 1
                x(i) = predicted(i) * 32768
            Next
        End If

        ' Overlap-add: the block, padded to NFFT, times the filter's response.
        Dim spectrum(Frames) As DCplx, filter = Response
        nspdRealFftNip(x, spectrum, Order, NSP_Forw)
        For k = 0 To Frames
            Dim re = spectrum(k).re * filter(k).re - spectrum(k).im * filter(k).im
            spectrum(k).im = spectrum(k).re * filter(k).im + spectrum(k).im * filter(k).re
            spectrum(k).re = re
        Next
        nspdCcsFftNip(spectrum, x, Order, NSP_Inv)
        Dim tail = Tails(If(transmit, 1, 0))
        For i = 0 To Frames - 1
            x(i) += tail(i)
            tail(i) = x(Frames + i)
        Next

        If NotchOn Then
            Dim c = Notch, s = NotchState
            For i = 0 To Frames - 1
                Dim y = c(0) * x(i) + c(1) * s(0) + c(2) * s(1) - c(3) * s(2) - c(4) * s(3)
                s(1) = s(0) : s(0) = x(i) : s(3) = s(2) : s(2) = y
                x(i) = y
            Next
        End If

        If transmit Then nspdbMpy1(TxGain / 40, x, Frames)
        ' AGC: brings the peak towards half scale, with at most 20 dB of gain; it cuts at once and
        ' rises slowly.
        If AgcOn Then
            Dim target = Math.Min(10, 16384 / Math.Max(Peak(x, Frames), 1))
            AgcGain = If(target < AgcGain, target, AgcGain + (target - AgcGain) * 0.1)
            nspdbMpy1(AgcGain, x, Frames)
        End If
        ' A closed gate silences the block, unless the block itself opens it.
        If transmit AndAlso NoiseGateLevel > 0 AndAlso Not NoiseGateOn AndAlso NoiseGatePeak <= NoiseGateLevel Then Array.Clear(x, 0, Frames)

        For i = 0 To Frames - 1
            samples(2 * i) = x(i)
            samples(2 * i + 1) = x(i)
        Next
        nspdbFloatToInt16(samples, block, 2 * Frames, 0)
        Return Math.Min(32767, Peak(x, Frames))
    End Function

    ''' <summary>The magnitude spectrum of a block's left channel for the graph: NFFT values, the
    ''' first Frames + 1 of them the bins.</summary>
    Public Function Spectrum(ByVal block() As Short) As Double()
        Dim x(NFFT - 1) As Double, bins(Frames) As DCplx, result(NFFT - 1) As Double
        For i = 0 To Frames - 1
            x(i) = block(2 * i)
        Next
        nspdRealFftNip(x, bins, Order, NSP_Forw)
        For k = 0 To Frames
            result(k) = Math.Sqrt(bins(k).re ^ 2 + bins(k).im ^ 2)
        Next
        Return result
    End Function
End Module
