''' <summary>
''' Turns a short text message into a Morse code identifier and renders it as stereo audio samples.
''' Each character becomes dots and dashes with raised-cosine edges, which are multiplied onto a
''' sine tone. InitCw reads the settings and calls gentables, which turns speed, weight and edge
''' time into sample counts. cwtx(True) then arms the keying state machine, and each call to cwgen
''' fills CwBuffer with one block while get_level steps one sample at a time through next_char and
''' mdq. All state lives in module fields and Static locals, so gentables must run before cwgen and
''' again after any change to wpm or tedge.
''' </summary>
Module CwHelper
    Dim fs As Integer  ' sample rate
    Const PI As Double = 3.14159265358979
    Const TWOPI As Double = (2 * PI)

    '================================================
    Const TWPM As Double = 1.1 ' PARIS: 50 dots + 17 dashes + 16 ele + 12 chr spaces + 5 wrd spaces = 110 units at 1 WPM

    ''' <summary>
    ''' Capacity of the edge table. InitCw later assigns the sample rate to it, and gentables caps
    ''' spedge at this value.
    ''' </summary>
    Dim NEDGE As Integer = 22050
    ''' <summary>
    ''' Ramp that rises from 0 toward 1, filled by gentables. The leading edge of an element reads
    ''' it forwards and the trailing edge reads it backwards.
    ''' </summary>
    Dim edge(NEDGE) As Double
    Dim srate As Double ' sampling frequency
    Public wpm As Double ' dot rate, in words per minute
    ''' <summary>
    ''' Tone frequency that the current phase increments were computed for. InitCw zeroes it so the
    ''' next cwgen call recomputes them.
    ''' </summary>
    Dim lastFCenter As Integer
    Dim tonephase As Double
    Dim tonedelta As Double
    Public tedge As Double ' rise and fall time, in seconds (radiated bandwidth will be inversely related to this value)
    Public weight As Double ' percent by which key down time exceeds the PARIS standard
    Public level As Double
    Dim tel As Double ' nominal duration of a dot or the inter-element space, in seconds
    Dim spel As Integer ' samples per dot
    Dim npel As Integer
    Dim spdot As Integer ' samples per dot period
    Dim spdash As Integer ' samples per dash period
    Dim spedge As Integer ' samples per edge
    Dim ondot As Integer ' samples the key is down within the dot period
    Dim ondash As Integer ' samples the key is down within the dash period
    Dim spdotsp As Integer ' samples outside edges for inter-element space
    Dim spdashsp As Integer ' samples outside edges for inter-element space

    ' morse-op() state definitions: 
    Const MOP_UNINITIALISED As Short = 0
    Const MOP_IDLE As Short = 1
    Const MOP_INCHAR As Short = 2
    Const MOP_LEADING As Short = 3
    Const MOP_KEYON As Short = 4
    Const MOP_TRAILING As Short = 5
    Const MOP_SPACING As Short = 6
    Const MOP_XSPACE As Short = 7
    Const MOP_STANDBY As Short = 8

    ' externally-visible variables/flags:  
    Dim mankey As Short
    ''' <summary>
    ''' Count of samples at full key-down level. Forced spacing resets it to zero.
    ''' </summary>
    Dim ndown As Integer
    ''' <summary>
    ''' Element count and element pattern for the current character, both set by mdq.
    ''' </summary>
    Dim nn As Short
    Dim dd As Integer
    Dim isdot As Boolean
    Dim isdash As Boolean
    Dim keydown As Boolean

    ' morse-op() internal state flags:  
    Dim kkeydown As Boolean
    Dim paddles As Boolean
    Dim charmode As Boolean
    Dim merging As Boolean
    Dim dashing As Boolean
    Dim spacing As Boolean

    ' message queue
    Dim queue As String
    ''' <summary>
    ''' qin is the 1-based read position for Mid, and nq is the number of characters not yet read.
    ''' When nq is 0 the message has been used up.
    ''' </summary>
    Dim qin As Short
    Dim nq As Short
    ''' <summary>
    ''' Start request set by cwtx. The first STANDBY sample consumes it, so one request sends the
    ''' message once.
    ''' </summary>
    Dim gogo As Boolean


    Dim IdBuffer As String
    Public CwBuffer(4096) As Short
    Dim CwBlockSize As Integer

    Dim Interval As Double
    Public IDResetTime As Date
    Public IdTime As Date

    Dim FCenter1 As Integer
    Dim tonephase1 As Double
    Dim tonedelta1 As Double
    Dim Fcenter As Single

    ''' <summary>
    ''' Sets nn to the number of elements and dd to their pattern; get_level reads the pattern from
    ''' bit 15 downward, where a 0 bit is a dot and a 1 bit a dash. For example nn=2 with
    ''' dd=&amp;H4000 reads 0 then 1, giving dot then dash. An nn of 0 is sent as a word gap.
    ''' </summary>
    Private Sub mdq(ByRef ch As Byte)
        'ch morse code regen (ITU-R 1677-1)

        Select Case ch
            Case Asc("#")
                nn = 7
                dd = 0
            Case 10 'LF
                nn = 0
                dd = 0
            Case 13 'CR
                nn = 0
                dd = 0
            Case 32 'SPACE
                nn = 0
                dd = 0
            Case Asc(".")
                nn = 6
                dd = &H5400
            Case Asc(",")
                nn = 6
                ' The S suffix makes a negative Short that sign-extends into the Integer dd. Only
                ' bits 15 downward are tested, so the extra high bits have no effect.
                dd = &HCC00S
            Case Asc("?")
                nn = 6
                dd = &H3000
            Case Asc("-")
                nn = 5
                dd = &H8800S
            Case Asc(":")
                nn = 6
                dd = &HE000S
            Case Asc(";")
                nn = 6
                dd = &HA800S
            Case Asc("(")
                nn = 6
                dd = &HB400S
            Case Asc(")")
                nn = 6
                dd = &HB400S
            Case Asc("@")
                nn = 5
                dd = &H5000
            Case Asc("$")
                nn = 6
                dd = &H1400
            Case Asc("!")
                nn = 5
                dd = &H4000

              Case Asc("a")
                  nn = 2
                  dd = &H4000
              Case Asc("b")
                  nn = 4
                  dd = &H8000S
              Case Asc("c")
                  nn = 4
                  dd = &HA000S
              Case Asc("d")
                  nn = 3
                  dd = &H8000S
              Case Asc("e")
                  nn = 1
                  dd = &H0
              Case Asc("f")
                  nn = 4
                  dd = &H2000
              Case Asc("g")
                  nn = 3
                  dd = &HC000S
              Case Asc("h")
                  nn = 4
                  dd = &H0
              Case Asc("i")
                  nn = 2
                  dd = &H0
              Case Asc("j")
                  nn = 4
                  dd = &H7000
              Case Asc("k")
                  nn = 3
                  dd = &HA000S
              Case Asc("l")
                  nn = 4
                  dd = &H4000
              Case Asc("m")
                  nn = 2
                  dd = &HC000S
              Case Asc("n")
                  nn = 2
                  dd = &H8000S
              Case Asc("o")
                  nn = 3
                  dd = &HE000S
              Case Asc("p")
                  nn = 4
                  dd = &H6000
              Case Asc("q")
                  nn = 4
                  dd = &HD000S
              Case Asc("r")
                  nn = 3
                  dd = &H4000
              Case Asc("s")
                  nn = 3
                  dd = &H0
              Case Asc("t")
                  nn = 1
                  dd = &H8000S
              Case Asc("u")
                  nn = 3
                  dd = &H2000
              Case Asc("v")
                  nn = 4
                  dd = &H1000
              Case Asc("w")
                  nn = 3
                  dd = &H6000
              Case Asc("x")
                  nn = 4
                  dd = &H9000S
              Case Asc("y")
                  nn = 4
                  dd = &HB000S
              Case Asc("z")
                  nn = 4
                  dd = &HC000S

              Case Asc("0")
                  nn = 5
                  dd = &HF800S
              Case Asc("1")
                  nn = 5
                  dd = &H7800
              Case Asc("2")
                  nn = 5
                  dd = &H3800
              Case Asc("3")
                  nn = 5
                  dd = &H1800
              Case Asc("4")
                  nn = 5
                  dd = &H800
              Case Asc("5")
                  nn = 5
                  dd = &H0
              Case Asc("6")
                  nn = 5
                  dd = &H8000S
              Case Asc("7")
                  nn = 5
                  dd = &HC000S
              Case Asc("8")
                  nn = 5
                  dd = &HE000S
              Case Asc("9")
                  nn = 5
                  dd = &HF000S
              Case Asc("/")
                  nn = 5
                  dd = &H9000S
              ' Uppercase letters and any unlisted character fall here and produce silence rather
              ' than an error, which is why the message is lowercased first.
              Case Else
                  nn = 0
                  dd = 0
        End Select
    End Sub

    '************************************************
    Public Sub gentables()
        ' Converts wpm, weight, tedge and srate into sample counts and fills the edge table. For
        ' example, at 20 wpm and 32000 Hz, tel is 0.055 s, spel is 1760, spdot is 3520, spdash is
        ' 7040 and spedge is 160.
        Dim a As Short
        Dim x As Double
        Dim deltax As Double

        tel = TWPM / wpm ' element time in seconds per dot
        spel = CInt(tel * srate + 0.5) ' samples per dot
        npel = CInt(spel / CwBlockSize)
        spdot = CInt(2 * tel * srate + 0.5) 'samples per dot period
        spdash = CInt(4 * tel * srate + 0.5) 'samples per dash period
        spedge = CInt(tedge * srate + 0.5) 'samples per edge
        If (spedge > NEDGE) Then spedge = NEDGE 'sanity check: this is theoretically impossible

        ' Weight stretches the key-down time. With weight 3, ondot is CInt(1.03*1760+0.5) = 1813,
        ' and removing both edges leaves 1493 samples at full level.
        ondot = CInt((1.0 + weight / 100) * tel * srate + 0.5)
        ondot -= (spedge * 2)
        ondash = CInt((1.0 + weight / 100) * (tel * 3) * srate + 0.5)
        ondash -= (spedge * 2)

        ' Whatever time the period has left becomes trailing silence, so each element fills its
        ' period exactly. For a dot, 160+1493+160+1707 = 3520; a dash has 3 units of keying inside
        ' a 4-unit period.
        spdotsp = spdot - (spedge * 2) - ondot
        spdashsp = spdash - (spedge * 2) - ondash

        'edge holds a half cycle of cosine wave with unity peak height (positive is in first half)
        x = PI
        deltax = PI / spedge
        For a = 0 To spedge - 1
            edge(a) = (Math.Cos(x) + 1.0) / 2.0
            x += deltax
        Next a

    End Sub

    Private Function next_char() As Short
        ' Returns the next sendable character. The characters |, * and ^ are consumed as toggles
        ' for merging, dashing and spacing. If the queue runs out on a toggle, a space is
        ' returned.
        Dim c As Short
        Dim oq As Boolean = False

        While Not oq
            c = CType(Asc(Mid(queue, qin, 1)), Short)
            qin += 1
            nq -= 1
            ' The loop also ends when nothing is left, even if the last character read was a
            ' toggle.
            If nq <= 0 Then
                oq = True 'queue is empty
            End If

            If (c = Asc("|")) Then
                merging = Not merging
                c = Asc(" ")
            ElseIf (c = Asc("*")) Then
                dashing = Not dashing
                c = Asc(" ")
            ElseIf (c = Asc("^")) Then
                spacing = Not spacing
                c = Asc(" ")
            Else
                oq = True
            End If
        End While
        Return (c)
    End Function

    '************************************************************
    Dim mstate As Short
    Dim TwoTone As Boolean
    Dim Pulser As Boolean
    Private Function get_level() As Double
        ' Advances the keying state machine by exactly one sample and returns its amplitude. These
        ' Static locals carry state between calls: the countdown n, the edge index, the output
        ' level, the pattern, the remaining element count and the bit mask.
        Static n As Integer, edg As Short, o As Double, c3 As Integer, m As Short, bit As Integer, eldot As Boolean
        Static c As Short 'character code
        Select Case mstate
            Case MOP_UNINITIALISED

            Case MOP_IDLE 'See whether queue is empty (is done early)
                ' Reloads the message once the previous pass has used it all. It is lowercased to
                ' match the table in mdq, and the appended space adds a word gap at the end.
                If nq = 0 Then
                    queue = LCase(IdBuffer) & " "
                    nq = CType(Len(queue), Short)
                    If nq < 1 Then
                        queue = " "
                        nq = 1
                    End If
                    merging = False
                    dashing = False
                    spacing = False
                    qin = 1
                End If
                'here if there's something to send
                c = next_char()
                mdq(CByte(c))
                If (nn = 0) Then
                    ' A character with no elements yields 4 units of silence.
                    n = spel * 4
                    mstate = MOP_XSPACE
                Else
                    'prepare to generate one element
                    c3 = dd
                    m = nn
                    ' The mask starts at bit 15 and is halved after each element, so the pattern
                    ' is read from the top bit down.
                    bit = 32768
                    mstate = MOP_INCHAR
                End If


            Case MOP_INCHAR
                If (m < 1) Then 'finished a character
                    ' A 2-unit gap here, added to the 1 unit of spacing already sent after the
                    ' last element, makes 3 units between characters. Merged characters get a
                    ' single sample instead.
                    If (merging) Then
                        n = 1 'there should be no pause between the letters of a digraph
                    Else
                        n = spel * 2
                    End If
                    mstate = MOP_XSPACE
                Else 'send a dot or dash
                    ' A clear bit selects a dot and a set bit selects a dash.
                    eldot = (c3 And bit) = 0
                    bit \= 2
                    m -= 1
                    n = spedge
                    edg = 0
                    o = 0.0
                    mstate = MOP_LEADING
                End If

            Case MOP_LEADING 'leading edge up
                o = edge(edg)
                edg = edg + 1
                n -= 1
                If (n <= 0) Then
                    ' The full-level duration already has both edges removed by gentables.
                    n = If(eldot, ondot, ondash)
                    mstate = MOP_KEYON
                End If


            Case MOP_KEYON 'stay up until reach trailing edge down
                ndown += 1
                n -= 1
                If (n <= 0) Then
                    n = spedge
                    ' The trailing edge walks the table from its top index down to 0, mirroring
                    ' the leading edge.
                    edg = CType(spedge - 1, Short)
                    mstate = MOP_TRAILING
                End If


            Case MOP_TRAILING 'perform the terminal ramp down from level of 1.0
                o = edge(edg)
                edg = edg - 1
                n -= 1
                If (n <= 0) Then
                    mstate = MOP_SPACING
                    n = If(eldot, spdotsp, spdashsp)
                    o = 0.0
                End If


            Case MOP_SPACING 'remaining inter-element spacing
                o = 0.0
                n -= 1
                If (n <= 0) Then mstate = MOP_INCHAR


            Case MOP_XSPACE 'inter-character space
                o = 0.0
                n -= 1
                If (n <= 0) Then
                    mstate = MOP_IDLE
                    ' After the last character nq is 0, so the machine parks in STANDBY rather
                    ' than reloading, and cwgen stops transmission at the end of the block.
                    If (nq = 0) Then mstate = MOP_STANDBY 'sanity
                End If


            Case MOP_STANDBY 'here when done with queued message until the key comes up 
                o = 0.0
                If gogo Or (mankey > 0) Then
                    nq = 0 'queue has been exhausted, set up for more       
                    gogo = False
                    mstate = MOP_IDLE
                End If

        End Select

        'override if SHIFT key is active
        If spacing And Not keydown Then
            ' These overrides apply after every state step. Spacing forces silence unless keydown
            ' is set, and keydown or dashing forces full level whatever mstate is.
            o = 0.0
            ndown = 0
        ElseIf keydown Or dashing Then
            o = 1.0
            ndown += 1
        End If

        ' Scales the 0..1 shape to sample units; with level 25 the peak is 4087.5. Tuning uses
        ' TxGain instead, roughly halved for two-tone so the two summed tones keep a similar peak.
        If Not TuneSignal Then
            Return o * (level * 163.5)
        ElseIf Not TwoTone Then
            Return o * (modDsp.TxGain * 163)
        Else
            Return o * (modDsp.TxGain * 81)
        End If

    End Function

    '**************************************************************************************************
    Public MyCWStartStop As CwDsbStart
    Public TuneSignal As Boolean = False
    Public LastId As Date


    Public Sub cwtx(ByRef xmit As Boolean)

        ' True arms the machine in STANDBY with gogo set, so the first sample in cwgen loads the
        ' queue from IdBuffer. False halts the machine, notifies MyCWStartStop and zeroes the
        ' buffer.
        If xmit Then
            IdBuffer = GetSetting(CurrentPreset, "Cw", "txtCallSign", "YOUR CALL")
            If Not IsNothing(MyCWStartStop) Then MyCWStartStop(True)
            mstate = MOP_STANDBY
            merging = False
            dashing = False
            spacing = False
            ' The leading space gives a word gap before the call sign. The stop branch trims it
            ' off again.
            IdBuffer = " " & IdBuffer

            ResetIdTime()

            gogo = True
            IdBeingSent = True

            TwoTone = False

            If TuneSignal = True Then
                TwoTone = CBool(GetSetting(CurrentPreset, "CW", "chkTuneUseTwoTone", CStr(False)))
                If TwoTone Then
                    ' With two tones, this tone is paired with the fixed 2000 Hz tone that cwgen
                    ' adds.
                    Fcenter = 700
                Else
                    Fcenter = 1000   'for the tune tone
                End If

                Pulser = CBool(GetSetting(CurrentPreset, "CW", "chkTunePulse", CStr(False)))
                ' Pulse tuning sends a long run of one letter at 80 wpm. The leading | turns
                ' merging on, so each letter follows the previous one after a single sample.
                ' gentables then recomputes the timings for the new speed.
                If Pulser Then
                    wpm = 80
                    IdBuffer = "|" & StrDup(15000, "t")
                    gentables()
                End If

            End If

        Else
            gogo = False
            ' UNINITIALISED makes get_level skip every state step, and IsSending reports false.
            mstate = MOP_UNINITIALISED
            If Not IsNothing(MyCWStartStop) Then MyCWStartStop(False)
            If Not IsNothing(CwBuffer) AndAlso CwBuffer.Length > 0 Then Array.Clear(CwBuffer, 0, CwBuffer.Length)
            IdBuffer = Trim(IdBuffer)
        End If
    End Sub


    Public Sub cwgen()
        ' Fills CwBuffer with 2048 interleaved stereo frames. The left channel is the sine and the
        ' right channel the cosine of the same phase, so the channels are in quadrature.
        Dim i As Integer
        Dim sig As Double
        Dim dy As Double
        Dim dz As Double


        ' Phase steps are recomputed only when the tone changes. For example, 750 Hz at 32000 Hz
        ' gives 2π/42.67, about 0.147 radians per sample.
        If Fcenter <> lastFCenter Then
            lastFCenter = CInt(Fcenter)
            tonedelta = TWOPI / (CDbl(fs) / CDbl(Fcenter))
            tonephase = 0
            tonedelta1 = TWOPI / (CDbl(fs) / 2000.0) 'about 2kHz
            tonephase1 = 0
        End If

        i = 0
        Do
            'for each output sample....
            If (Not TuneSignal) Or Pulser Then
                ' is zero unless keydown or CW tune active
                sig = get_level() ' value of element, plus its shaping transitions, at this sample
            Else
                ' Steady tuning bypasses get_level. Forcing KEYON keeps IsSending true and stops
                ' the end-of-block STANDBY check from ending transmission.
                sig = 163 * (TxGain) ' tune tone
                If TwoTone Then sig = sig / 2
                mstate = MOP_KEYON
            End If

            CwBuffer(i) = CType(Math.Sin(tonephase) * sig, Short) 'Left
            CwBuffer(i + 1) = CType(Math.Cos(tonephase) * sig, Short) 'Right

            tonephase += tonedelta
            ' Wrapping keeps the phase bounded, so precision does not drift over long
            ' transmissions.
            If tonephase > TWOPI Then tonephase -= TWOPI

            ' Adds the second tone at the same amplitude. Both tones are written into the same
            ' Short samples.
            If TwoTone Then
                dy = Math.Sin(tonephase1) * sig
                dz = Math.Cos(tonephase1) * sig
                CwBuffer(i) = CShort(CwBuffer(i) + dy)
                CwBuffer(i + 1) = CShort(CwBuffer(i + 1) + dz)

                tonephase1 += tonedelta1
                If tonephase1 > TWOPI Then tonephase1 -= TWOPI
            End If

            i += 2
            'next plot point

        Loop Until i > 4095

        ' The finished message is detected once per block, so transmission ends at a block
        ' boundary.
        If mstate = MOP_STANDBY Then cwtx(False)

    End Sub
    Public Sub ResetIdTime()
        ' Modes 2 and below schedule the next identification Interval minutes from now. Other
        ' modes align it to the next ten-minute mark: from 14:37:25, adding 10 minutes gives
        ' 14:47:25, removing 7 minutes gives 14:40:25, and removing the seconds gives 14:40:00.
        If Convert.ToInt32(GetSetting(CurrentPreset, "Cw", "CwMode", "4")) <= 2 Then
            Interval = Convert.ToDouble(GetSetting(CurrentPreset, "Cw", "sldInterval", "10"))
            IdTime = Now() + TimeSpan.FromSeconds(Interval * 60)
        Else
            Dim CurrentTime As Date = DateTime.Now
            Dim EndTime As Date = CurrentTime
            EndTime = EndTime.AddMinutes(10)
            EndTime = EndTime.AddMinutes(-EndTime.Minute Mod 10)
            EndTime = EndTime.AddSeconds(-EndTime.Second)
            Dim SpanTime As TimeSpan = EndTime - CurrentTime
            IdTime = DateAdd(DateInterval.Second, SpanTime.TotalSeconds, CurrentTime)

        End If
    End Sub


    Public Sub InitCw(ByVal ResetTime As Boolean)
        ' Settings must be read and srate, tedge and weight set before gentables runs, because it
        ' derives every sample count from them. Any exception is shown in a message box, and
        ' fields assigned before the failure keep their new values.
        Try
            IdBeingSent = False

            '*****************Init to read from Registry******************

            IdBuffer = GetSetting(CurrentPreset, "Cw", "txtCallSign", "YOUR CALL") 'message
            level = CType(GetSetting(CurrentPreset, "Cw", "sldAudioLevel", "25"), Double)  'percentage (1-50)
            wpm = CType(GetSetting(CurrentPreset, "Cw", "sldSpeed", "20"), Double) 'wpm
            Interval = CType(GetSetting(CurrentPreset, "Cw", "sldInterval", "10"), Double) ' minutes
            Fcenter = CType(GetSetting(CurrentPreset, "Cw", "sldTone", "750"), Single) 'Hz
            If ResetTime Then
                ResetIdTime()
            End If

            fs = CType(GetSetting(CurrentPreset, "Devices", "SampleRate", CStr(32000)), Integer)

            ' Forces cwgen to recompute the phase increments for the newly loaded tone and sample
            ' rate.
            lastFCenter = 0
            ' These are global variables that NEED to be initialized
            charmode = True
            weight = 3
            NEDGE = fs
            spedge = fs
            tedge = 0.005 'set keyboard rise/fall time in seconds
            CwBlockSize = 4096
            srate = fs

            ' Generate default code.

            gentables()

        Catch ex As Exception
            MsgBox("Error Initializing CW Identifier" & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly, Application.ProductName)
        End Try
    End Sub


    Public Function IsSending() As Boolean
        ' True for IDLE through XSPACE; UNINITIALISED and STANDBY both count as not sending.
        If (mstate > MOP_UNINITIALISED) And (mstate < MOP_STANDBY) Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Signature of MyCWStartStop, which cwtx calls with True on start and False on stop.
    ''' </summary>
    Public Delegate Sub CwDsbStart(ByVal v As Boolean)

End Module
