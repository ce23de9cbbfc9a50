' Gives array-friendly entry points over a set of routines whose names end in P: each public
' wrapper takes whole arrays, resolves each one to its element at LBound and passes that element
' by reference, with every scalar, structure and state argument forwarded unchanged and in the
' same order. No wrapper checks or passes an array length, so the only size information the callee
' gets is Order, N, lenn, tapsLenn or numIters, or whatever the state structures hold. The module
' keeps no fields; any state lives in the NSPFirTapState and NSPFirDlyState values the caller owns
' and passes ByRef. Option Strict Off allows implicit narrowing conversions throughout this
' partial module.
Option Strict Off
Option Explicit On
Partial Module modSPL2VB

    ''' <summary>
    ''' Both sources, the destination and the count N go to nspwMpyRCPack3P; ScaleMode is passed by
    ''' value, while ScaleFactor is ByRef, so any value the callee stores in it shows up in the
    ''' caller's variable after the call. This Short form is the only RCPack3 wrapper in this part
    ''' of the module.
    ''' </summary>
    Public Sub nspwMpyRCPack3(ByRef SrcA() As Short, ByRef SrcB() As Short, ByRef Dst() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        ' Indexing at LBound hands the callee a reference to the first element rather than the
        ' array object. For Dim a(7) As Short that element is a(0). An array of length zero makes
        ' the index throw IndexOutOfRangeException, and a Nothing array makes LBound throw; both
        ' happen before the callee runs.
        nspwMpyRCPack3P(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), Dst(LBound(Dst)), N, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Src and Dst are resolved separately, and Order is the only size passed, so this wrapper does
    ''' not check that either array matches what Order requires.
    ''' </summary>
    Public Sub nspsMpyRCPerm2(ByRef Src() As Single, ByRef Dst() As Single, ByVal Order As Integer)
        nspsMpyRCPerm2P(Src(LBound(Src)), Dst(LBound(Dst)), Order)
    End Sub

    ''' <summary>
    ''' Same shape as the Single wrapper above with Double elements; the Double and Single families
    ''' differ only in element type.
    ''' </summary>
    Public Sub nspdMpyRCPerm2(ByRef Src() As Double, ByRef Dst() As Double, ByVal Order As Integer)
        nspdMpyRCPerm2P(Src(LBound(Src)), Dst(LBound(Dst)), Order)
    End Sub

    ''' <summary>
    ''' The Short form adds ScaleMode by value and ScaleFactor by reference after Order, following
    ''' the same pattern as every other Short wrapper here except nspwDct.
    ''' </summary>
    Public Sub nspwMpyRCPerm2(ByRef Src() As Short, ByRef Dst() As Short, ByVal Order As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwMpyRCPerm2P(Src(LBound(Src)), Dst(LBound(Dst)), Order, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Three arrays and the count N are forwarded; SrcA, SrcB and Dst are each resolved to their
    ''' own first element, so the same array may be given in more than one position without the
    ''' wrapper noticing.
    ''' </summary>
    Public Sub nspsMpyRCPerm3(ByRef SrcA() As Single, ByRef SrcB() As Single, ByRef Dst() As Single, ByVal N As Integer)
        nspsMpyRCPerm3P(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspdMpyRCPerm3(ByRef SrcA() As Double, ByRef SrcB() As Double, ByRef Dst() As Double, ByVal N As Integer)
        nspdMpyRCPerm3P(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), Dst(LBound(Dst)), N)
    End Sub

    ''' <summary>
    ''' ScaleFactor is ByRef here as in nspwMpyRCPack3, so its value after the call is whatever the
    ''' callee left in it.
    ''' </summary>
    Public Sub nspwMpyRCPerm3(ByRef SrcA() As Short, ByRef SrcB() As Short, ByRef Dst() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwMpyRCPerm3P(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), Dst(LBound(Dst)), N, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Only Samps is passed, so any result of the callee can only reach the caller through this
    ''' same array; the Nip wrappers below take separate input and output arrays instead.
    ''' </summary>
    Public Sub nspsCcsFftl(ByRef Samps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsCcsFftlP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub

    Public Sub nspdCcsFftl(ByRef Samps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdCcsFftlP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub

    ''' <summary>
    ''' Short in-place form: ScaleMode and ScaleFactor follow FLAGS, matching the argument order
    ''' used by the other Short wrappers.
    ''' </summary>
    Public Sub nspwCcsFftl(ByRef Samps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwCcsFftlP(Samps(LBound(Samps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Input and output are distinct arguments here, each reduced to its first element, and both
    ''' share the single Order and FLAGS pair.
    ''' </summary>
    Public Sub nspsCcsFftlNip(ByRef inSamps() As Single, ByRef OutSamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsCcsFftlNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspdCcsFftlNip(ByRef inSamps() As Double, ByRef OutSamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdCcsFftlNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspwCcsFftlNip(ByRef inSamps() As Short, ByRef OutSamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwCcsFftlNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Single in-place form with one array, Order and FLAGS.
    ''' </summary>
    Public Sub nspsRealFft(ByRef Samps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsRealFftP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub

    ''' <summary>
    ''' Input elements are Single while output elements are SCplx, so the two arrays are counted in
    ''' different units. Sizing each one is left to the caller, because only first elements and
    ''' Order are passed.
    ''' </summary>
    Public Sub nspsRealFftNip(ByRef inSamps() As Single, ByRef OutSamps() As SCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsRealFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspdRealFft(ByRef Samps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdRealFftP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub

    ''' <summary>
    ''' Double to DCplx counterpart of nspsRealFftNip, with the same argument order.
    ''' </summary>
    Public Sub nspdRealFftNip(ByRef inSamps() As Double, ByRef OutSamps() As DCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdRealFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspwRealFft(ByRef Samps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwRealFftP(Samps(LBound(Samps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Short to WCplx form, adding ScaleMode and a ByRef ScaleFactor after FLAGS.
    ''' </summary>
    Public Sub nspwRealFftNip(ByRef inSamps() As Short, ByRef OutSamps() As WCplx, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwRealFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' In-place form like nspsCcsFftl: one Single array carries both what goes in and what comes
    ''' back.
    ''' </summary>
    Public Sub nspsCcsFft(ByRef Samps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsCcsFftP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub

    Public Sub nspdCcsFft(ByRef Samps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdCcsFftP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub

    Public Sub nspwCcsFft(ByRef Samps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwCcsFftP(Samps(LBound(Samps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Element types run opposite to the RealFftNip wrappers: SCplx input and Single output.
    ''' </summary>
    Public Sub nspsCcsFftNip(ByRef inSamps() As SCplx, ByRef OutSamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsCcsFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspdCcsFftNip(ByRef inSamps() As DCplx, ByRef OutSamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdCcsFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub

    ''' <summary>
    ''' WCplx input and Short output, with the usual trailing ScaleMode and ByRef ScaleFactor.
    ''' </summary>
    Public Sub nspwCcsFftNip(ByRef inSamps() As WCplx, ByRef OutSamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwCcsFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Two arrays, x and y, are handed over in one call under one shared Order and FLAGS, so both
    ''' must suit the same Order.
    ''' </summary>
    Public Sub nspsReal2Fft(ByRef xSamps() As Single, ByRef ySamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsReal2FftP(xSamps(LBound(xSamps)), ySamps(LBound(ySamps)), Order, FLAGS)
    End Sub

    ''' <summary>
    ''' Arguments go in x-input, x-output, y-input, y-output order, with Single inputs and SCplx
    ''' outputs; each of the four is reduced to its own first element.
    ''' </summary>
    Public Sub nspsReal2FftNip(ByRef xInSamps() As Single, ByRef xOutSamps() As SCplx, ByRef yInSamps() As Single, ByRef yOutSamps() As SCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsReal2FftNipP(xInSamps(LBound(xInSamps)), xOutSamps(LBound(xOutSamps)), yInSamps(LBound(yInSamps)), yOutSamps(LBound(yOutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspdReal2Fft(ByRef xSamps() As Double, ByRef ySamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdReal2FftP(xSamps(LBound(xSamps)), ySamps(LBound(ySamps)), Order, FLAGS)
    End Sub

    Public Sub nspdReal2FftNip(ByRef xInSamps() As Double, ByRef xOutSamps() As DCplx, ByRef yInSamps() As Double, ByRef yOutSamps() As DCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdReal2FftNipP(xInSamps(LBound(xInSamps)), xOutSamps(LBound(xOutSamps)), yInSamps(LBound(yInSamps)), yOutSamps(LBound(yOutSamps)), Order, FLAGS)
    End Sub

    ''' <summary>
    ''' Short two-array form; a single ScaleFactor variable is shared by the x and y data in this
    ''' call.
    ''' </summary>
    Public Sub nspwReal2Fft(ByRef xSamps() As Short, ByRef ySamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwReal2FftP(xSamps(LBound(xSamps)), ySamps(LBound(ySamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    Public Sub nspwReal2FftNip(ByRef xInSamps() As Short, ByRef xOutSamps() As WCplx, ByRef yInSamps() As Short, ByRef yOutSamps() As WCplx, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwReal2FftNipP(xInSamps(LBound(xInSamps)), xOutSamps(LBound(xOutSamps)), yInSamps(LBound(yInSamps)), yOutSamps(LBound(yOutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Two-array in-place form: xSamps and ySamps are both the inputs and the only places results
    ''' can come back.
    ''' </summary>
    Public Sub nspsCcs2Fft(ByRef xSamps() As Single, ByRef ySamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsCcs2FftP(xSamps(LBound(xSamps)), ySamps(LBound(ySamps)), Order, FLAGS)
    End Sub

    Public Sub nspdCcs2Fft(ByRef xSamps() As Double, ByRef ySamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdCcs2FftP(xSamps(LBound(xSamps)), ySamps(LBound(ySamps)), Order, FLAGS)
    End Sub

    Public Sub nspwCcs2Fft(ByRef xSamps() As Short, ByRef ySamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwCcs2FftP(xSamps(LBound(xSamps)), ySamps(LBound(ySamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Complex-in, real-out counterpart of nspsReal2FftNip, with the same x-then-y argument order.
    ''' </summary>
    Public Sub nspsCcs2FftNip(ByRef xInSamps() As SCplx, ByRef xOutSamps() As Single, ByRef yInSamps() As SCplx, ByRef yOutSamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsCcs2FftNipP(xInSamps(LBound(xInSamps)), xOutSamps(LBound(xOutSamps)), yInSamps(LBound(yInSamps)), yOutSamps(LBound(yOutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspdCcs2FftNip(ByRef xInSamps() As DCplx, ByRef xOutSamps() As Double, ByRef yInSamps() As DCplx, ByRef yOutSamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdCcs2FftNipP(xInSamps(LBound(xInSamps)), xOutSamps(LBound(xOutSamps)), yInSamps(LBound(yInSamps)), yOutSamps(LBound(yOutSamps)), Order, FLAGS)
    End Sub

    Public Sub nspwCcs2FftNip(ByRef xInSamps() As WCplx, ByRef xOutSamps() As Short, ByRef yInSamps() As WCplx, ByRef yOutSamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwCcs2FftNipP(xInSamps(LBound(xInSamps)), xOutSamps(LBound(xOutSamps)), yInSamps(LBound(yInSamps)), yOutSamps(LBound(yOutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' Size is given as lenn rather than Order; Src and Dst are separate arrays resolved
    ''' independently.
    ''' </summary>
    Public Sub nspsDct(ByRef Src() As Single, ByRef Dst() As Single, ByVal lenn As Integer, ByVal FLAGS As Integer)
        nspsDctP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
    End Sub

    Public Sub nspdDct(ByRef Src() As Double, ByRef Dst() As Double, ByVal lenn As Integer, ByVal FLAGS As Integer)
        nspdDctP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
    End Sub

    ''' <summary>
    ''' Unlike the other Short wrappers, this one takes no ScaleMode or ScaleFactor; only Src, Dst,
    ''' lenn and FLAGS are forwarded.
    ''' </summary>
    Public Sub nspwDct(ByRef Src() As Short, ByRef Dst() As Short, ByVal lenn As Integer, ByVal FLAGS As Integer)
        nspwDctP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
    End Sub

    ''' <summary>
    ''' The taps go with an explicit count tapsLenn, and tapStPtr is ByRef, so whatever the callee
    ''' writes into the structure lands in the caller's variable.
    ''' </summary>
    Public Sub nspsFirlInit(ByRef taps() As Single, ByVal tapsLenn As Integer, ByRef tapStPtr As NSPFirTapState)
        nspsFirlInitP(taps(LBound(taps)), tapsLenn, tapStPtr)
    End Sub

    ''' <summary>
    ''' The four extra integers, upFactor, upPhase, downFactor and downPhase, pass through unchanged
    ''' between tapsLenn and the state.
    ''' </summary>
    Public Sub nspsFirlInitMr(ByRef taps() As Single, ByVal tapsLenn As Integer, ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPFirTapState)
        nspsFirlInitMrP(taps(LBound(taps)), tapsLenn, upFactor, upPhase, downFactor, downPhase, tapStPtr)
    End Sub

    ''' <summary>
    ''' The state comes first here, and the tap state is handed in alongside the delay buffer and
    ''' the delay state, so a call needs an NSPFirTapState value ready to pass.
    ''' </summary>
    Public Sub nspsFirlInitDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyl() As Single, ByRef dlyStPtr As NSPFirDlyState)
        nspsFirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
    End Sub

    ''' <summary>
    ''' SCplx taps counterpart of nspsFirlInit.
    ''' </summary>
    Public Sub nspcFirlInit(ByRef taps() As SCplx, ByVal tapsLenn As Integer, ByRef tapStPtr As NSPFirTapState)
        nspcFirlInitP(taps(LBound(taps)), tapsLenn, tapStPtr)
    End Sub

    Public Sub nspcFirlInitMr(ByRef taps() As SCplx, ByVal tapsLenn As Integer, ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPFirTapState)
        nspcFirlInitMrP(taps(LBound(taps)), tapsLenn, upFactor, upPhase, downFactor, downPhase, tapStPtr)
    End Sub

    ''' <summary>
    ''' SCplx delay buffer form, with the same state-first argument order as nspsFirlInitDlyl.
    ''' </summary>
    Public Sub nspcFirlInitDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyl() As SCplx, ByRef dlyStPtr As NSPFirDlyState)
        nspcFirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
    End Sub

    Public Sub nspdFirlInit(ByRef taps() As Double, ByVal tapsLenn As Integer, ByRef tapStPtr As NSPFirTapState)
        nspdFirlInitP(taps(LBound(taps)), tapsLenn, tapStPtr)
    End Sub

    Public Sub nspdFirlInitMr(ByRef taps() As Double, ByVal tapsLenn As Integer, ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPFirTapState)
        nspdFirlInitMrP(taps(LBound(taps)), tapsLenn, upFactor, upPhase, downFactor, downPhase, tapStPtr)
    End Sub

    Public Sub nspdFirlInitDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyl() As Double, ByRef dlyStPtr As NSPFirDlyState)
        nspdFirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
    End Sub

    Public Sub nspzFirlInit(ByRef taps() As DCplx, ByVal tapsLenn As Integer, ByRef tapStPtr As NSPFirTapState)
        nspzFirlInitP(taps(LBound(taps)), tapsLenn, tapStPtr)
    End Sub

    Public Sub nspzFirlInitMr(ByRef taps() As DCplx, ByVal tapsLenn As Integer, ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPFirTapState)
        nspzFirlInitMrP(taps(LBound(taps)), tapsLenn, upFactor, upPhase, downFactor, downPhase, tapStPtr)
    End Sub

    Public Sub nspzFirlInitDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyl() As DCplx, ByRef dlyStPtr As NSPFirDlyState)
        nspzFirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
    End Sub

    Public Sub nspwFirlInit(ByRef taps() As Short, ByVal tapsLenn As Integer, ByRef tapStPtr As NSPFirTapState)
        nspwFirlInitP(taps(LBound(taps)), tapsLenn, tapStPtr)
    End Sub

    Public Sub nspwFirlInitMr(ByRef taps() As Short, ByVal tapsLenn As Integer, ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPFirTapState)
        nspwFirlInitMrP(taps(LBound(taps)), tapsLenn, upFactor, upPhase, downFactor, downPhase, tapStPtr)
    End Sub

    Public Sub nspwFirlInitDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyl() As Short, ByRef dlyStPtr As NSPFirDlyState)
        nspwFirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
    End Sub

    ''' <summary>
    ''' Block form: both states come first, then input and output arrays reduced to first elements,
    ''' and numIters is the only count forwarded.
    ''' </summary>
    Public Sub nspsbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As Single, ByRef OutSamps() As Single, ByVal numIters As Integer)
        nspsbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    ''' <summary>
    ''' Single-sample form: samp is a structure rather than an array, and the callee's result comes
    ''' back as a function value instead of through an output array.
    ''' </summary>
    Public Function nspcFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef samp As SCplx) As SCplx
        Dim ReturnValue As SCplx
        ' samp is split into samp.re and samp.im and passed as two separate arguments rather than
        ' as one SCplx; the returned value is kept in ReturnValue and then assigned to the
        ' function name.
        ReturnValue = nspcFirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
        nspcFirl = ReturnValue
    End Function

    Public Sub nspcbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
        nspcbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    ''' <summary>
    ''' Mixed types: the input is Single and the output is SCplx, so the two arrays hold differently
    ''' sized elements.
    ''' </summary>
    Public Sub nspscbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As Single, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
        nspscbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    Public Function nspcsFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef samp As SCplx) As SCplx
        Dim ReturnValue As SCplx
        ' Same splitting of samp into re and im as in nspcFirl, forwarded to nspcsFirlP.
        ReturnValue = nspcsFirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
        nspcsFirl = ReturnValue
    End Function

    Public Sub nspcsbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
        nspcsbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    Public Sub nspdbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As Double, ByRef OutSamps() As Double, ByVal numIters As Integer)
        nspdbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    Public Function nspzFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef samp As DCplx) As DCplx
        Dim ReturnValue As DCplx
        ' DCplx form: the Double parts samp.re and samp.im are passed separately, and the result
        ' is returned as DCplx.
        ReturnValue = nspzFirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
        nspzFirl = ReturnValue
    End Function

    Public Sub nspzbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
        nspzbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    ''' <summary>
    ''' Double input and DCplx output, mirroring nspscbFirl for the Double types.
    ''' </summary>
    Public Sub nspdzbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As Double, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
        nspdzbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    Public Function nspzdFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef samp As DCplx) As DCplx
        Dim ReturnValue As DCplx
        ' Splits a DCplx sample the same way as nspzFirl and returns the callee's DCplx result.
        ReturnValue = nspzdFirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
        nspzdFirl = ReturnValue
    End Function

    Public Sub nspzdbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
        nspzdbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub

    ''' <summary>
    ''' The Short block form appends ScaleMode and a ByRef ScaleFactor after numIters.
    ''' </summary>
    Public Sub nspwbFirl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef inSamps() As Short, ByRef OutSamps() As Short, ByVal numIters As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwbFirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters, ScaleMode, ScaleFactor)
    End Sub

    ''' <summary>
    ''' No count accompanies outTaps, so this wrapper does not limit how many elements the callee
    ''' writes starting at the first one.
    ''' </summary>
    Public Sub nspsFirlGetTaps(ByRef tapStPtr As NSPFirTapState, ByRef outTaps() As Single)
        nspsFirlGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub

    ''' <summary>
    ''' The argument order is the reverse of GetTaps: the array comes first and the state second.
    ''' </summary>
    Public Sub nspsFirlSetTaps(ByRef inTaps() As Single, ByRef tapStPtr As NSPFirTapState)
        nspsFirlSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub

    Public Sub nspcFirlGetTaps(ByRef tapStPtr As NSPFirTapState, ByRef outTaps() As SCplx)
        nspcFirlGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub

    Public Sub nspcFirlSetTaps(ByRef inTaps() As SCplx, ByRef tapStPtr As NSPFirTapState)
        nspcFirlSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub

    Public Sub nspdFirlGetTaps(ByRef tapStPtr As NSPFirTapState, ByRef outTaps() As Double)
        nspdFirlGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub

    Public Sub nspdFirlSetTaps(ByRef inTaps() As Double, ByRef tapStPtr As NSPFirTapState)
        nspdFirlSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub

    ''' <summary>
    ''' DCplx counterpart of the GetTaps wrappers, again without any element count.
    ''' </summary>
    Public Sub nspzFirlGetTaps(ByRef tapStPtr As NSPFirTapState, ByRef outTaps() As DCplx)
        nspzFirlGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub

    ''' <summary>
    ''' DCplx counterpart of nspsFirlSetTaps, forwarding the first tap element and then the state.
    ''' </summary>
    Public Sub nspzFirlSetTaps(ByRef inTaps() As DCplx, ByRef tapStPtr As NSPFirTapState)
        nspzFirlSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub

End Module
