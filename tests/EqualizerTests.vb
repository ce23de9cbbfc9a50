<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The processing through modDSP and the nsp wrappers, as the audio loop runs it: tones in, the
' level of the same tone out.
Public Class EqualizerTests
    ''' <summary>
    ''' OutputLevel's phase step depends on this rate, and so does the Devices setting written for
    ''' the processing.
    ''' </summary>
    Private Const Rate As Integer = 32000

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a preset cleared here,
    ''' with a flat EQ and the gate off.
    ''' </summary>
    Public Sub New()
        CurrentPreset = "EqTests\Dsp"
        ControlGroup = "Controls"
        ' DeleteSetting throws ArgumentException when the preset doesn't exist yet, as on a first
        ' run.
        Try
            DeleteSetting(CurrentPreset)
        Catch ex As ArgumentException
        End Try
        SaveSetting(CurrentPreset, "Devices", "SampleRate", CStr(Rate))
        frmMain.EqInTx = True
        ' Ten band factors and both shelves at 1 give a flat response, so each test measures only
        ' what it changes.
        EQ_Factor = {1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
        Bass_EQ = 1
        Treble_EQ = 1
        NoiseGateOn = False
        Apply()
    End Sub

    ''' <summary>
    ''' Every saved setting goes through this before it affects ProcessBlock.
    ''' </summary>
    Private Sub Apply()
        SetDspVariables()
        SetEqTemplate()
        CalcFilter()
    End Sub

    Private Sub Setting(ByVal key As String, ByVal value As Object)
        SaveSetting(CurrentPreset, ControlGroup, key, CStr(value))
        Apply()
    End Sub

    ' The level (dB) at which a tone of the given frequency comes out, for an input at 1000.
    Private Function OutputLevel(ByVal frequency As Double, Optional ByVal amplitude As Double = 1000) As Double
        ' The block is 2048 interleaved stereo frames with both channels equal. Four blocks run
        ' with a continuous phase so the filters can settle, and only the last one is measured.
        Dim block(4095) As Short, phase = 0.0, rms = 0.0
        For b = 1 To 4
            For i = 0 To 2047
                block(2 * i) = CShort(amplitude * Math.Sin(phase))
                block(2 * i + 1) = block(2 * i)
                phase += 2 * Math.PI * frequency / Rate
            Next
            ' Only the left channel is measured afterwards, from block itself, so ProcessBlock's
            ' output must overwrite its input.
            ProcessBlock(block)
        Next
        For i = 0 To 2047
            rms += CDbl(block(2 * i)) ^ 2
        Next
        ' Multiplying the RMS by √2 gives the peak, which is then taken relative to 1000. For
        ' example, an RMS of 707 gives 0 dB. The 0.000001 keeps silence finite, at about -120 dB.
        Return 20 * Math.Log10(Math.Sqrt(rms / 2048) * Math.Sqrt(2) / 1000 + 0.000001)
    End Function

    <Fact>
    Public Sub BandSliderRaisesItsBandOnly()
        Dim flat800 = OutputLevel(800), flat2400 = OutputLevel(2400)
        ' 12 dB is a factor of about 3.98. EQ_Factor is not a setting, so only SetEqTemplate is
        ' rerun.
        EQ_Factor(4) = 10 ^ (12 / 20)
        SetEqTemplate()
        Assert.InRange(OutputLevel(800) - flat800, 11, 13)
        Assert.InRange(OutputLevel(2400) - flat2400, -1, 1)
    End Sub

    <Fact>
    Public Sub BassAndTrebleShelveTheirEnds()
        Dim low = OutputLevel(100), middle = OutputLevel(1000), high = OutputLevel(2800)
        ' The middle at 1000 Hz must stay put, while 2800 Hz gets most of the 9 dB treble lift.
        Bass_EQ = 10 ^ (-12 / 20)
        Treble_EQ = 10 ^ (9 / 20)
        SetEqTemplate()
        Assert.InRange(OutputLevel(100) - low, -13, -11)
        Assert.InRange(OutputLevel(1000) - middle, -1, 1)
        Assert.InRange(OutputLevel(2800) - high, 7.5, 8.7)
    End Sub

    <Fact>
    Public Sub PassBandRemovesWhatLiesOutside()
        ' The band is 500 to 2000 Hz, and tones outside it must drop by more than 30 dB.
        Setting("sldHighPass", 500)
        Setting("sldLowPass", 2000)
        Assert.True(OutputLevel(150) < -30)
        Assert.InRange(OutputLevel(1000), -1, 1)
        Assert.True(OutputLevel(3500) < -30)
    End Sub

    <Fact>
    Public Sub NotchCutsItsFrequencyByItsDepth()
        Setting("txtNotchFreq", 1000)
        Setting("cmbNotchWidth", "30 Hz")
        ' With this depth the notch cuts about 15 dB, but only after StatusNotch turns it on. 1300
        ' Hz, outside the 30 Hz width, is left alone.
        Setting("sldNotchDepth", 150)
        Assert.InRange(OutputLevel(1000), -1, 1)
        Setting("StatusNotch", True)
        Assert.InRange(OutputLevel(1000), -16, -14)
        Assert.InRange(OutputLevel(1300), -1, 1)
    End Sub

    <Fact>
    Public Sub ClosedNoiseGateSilencesTheQuietTransmitOutput()
        ' A slider value of 20 gives a gate level of 200 in sample units.
        Setting("sldNoiseGateLevel", 20)
        Assert.Equal(200.0, NoiseGateLevel)
        ' A block above the level passes before the gate has opened.
        Assert.InRange(OutputLevel(1000), -1, 1)
        Assert.InRange(NoiseGatePeak, 990, 1000)
        ' An input of 100, below the level of 200, comes out below -100 dB, close to the silence
        ' floor.
        Assert.True(OutputLevel(1000, 100) < -100)
        ' With NoiseGateOn set, or in receive, the quiet tone comes out at its own -20 dB.
        NoiseGateOn = True
        Assert.InRange(OutputLevel(1000, 100), -21, -19)
        frmMain.EqInTx = False
        NoiseGateOn = False
        Apply()
        Assert.InRange(OutputLevel(1000, 100), -21, -19)
    End Sub

    <Fact>
    Public Sub MicrophoneGainScalesTheTransmitOutput()
        ' A gain of 100 raises the transmit output by about 8 dB, and an attenuation of -20 lowers
        ' it to about -12 dB. In receive neither applies.
        Setting("sldMicrophoneGain", 100)
        Assert.InRange(OutputLevel(1000), 7, 9)
        SaveSetting(CurrentPreset, "Devices", "MicrophoneAttn", "-20")
        Apply()
        Assert.InRange(OutputLevel(1000), -13, -11)
        frmMain.EqInTx = False
        Apply()
        Assert.InRange(OutputLevel(1000), -1, 1)
    End Sub

    ' The rules the processing rests on.
    <Fact>
    Public Sub ReceiveUsesTheRxSettings()
        ' The Tx low-pass of 1500 Hz would stop 2500 Hz. The Rx low-pass of 3000 Hz lets it
        ' through, so the filter must follow EqInTx.
        Setting("sldLowPass", 1500)
        frmMain.EqInTx = False
        Setting("RxsldLowPass", 3000)
        Assert.InRange(OutputLevel(2500), -1, 1)
        frmMain.EqInTx = True
        Apply()
        Assert.True(OutputLevel(2500) < -30)
    End Sub

    <Fact>
    Public Sub OutputIsClippedToTheShortRange()
        Setting("sldMicrophoneGain", 100)
        ' A 16 dB boost with the 100 gain pushes an input of 20000 past the Short range. The peak
        ' that ProcessBlock returns and the block must both sit at its limits.
        EQ_Factor(4) = 10 ^ (16 / 20)
        SetEqTemplate()
        Dim block(4095) As Short
        For i = 0 To 2047
            block(2 * i) = CShort(20000 * Math.Sin(2 * Math.PI * 800 * i / Rate))
            block(2 * i + 1) = block(2 * i)
        Next
        Assert.Equal(32767.0, ProcessBlock(block))
        Assert.Equal(32767S, block.Max())
        Assert.Equal(Short.MinValue, block.Min())
    End Sub

    <Fact>
    Public Sub PseudoTakesTheMasterChannel()
        ' Only the left channel holds 1000. Pseudo 2 measures a peak of 0, and Pseudo 1 measures
        ' the left channel's 1000.
        Dim block(4095) As Short
        For i = 0 To 2047
            block(2 * i) = 1000
        Next
        SaveSetting(CurrentPreset, "Devices", "Pseudo", "2")
        Apply()
        ProcessBlock(block)
        Assert.Equal(0.0, NoiseGatePeak)
        SaveSetting(CurrentPreset, "Devices", "Pseudo", "1")
        Apply()
        For i = 0 To 2047
            block(2 * i) = 1000
            block(2 * i + 1) = 0
        Next
        ProcessBlock(block)
        Assert.Equal(1000.0, NoiseGatePeak)
    End Sub

    <Fact>
    Public Sub InputGateExpandsQuietSoundsDown()
        ' At a gate of 50, an input of 2000 (+6 dB) passes at about its own level, while an input
        ' of 100 (-20 dB) is pushed below -35 dB.
        SaveSetting(CurrentPreset, "Misc", "sldInputGate", "50")
        Apply()
        Assert.InRange(OutputLevel(1000, 2000), 5, 6.5)
        Assert.True(OutputLevel(1000, 100) < -35)
    End Sub

    <Fact>
    Public Sub NoiseReductionKeepsTheToneAndLowersTheNoise()
        ' The fixed seed makes the noise, and so the ratio below, the same on every run.
        Dim random As New Random(1)
        Dim noisy = Function(reduce As Boolean) As Double
                        Setting("StatusNR", reduce)
                        Dim block(4095) As Short, phase = 0.0, residual = 0.0
                        For b = 1 To 30
                            Dim clean(2047) As Double
                            For i = 0 To 2047
                                clean(i) = 3000 * Math.Sin(phase)
                                phase += 2 * Math.PI * 500 / Rate
                                ' A 3000 sine plus noise under 3000 never exceeds ±6000, so CShort
                                ' can't overflow.
                                block(2 * i) = CShort(clean(i) + random.Next(-3000, 3000))
                                block(2 * i + 1) = block(2 * i)
                            Next
                            ProcessBlock(block)
                        Next
                        ' As the test takes it, bin 64 holds the 500 Hz tone. The average over
                        ' bins 20 to 1019, leaving out those within 3 of the tone, divided by the
                        ' tone's bin gives a noise-to-tone ratio.
                        Return Spectrum(block).Skip(20).Take(1000).Where(Function(v, k) Math.Abs(k + 20 - 64) > 3).Average() / Spectrum(block)(64)
                    End Function
        Dim without = noisy(False), withReduction = noisy(True)
        ' Noise reduction must at least halve that ratio.
        Assert.True(withReduction < without / 2)
    End Sub
End Class
