''' <summary>
''' Checks the CW identifier end to end. It saves a call sign, speed, tone and sample rate under a
''' test preset, starts sending with cwtx, then calls cwgen over and over and reads each block of
''' CwBuffer as left and right pairs. The stereo magnitude of each pair builds an envelope, and the
''' left channel's zero crossings while keyed give the tone's frequency. The envelope's on and off
''' runs are then read back as dots, dashes and gaps. These are compared with the Morse for the call
''' sign, and the run lengths with one and three dot units.
''' </summary>
Public Class CwHelperTests
    ' The on and off runs of the keyed tone in CwBuffer, read back as Morse.
    <Fact>
    Public Sub IdentifierSpellsTheCallSignAtTheSetSpeed()
        CurrentPreset = "EqTests\Cw"
        SaveSetting(CurrentPreset, "Cw", "txtCallSign", "K1AB")
        SaveSetting(CurrentPreset, "Cw", "sldSpeed", "20")
        SaveSetting(CurrentPreset, "Cw", "sldTone", "750")
        SaveSetting(CurrentPreset, "Devices", "SampleRate", "8000")
        Dim starts As New List(Of Boolean)
        ' The hook records every start and stop, so the loop below can end once sending has
        ' stopped.
        CwHelper.MyCWStartStop = Sub(v) starts.Add(v)
        CwHelper.InitCw(False)
        CwHelper.cwtx(True)

        Dim envelope As New List(Of Double)
        Dim leftCrossings As Integer, keyedSamples As Integer, lastLeft As Short
        ' Ends after the second hook call (the stop), or after a minute of frames at 8000 Hz so
        ' that a run that never stops can't hang the test.
        Do While starts.Count < 2 AndAlso envelope.Count < 8000 * 60
            CwHelper.cwgen()
            ' Each pass reads 2048 left and right pairs, so CwBuffer must hold at least 4096
            ' samples.
            For i = 0 To 4094 Step 2
                Dim level = Math.Sqrt(CDbl(CwBuffer(i)) ^ 2 + CDbl(CwBuffer(i + 1)) ^ 2)
                envelope.Add(level)
                If level > 4000 Then
                    keyedSamples += 1
                    ' lastLeft is updated on every frame, but sign changes count only while keyed,
                    ' so silence adds no crossings.
                    If (CwBuffer(i) >= 0) <> (lastLeft >= 0) Then leftCrossings += 1
                End If
                lastLeft = CwBuffer(i)
            Next
        Loop
        Assert.Equal({True, False}, starts.ToArray())
        ' Once stopped, the last buffer generated must be silent on both channels.
        Assert.All(CwBuffer, Sub(s) Assert.Equal(0S, s))
        ' A sine crosses zero twice a cycle. For example, 1500 crossings over 8000 keyed frames (1
        ' s) gives 750 Hz.
        Assert.InRange(leftCrossings / 2 / (keyedSamples / 8000), 700, 800)

        ' 20 wpm: a dot is 1.1 / 20 s, 440 samples at 8000 Hz.
        Dim unit = 440.0
        Dim morse As New Text.StringBuilder, runs As New List(Of Integer)
        Dim keyed = False, run = 0
        For Each level In envelope
            ' Frames above 2000 count as keyed; a run grows until the level crosses that line.
            If (level > 2000) = keyed Then
                run += 1
                Continue For
            End If
            If keyed Then
                runs.Add(run)
                ' A dot lasts one unit and a dash three, so two units splits them.
                morse.Append(If(run < 2 * unit, ".", "-"))
            ElseIf morse.Length > 0 Then
                ' Silence before the first mark is skipped because morse is still empty. A gap
                ' over five units is read as a word gap, over two units as a letter gap, and
                ' anything shorter as the gap inside a letter.
                If run > 5 * unit Then
                    morse.Append(" / ")
                ElseIf run > 2 * unit Then
                    morse.Append(" ")
                End If
            End If
            keyed = Not keyed
            run = 1
        Next
        Assert.Equal("-.- .---- .- -...", morse.ToString())
        ' runs holds only keyed runs, so the shortest is a dot (about 440 frames) and the longest
        ' a dash (about 1320).
        Assert.InRange(runs.Min(), unit * 0.9, unit * 1.2)
        Assert.InRange(runs.Max(), unit * 2.9, unit * 3.3)
    End Sub
End Class
