' Stand-in for nsp.dll, Intel's signal-processing library (a Windows DLL that src/modSPL2VB*.vb
' binds): a managed replacement of the functions that the equalizer and the graph call, under the
' names and parameters of their Declares, computing the real results. It is compiled into the
' program (it needs the binding's types); the other nsp.dll functions stay Declares.
' Arrays arrive as their first element ByRef; element i is Unsafe.Add(first, i).
Option Strict On
Imports System.Runtime.CompilerServices
Imports WindowsApplication1.modSPL2VB

Namespace Global
    Friend Module Nsp
        Public Function nspdMaxP(ByRef vec As Double, ByVal n As Integer) As Double
            Dim result = vec
            For i = 1 To n - 1
                result = Math.Max(result, Unsafe.Add(vec, i))
            Next
            Return result
        End Function

        Public Sub nspdbMpy1P(ByVal val As Double, ByRef vec As Double, ByVal n As Integer)
            For i = 0 To n - 1
                Unsafe.Add(vec, i) *= val
            Next
        End Sub

        Public Sub nspdbInt16ToFloatP(ByRef Src As Short, ByRef Dst As Double, ByVal lenn As Integer, ByVal wordSize As Integer, ByVal FLAGS As Integer)
            For i = 0 To lenn - 1
                Unsafe.Add(Dst, i) = Unsafe.Add(Src, i)
            Next
        End Sub

        ' Rounds, and clips to the Short range.
        Public Sub nspdbFloatToInt16P(ByRef Src As Double, ByRef Dst As Short, ByVal lenn As Integer, ByVal wordSize As Integer, ByVal FLAGS As Integer)
            For i = 0 To lenn - 1
                Unsafe.Add(Dst, i) = CShort(Math.Max(-32768.0, Math.Min(32767.0, Math.Round(Unsafe.Add(Src, i)))))
            Next
        End Sub

        ' Multiplies the n values by a Hann window.
        Public Sub nspdWinHannP(ByRef Vec As Double, ByVal N As Integer)
            For i = 0 To N - 1
                Unsafe.Add(Vec, i) *= Window(NSP_WindowType.NSP_WinHann, i, N)
            Next
        End Sub

        ' Windowed-sinc band-pass between the relative frequencies (fractions of the sampling rate);
        ' doNormal scales it to unit gain at the band's centre.
        Public Sub nspdFirBandpassP(ByVal rLowFreq As Double, ByVal rHighFreq As Double, ByRef taps As Double, ByVal tapsLen As Short, ByVal winType As Short, ByVal doNormal As Short)
            Dim middle = (tapsLen - 1) / 2
            For i = 0 To tapsLen - 1
                Dim t = i - middle
                Dim ideal = If(t = 0, 2 * (rHighFreq - rLowFreq),
                    (Math.Sin(2 * Math.PI * rHighFreq * t) - Math.Sin(2 * Math.PI * rLowFreq * t)) / (Math.PI * t))
                Unsafe.Add(taps, i) = ideal * Window(winType, i, tapsLen)
            Next
            If doNormal = 0 Then Exit Sub
            Dim centre = (rLowFreq + rHighFreq) / 2, re = 0.0, im = 0.0
            For i = 0 To tapsLen - 1
                re += Unsafe.Add(taps, i) * Math.Cos(2 * Math.PI * centre * i)
                im += Unsafe.Add(taps, i) * Math.Sin(2 * Math.PI * centre * i)
            Next
            nspdbMpy1P(1 / Math.Sqrt(re * re + im * im), taps, tapsLen)
        End Sub

        ' The windows of NSP_WindowType: rectangle, Bartlett, Blackman, Hamming, Hann.
        Private Function Window(ByVal kind As Integer, ByVal i As Integer, ByVal n As Integer) As Double
            Dim x = 2 * Math.PI * i / (n - 1)
            Select Case kind
                Case NSP_WindowType.NSP_WinBartlett : Return 1 - Math.Abs(2 * i / (n - 1) - 1)
                Case NSP_WindowType.NSP_WinBlackmanOpt : Return 0.42 - 0.5 * Math.Cos(x) + 0.08 * Math.Cos(2 * x)
                Case NSP_WindowType.NSP_WinHamming : Return 0.54 - 0.46 * Math.Cos(x)
                Case NSP_WindowType.NSP_WinHann : Return 0.5 - 0.5 * Math.Cos(x)
                Case Else : Return 1
            End Select
        End Function

        ' Forward FFT of 2^Order real samples, giving the Order/2 + 1 bins of the CCS format.
        Public Sub nspdRealFftNipP(ByRef inSamps As Double, ByRef OutSamps As DCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
            Dim n = 1 << Order
            Dim re(n - 1) As Double, im(n - 1) As Double
            For i = 0 To n - 1
                re(i) = Unsafe.Add(inSamps, i)
            Next
            Fft(re, im, -1)
            For k = 0 To n \ 2
                Unsafe.Add(OutSamps, k).re = re(k)
                Unsafe.Add(OutSamps, k).im = im(k)
            Next
        End Sub

        ' Inverse FFT of the n/2 + 1 CCS bins to 2^Order real samples, scaled by 1/n unless NSP_NoScale.
        Public Sub nspdCcsFftNipP(ByRef inSamps As DCplx, ByRef OutSamps As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
            Dim n = 1 << Order
            Dim re(n - 1) As Double, im(n - 1) As Double
            For k = 0 To n \ 2
                Dim bin = Unsafe.Add(inSamps, k)
                re(k) = bin.re : im(k) = bin.im
                If k > 0 AndAlso k < n \ 2 Then re(n - k) = bin.re : im(n - k) = -bin.im
            Next
            Fft(re, im, If((FLAGS And NSP_Inv) <> 0, 1, -1))
            Dim scale = If((FLAGS And NSP_NoScale) <> 0, 1.0, 1.0 / n)
            For i = 0 To n - 1
                Unsafe.Add(OutSamps, i) = re(i) * scale
            Next
        End Sub

        ' In-place radix-2 FFT; sign -1 forward, +1 inverse (unscaled).
        Private Sub Fft(ByVal re As Double(), ByVal im As Double(), ByVal sign As Integer)
            Dim n = re.Length, j = 0
            For i = 1 To n - 1
                Dim bit = n >> 1
                While (j And bit) <> 0
                    j = j Xor bit
                    bit >>= 1
                End While
                j = j Or bit
                If i < j Then
                    Dim t = re(i) : re(i) = re(j) : re(j) = t
                    t = im(i) : im(i) = im(j) : im(j) = t
                End If
            Next
            Dim size = 2
            While size <= n
                Dim angle = sign * 2 * Math.PI / size
                For start = 0 To n - 1 Step size
                    For k = 0 To size \ 2 - 1
                        Dim wr = Math.Cos(angle * k), wi = Math.Sin(angle * k)
                        Dim a = start + k, b = a + size \ 2
                        Dim xr = re(b) * wr - im(b) * wi, xi = re(b) * wi + im(b) * wr
                        re(b) = re(a) - xr : im(b) = im(a) - xi
                        re(a) += xr : im(a) += xi
                    Next
                Next
                size <<= 1
            End While
        End Sub

        ' The LMS filters' taps and delay lines, found through the handle kept in the state's taps field.
        Private ReadOnly LmsFilters As New Dictionary(Of Integer, Double()())
        Private LastHandle As Integer

        Public Sub nspdLmsInitP(ByVal lmsType As Integer, ByRef tapVals As Double, ByVal tapsLenn As Integer, ByRef dlyVals As Double, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByRef statePtr As NSPLmsState)
            Dim taps(tapsLenn - 1) As Double, delay(tapsLenn - 1) As Double
            For i = 0 To tapsLenn - 1
                taps(i) = Unsafe.Add(tapVals, i)
                delay(i) = Unsafe.Add(dlyVals, i)
            Next
            SyncLock LmsFilters
                LastHandle += 1
                LmsFilters(LastHandle) = {taps, delay}
                statePtr.tapState.FLTS.taps = LastHandle
            End SyncLock
            statePtr.tapState.FLTS.lenn = tapsLenn
            statePtr.tapState.[step] = [step]
            statePtr.tapState.Leak = Leak
        End Sub

        ' Filters each input sample, and adapts the taps towards the desired sample:
        ' out = taps . delay line, error = desired - out, taps = taps * (1 - leak) + step * error * delay line.
        Public Sub nspdbLmsDesP(ByRef statePtr As NSPLmsState, ByRef inSamps As Double, ByRef desSamps As Double, ByRef OutSamps As Double, ByVal numIters As Integer)
            Dim filter As Double()()
            SyncLock LmsFilters
                filter = LmsFilters(statePtr.tapState.FLTS.taps)
            End SyncLock
            Dim taps = filter(0), delay = filter(1)
            Dim rate = statePtr.tapState.[step], keep = 1 - statePtr.tapState.Leak
            For n = 0 To numIters - 1
                Array.Copy(delay, 0, delay, 1, delay.Length - 1)
                delay(0) = Unsafe.Add(inSamps, n)
                Dim output = 0.0
                For i = 0 To taps.Length - 1
                    output += taps(i) * delay(i)
                Next
                Dim errorValue = Unsafe.Add(desSamps, n) - output
                For i = 0 To taps.Length - 1
                    taps(i) = taps(i) * keep + rate * errorValue * delay(i)
                Next
                Unsafe.Add(OutSamps, n) = output
            Next
        End Sub

        Public Sub nspLmsFreeP(ByRef statePtr As NSPLmsState)
            SyncLock LmsFilters
                LmsFilters.Remove(statePtr.tapState.FLTS.taps)
            End SyncLock
            statePtr.tapState.FLTS.taps = 0
        End Sub
    End Module
End Namespace
