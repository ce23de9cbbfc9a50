' Wraps a family of vector routines, each ending in P, so that callers can pass whole arrays
' instead of a first element. Every wrapper takes each array's element at LBound, passes it by
' reference together with the length and other arguments, and returns the callee's result
' unchanged. A callee that takes a pointer therefore sees the array's storage starting at its
' lowest index. No wrapper checks N against the array size, so each array must already hold at
' least N elements from LBound onward. The wrappers share no state, so they can be called in any
' order.
Partial Module modSPL2VB

#Region " Basic Statistics Functions "
    'short     nspwMaxExt     (const Ipp16s*  pSrc, int nLen, int *  pIndex                 );

    Public Function nspwMaxExt(ByRef Vec() As Short, ByVal N As Integer, ByRef Index As Integer) As Short
        ' Index is passed ByRef through both this wrapper and the callee, so anything the callee
        ' writes lands in the caller's own variable; pass a plain variable, not an expression, to
        ' see it.
        nspwMaxExt = nspwMaxExtP(Vec(LBound(Vec)), N, Index)
    End Function

    'void      nspsMin        (const Ipp32f*  pSrc, int nLen,        Ipp32f*   pMin         );
    'void      nspdMin        (const Ipp64f*  pSrc, int nLen,        Ipp64f*   pMin         );
    'void      nspwMin        (const Ipp16s*  pSrc, int nLen,        Ipp16s*   pMin         );
    Public Function nspsMin(ByRef vec() As Single, ByVal n As Integer) As Single
        ' For Dim v(9) As Single, LBound(v) is 0, so v(0) is passed and n may be at most 10; a
        ' zero-length array throws on the indexing before the callee runs.
        nspsMin = nspsMinP(vec(LBound(vec)), n)
    End Function

    Public Function nspdMin(ByRef vec() As Double, ByVal n As Integer) As Double
        ' Same pattern as the Single version, with Double elements and a Double result, returned
        ' as the callee gives it.
        nspdMin = nspdMinP(vec(LBound(vec)), n)
    End Function

    Public Function nspwMin(ByRef vec() As Short, ByVal n As Integer) As Short
        ' Short input yields a Short result, so the minimum is returned in the element's own type
        ' with no widening.
        nspwMin = nspwMinP(vec(LBound(vec)), n)
    End Function

    Public Function nspsMinExt(ByRef Vec() As Single, ByVal N As Integer, ByRef Index As Integer) As Single
        ' The minimum comes back as the return value, while its position comes back only through
        ' the ByRef Index argument.
        nspsMinExt = nspsMinExtP(Vec(LBound(Vec)), N, Index)
    End Function

    Public Function nspdMinExt(ByRef Vec() As Double, ByVal N As Integer, ByRef Index As Integer) As Double
        ' Double counterpart of nspsMinExt; Index again reaches the caller's variable because it
        ' stays ByRef through both calls.
        nspdMinExt = nspdMinExtP(Vec(LBound(Vec)), N, Index)
    End Function

    'short     nspwMinExt     (const Ipp16s*  pSrc, int nLen, int *  pIndex                 );
    Public Function nspwMinExt(ByRef Vec() As Short, ByVal N As Integer, ByRef Index As Integer) As Short
        ' Short counterpart; the value is returned as Short and the position arrives through the
        ' Integer Index.
        nspwMinExt = nspwMinExtP(Vec(LBound(Vec)), N, Index)
    End Function

#End Region
#Region " Basic Sum Functions "
    Public Function nspsSum(ByRef src() As Single, ByVal n As Integer) As Single
        ' n is passed as given and is not compared with src's length, so a larger n than the array
        ' holds is not caught here.
        nspsSum = nspsSumP(src(LBound(src)), n)
    End Function

    'void      nspdSum        (const Ipp64f*  pSrc, int nLen,        Ipp64f*  pSum          );
    Public Function nspdSum(ByRef src() As Double, ByVal n As Integer) As Double
        ' The Double sum is the callee's return value, handed back unchanged.
        nspdSum = nspdSumP(src(LBound(src)), n)
    End Function

    Public Function nspwSum(ByRef src() As Short, ByVal n As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer) As Integer
        ' Unlike the Single and Double sums, this one returns Integer from Short input and takes
        ' ScaleMode by value; ScaleFactor is ByRef, so a value the callee writes reaches the
        ' caller.
        nspwSum = nspwSumP(src(LBound(src)), n, ScaleMode, ScaleFactor)
    End Function

    Public Function nspcSum(ByRef src() As SCplx, ByVal N As Integer, ByRef Sum() As SCplx) As Integer
        ' Here the result travels through Sum's first element, which is passed by reference so the
        ' callee can write into it; the Integer return is passed through as the callee gives it.
        nspcSum = nspcSumP(src(LBound(src)), N, Sum(LBound(Sum)))
    End Function

    Public Function nspzSum(ByRef src() As DCplx, ByVal N As Integer, ByRef Sum() As DCplx) As Integer
        ' Double-complex counterpart of nspcSum; Sum needs at least one element, or the indexing
        ' throws before the call.
        nspzSum = nspzSumP(src(LBound(src)), N, Sum(LBound(Sum)))
    End Function

    Public Function nspvSum(ByRef src() As WCplx, ByVal N As Integer, ByRef Sum() As ICplx, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer) As Integer
        ' The source uses WCplx elements but the sum goes into an ICplx array, so the destination
        ' element type differs from the source type; ScaleFactor is returned by reference.
        nspvSum = nspvSumP(src(LBound(src)), N, Sum(LBound(Sum)), ScaleMode, ScaleFactor)
    End Function


#End Region

#Region " Basic Mean Functions "
    Public Function nspsMean(ByRef Vec() As Single, ByVal N As Integer) As Single
        ' The mean is returned in the same element type as the input, Single here.
        nspsMean = nspsMeanP(Vec(LBound(Vec)), N)
    End Function

    'void      nspdMean       (const Ipp64f*  pSrc, int nLen,        Ipp64f*  pMean         );
    Public Function nspdMean(ByRef Vec() As Double, ByVal N As Integer) As Double
        ' Double counterpart of nspsMean, with the result passed straight back.
        nspdMean = nspdMeanP(Vec(LBound(Vec)), N)
    End Function

    Public Function nspwMean(ByRef Vec() As Short, ByVal N As Integer) As Short
        ' For Short input the mean is also returned as Short, and no scaling arguments are passed,
        ' unlike nspwSum and nspwStdDev.
        nspwMean = nspwMeanP(Vec(LBound(Vec)), N)
    End Function

#End Region
#Region " Basic StdDev functions "
    Public Function nspsStdDev(ByRef Vec() As Single, ByVal N As Integer) As Single
        ' Takes the same argument shape as the Single mean: one array and a length, with the
        ' result as the return value.
        nspsStdDev = nspsStdDevP(Vec(LBound(Vec)), N)
    End Function

    'void      nspdStdDev     (const Ipp64f*  pSrc, int nLen,        Ipp64f*  pStdDev       );
    'short     nspwStdDev     (const Ipp16s*  pSrc, int nLen, int    ScaleMode, int *  pScaleFactor );

    Public Function nspdStdDev(ByRef Vec() As Double, ByVal N As Integer) As Double
        ' Double counterpart; N must not exceed the elements present from LBound.
        nspdStdDev = nspdStdDevP(Vec(LBound(Vec)), N)
    End Function

    Public Function nspwStdDev(ByRef Vec() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer) As Short
        ' The Short version adds ScaleMode (by value) and ScaleFactor (by reference), the same
        ' pair used by nspwSum.
        nspwStdDev = nspwStdDevP(Vec(LBound(Vec)), N, ScaleMode, ScaleFactor)
    End Function

#End Region

#Region " Vector Norms Functions "
    'Compute norm of complex vector
    Public Function nspsNorm(ByRef SrcA() As Single, ByRef SrcB() As Single, ByVal N As Integer, ByVal Flag As Integer) As Single
        ' Two arrays are passed, each from its own LBound, so both must hold at least N elements;
        ' Flag goes through by value.
        nspsNorm = nspsNormP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag)
    End Function

    Public Function nspcNorm(ByRef SrcA() As SCplx, ByRef SrcB() As SCplx, ByVal N As Integer, ByVal Flag As Integer) As Single
        ' SCplx inputs still give a Single result, so the return is a real value even for complex
        ' vectors.
        nspcNorm = nspcNormP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag)
    End Function

    Public Function nspdNorm(ByRef SrcA() As Double, ByRef SrcB() As Double, ByVal N As Integer, ByVal Flag As Integer) As Double
        ' Double counterpart of nspsNorm, returning Double.
        nspdNorm = nspdNormP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag)
    End Function

    Public Function nspzNorm(ByRef SrcA() As DCplx, ByRef SrcB() As DCplx, ByVal N As Integer, ByVal Flag As Integer) As Double
        ' DCplx inputs with a Double return, following the same real-result pattern as nspcNorm.
        nspzNorm = nspzNormP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag)
    End Function

    Public Function nspwNorm(ByRef SrcA() As Short, ByRef SrcB() As Short, ByVal N As Integer, ByVal Flag As Integer) As Single
        ' Short inputs are returned as Single, so the result is not limited to the 16-bit range.
        nspwNorm = nspwNormP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag)
    End Function

    Public Function nspvNorm(ByRef SrcA() As WCplx, ByRef SrcB() As WCplx, ByVal N As Integer, ByVal Flag As Integer) As Single
        ' WCplx inputs also return Single, matching nspwNorm.
        nspvNorm = nspvNormP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag)
    End Function

    Public Function nspwNormExt(ByRef SrcA() As Short, ByRef SrcB() As Short, ByVal N As Integer, ByVal Flag As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer) As Integer
        ' The Ext form returns Integer instead of Single and adds ScaleMode and a ByRef
        ' ScaleFactor, which the caller should read after the call.
        nspwNormExt = nspwNormExtP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag, ScaleMode, ScaleFactor)
    End Function

    Public Function nspvNormExt(ByRef SrcA() As WCplx, ByRef SrcB() As WCplx, ByVal N As Integer, ByVal Flag As Integer, _
        ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer) As Integer
        ' WCplx counterpart of nspwNormExt; the continued parameter list only splits the
        ' declaration and changes nothing.
        nspvNormExt = nspvNormExtP(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), N, Flag, ScaleMode, ScaleFactor)
    End Function
#End Region

#Region " Complex Vector Conjugate "
    'Complex vector conjugate inplace
    Public Sub nspcbConj1(ByRef Vec() As SCplx, ByVal N As Integer)
        ' A single array is passed, so any change the callee makes to it shows up in the caller's
        ' array.
        Call nspcbConj1P(Vec(LBound(Vec)), N)
    End Sub

    Public Sub nspzbConj1(ByRef Vec() As DCplx, ByVal N As Integer)
        ' DCplx counterpart of nspcbConj1, with the same single-array shape.
        Call nspzbConj1P(Vec(LBound(Vec)), N)
    End Sub

    Public Sub nspvbConj1(ByRef Vec() As WCplx, ByVal N As Integer)
        ' WCplx counterpart of nspcbConj1, with the same single-array shape.
        Call nspvbConj1P(Vec(LBound(Vec)), N)
    End Sub

    Public Sub nspcbConj2(ByRef Src() As SCplx, ByRef Dst() As SCplx, ByVal N As Integer)
        ' The two-argument form separates Src and Dst, each passed from its own LBound; Dst must
        ' hold at least N elements.
        Call nspcbConj2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspzbConj2(ByRef Src() As DCplx, ByRef Dst() As DCplx, ByVal N As Integer)
        ' DCplx counterpart; Src and Dst use the same element type.
        Call nspzbConj2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspvbConj2(ByRef Src() As WCplx, ByRef Dst() As WCplx, ByVal N As Integer)
        ' WCplx counterpart of nspcbConj2.
        Call nspvbConj2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub
#End Region

#Region " Complex Vector ConjExtend "
    'Complex vector conjugate extend inplace
    Public Sub nspcbConjExtend1(ByRef Vec() As SCplx, ByVal N As Integer)
        ' Same single-array shape as nspcbConj1; N is passed unchanged, and the callee alone
        ' decides how many of Vec's elements it uses.
        Call nspcbConjExtend1P(Vec(LBound(Vec)), N)
    End Sub
    Public Sub nspzbConjExtend1(ByRef Vec() As DCplx, ByVal N As Integer)
        ' DCplx counterpart of nspcbConjExtend1.
        Call nspzbConjExtend1P(Vec(LBound(Vec)), N)
    End Sub
    Public Sub nspvbConjExtend1(ByRef Vec() As WCplx, ByVal N As Integer)
        ' WCplx counterpart of nspcbConjExtend1.
        Call nspvbConjExtend1P(Vec(LBound(Vec)), N)
    End Sub

    'Complex vector conjugate extend
    Public Sub nspcbConjExtend2(ByRef Src() As SCplx, ByRef Dst() As SCplx, ByVal N As Integer)
        ' Src and Dst are passed separately, so Dst must be sized for whatever the callee writes
        ' from its LBound on.
        Call nspcbConjExtend2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspzbConjExtend2(ByRef Src() As DCplx, ByRef Dst() As DCplx, ByVal N As Integer)
        ' DCplx counterpart of nspcbConjExtend2.
        Call nspzbConjExtend2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspvbConjExtend2(ByRef Src() As WCplx, ByRef Dst() As WCplx, ByVal N As Integer)
        ' WCplx counterpart of nspcbConjExtend2.
        Call nspvbConjExtend2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub
#End Region

#Region " Complex Vector ConjFlip "
    Public Sub nspcbConjFlip2(ByRef Src() As SCplx, ByRef Dst() As SCplx, ByVal N As Integer)
        ' Only a two-array form exists in this region, so source and destination are always
        ' distinct arguments here.
        Call nspcbConjFlip2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspzbConjFlip2(ByRef Src() As DCplx, ByRef Dst() As DCplx, ByVal N As Integer)
        ' DCplx counterpart of nspcbConjFlip2.
        Call nspzbConjFlip2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspvbConjFlip2(ByRef Src() As WCplx, ByRef Dst() As WCplx, ByVal N As Integer)
        ' WCplx counterpart of nspcbConjFlip2.
        Call nspvbConjFlip2P(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub
#End Region

#Region " VectorResize Functions "
    Public Sub nspsUpSample(ByRef Src() As Single, ByVal SrcLen As Integer, _
ByRef Dst() As Single, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' DstLen and phase are ByRef all the way to the callee, so updates to them reach the
        ' caller's variables; factor and SrcLen are by value.
        Call nspsUpSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspcUpSample(ByRef Src() As SCplx, ByVal SrcLen As Integer, _
ByRef Dst() As SCplx, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' SCplx counterpart; Dst is passed from LBound and must hold the callee's output.
        Call nspcUpSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspdUpSample(ByRef Src() As Double, ByVal SrcLen As Integer, _
ByRef Dst() As Double, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' Double counterpart; the same in/out split applies to DstLen and phase.
        Call nspdUpSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspzUpSample(ByRef Src() As DCplx, ByVal SrcLen As Integer, _
ByRef Dst() As DCplx, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' DCplx counterpart of nspsUpSample.
        Call nspzUpSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspwUpSample(ByRef Src() As Short, ByVal SrcLen As Integer, _
ByRef Dst() As Short, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' Short counterpart; no scaling arguments are taken, unlike the Short sum and norm
        ' wrappers.
        Call nspwUpSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspvUpSample(ByRef Src() As WCplx, ByVal SrcLen As Integer, _
ByRef Dst() As WCplx, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' WCplx counterpart of nspsUpSample.
        Call nspvUpSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspsDownSample(ByRef Src() As Single, ByVal SrcLen As Integer, _
ByRef Dst() As Single, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' The argument shape matches the UpSample wrappers exactly, including ByRef DstLen and
        ' phase.
        Call nspsDownSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspcDownSample(ByRef Src() As SCplx, ByVal SrcLen As Integer, _
ByRef Dst() As SCplx, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' SCplx counterpart of nspsDownSample.
        Call nspcDownSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspdDownSample(ByRef Src() As Double, ByVal SrcLen As Integer, _
ByRef Dst() As Double, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' Double counterpart of nspsDownSample.
        Call nspdDownSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspzDownSample(ByRef Src() As DCplx, ByVal SrcLen As Integer, _
ByRef Dst() As DCplx, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' DCplx counterpart of nspsDownSample.
        Call nspzDownSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspwDownSample(ByRef Src() As Short, ByVal SrcLen As Integer, _
ByRef Dst() As Short, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' Short counterpart of nspsDownSample.
        Call nspwDownSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub

    Public Sub nspvDownSample(ByRef Src() As WCplx, ByVal SrcLen As Integer, _
ByRef Dst() As WCplx, ByRef DstLen As Integer, _
ByVal factor As Integer, ByRef phase As Integer)
        ' WCplx counterpart of nspsDownSample.
        Call nspvDownSampleP(Src(LBound(Src)), SrcLen, Dst(LBound(Dst)), DstLen, factor, phase)
    End Sub
#End Region

#Region " Vector Correlation Functions "
    Public Sub nspsAutoCorr(ByRef Src() As Single, ByVal lenn As Integer, ByRef Dst() As Single, ByVal nLags As Integer, ByVal Flag As Integer)
        ' lenn is the source length and nLags is passed separately, so Dst is sized by the caller
        ' for nLags rather than by lenn.
        Call nspsAutoCorrP(Src(LBound(Src)), lenn, Dst(LBound(Dst)), nLags, Flag)
    End Sub

    Public Sub nspcAutoCorr(ByRef Src() As SCplx, ByVal lenn As Integer, ByRef Dst() As SCplx, ByVal nLags As Integer, ByVal Flag As Integer)
        ' SCplx counterpart; Src and Dst share the same element type.
        Call nspcAutoCorrP(Src(LBound(Src)), lenn, Dst(LBound(Dst)), nLags, Flag)
    End Sub

    Public Sub nspdAutoCorr(ByRef Src() As Double, ByVal lenn As Integer, ByRef Dst() As Double, ByVal nLags As Integer, ByVal Flag As Integer)
        ' Double counterpart of nspsAutoCorr.
        Call nspdAutoCorrP(Src(LBound(Src)), lenn, Dst(LBound(Dst)), nLags, Flag)
    End Sub

    Public Sub nspzAutoCorr(ByRef Src() As DCplx, ByVal lenn As Integer, ByRef Dst() As DCplx, ByVal nLags As Integer, ByVal Flag As Integer)
        ' DCplx counterpart of nspsAutoCorr.
        Call nspzAutoCorrP(Src(LBound(Src)), lenn, Dst(LBound(Dst)), nLags, Flag)
    End Sub

    Public Sub nspwAutoCorr(ByRef Src() As Short, ByVal lenn As Integer, ByRef Dst() As Short, ByVal nLags As Integer, ByVal Flag As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        ' The Short form adds ScaleMode and a ByRef ScaleFactor after Flag, so argument order
        ' matters when calling it.
        Call nspwAutoCorrP(Src(LBound(Src)), lenn, Dst(LBound(Dst)), nLags, Flag, ScaleMode, ScaleFactor)
    End Sub

    Public Sub nspvAutoCorr(ByRef Src() As WCplx, ByVal lenn As Integer, ByRef Dst() As WCplx, ByVal nLags As Integer, ByVal Flag As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        ' WCplx counterpart of nspwAutoCorr, with the same scaling pair.
        Call nspvAutoCorrP(Src(LBound(Src)), lenn, Dst(LBound(Dst)), nLags, Flag, ScaleMode, ScaleFactor)
    End Sub

    'The functions nspsCrossCorr, nspdCrossCorr, and nspwCrossCorr return the cross correlation of two vectors.
    Public Sub nspsCrossCorr( _
        ByRef SrcA() As Single, ByVal LennA As Integer, _
        ByRef SrcB() As Single, ByVal LennB As Integer, _
        ByRef Dst() As Single, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' Each source has its own length, LennA and LennB, and the lag range is given as LoLag and
        ' HiLag; all go through unchanged.
        Call nspsCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub

    Public Sub nspcCrossCorr( _
        ByRef SrcA() As SCplx, ByVal LennA As Integer, _
        ByRef SrcB() As SCplx, ByVal LennB As Integer, _
        ByRef Dst() As SCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' SCplx counterpart; both inputs and the output are complex.
        Call nspcCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub

    Public Sub nspscCrossCorr( _
        ByRef SrcA() As Single, ByVal LennA As Integer, _
        ByRef SrcB() As SCplx, ByVal LennB As Integer, _
        ByRef Dst() As SCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' Mixed form: SrcA is real Single, SrcB is SCplx and the output is SCplx.
        Call nspscCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub

    Public Sub nspcsCrossCorr( _
        ByRef SrcA() As SCplx, ByVal LennA As Integer, _
        ByRef SrcB() As Single, ByVal LennB As Integer, _
        ByRef Dst() As SCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' Mirror of nspscCrossCorr, with the complex array first and the real one second.
        Call nspcsCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub

    Public Sub nspdCrossCorr( _
        ByRef SrcA() As Double, ByVal LennA As Integer, _
        ByRef SrcB() As Double, ByVal LennB As Integer, _
        ByRef Dst() As Double, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' Double counterpart of nspsCrossCorr.
        Call nspdCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub

    'The functions nspzCrossCorr, nspdzCrossCorr, nspzdCrossCorr, nspwCrossCorr, nspvCrossCorr, nspwvCrossCorr and nspvwCrossCorr
    ' return the cross correlation of two vectors.
    Public Sub nspzCrossCorr( _
        ByRef SrcA() As DCplx, ByVal LennA As Integer, _
        ByRef SrcB() As DCplx, ByVal LennB As Integer, _
        ByRef Dst() As DCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' DCplx counterpart of nspsCrossCorr.
        Call nspzCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub


    Public Sub nspdzCrossCorr( _
        ByRef SrcA() As Double, ByVal LennA As Integer, _
        ByRef SrcB() As DCplx, ByVal LennB As Integer, _
        ByRef Dst() As DCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' Mixed Double and DCplx form with the real input first; the output is complex.
        Call nspdzCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub


    Public Sub nspzdCrossCorr( _
        ByRef SrcA() As DCplx, ByVal LennA As Integer, _
        ByRef SrcB() As Double, ByVal LennB As Integer, _
        ByRef Dst() As DCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer _
        )
        ' Mirror of nspdzCrossCorr, with the complex input first.
        Call nspzdCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag)
    End Sub


    Public Sub nspwCrossCorr( _
        ByRef SrcA() As Short, ByVal LennA As Integer, _
        ByRef SrcB() As Short, ByVal LennB As Integer, _
        ByRef Dst() As Short, _
        ByVal LoLag As Integer, ByVal HiLag As Integer, _
        ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer _
        )
        ' The Short form appends ScaleMode and a ByRef ScaleFactor after the lag range.
        Call nspwCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag, ScaleMode, ScaleFactor)
    End Sub


    Public Sub nspvCrossCorr( _
        ByRef SrcA() As WCplx, ByVal LennA As Integer, _
        ByRef SrcB() As WCplx, ByVal LennB As Integer, _
        ByRef Dst() As WCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer, _
        ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer _
        )
        ' WCplx counterpart of nspwCrossCorr.
        Call nspvCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag, ScaleMode, ScaleFactor)
    End Sub

    Public Sub nspwvCrossCorr( _
        ByRef SrcA() As Short, ByVal LennA As Integer, _
        ByRef SrcB() As WCplx, ByVal LennB As Integer, _
        ByRef Dst() As WCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer, _
        ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer _
        )
        ' Mixed Short and WCplx inputs, with a WCplx output and the same scaling pair.
        Call nspwvCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag, ScaleMode, ScaleFactor)
    End Sub

    Public Sub nspvwCrossCorr( _
        ByRef SrcA() As WCplx, ByVal LennA As Integer, _
        ByRef SrcB() As Short, ByVal LennB As Integer, _
        ByRef Dst() As WCplx, _
        ByVal LoLag As Integer, ByVal HiLag As Integer, _
        ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer _
        )
        ' Mirror of nspwvCrossCorr, with the WCplx input first.
        Call nspvwCrossCorrP(SrcA(LBound(SrcA)), LennA, SrcB(LBound(SrcB)), LennB, Dst(LBound(Dst)), LoLag, HiLag, ScaleMode, ScaleFactor)
    End Sub
#End Region

#Region " RealToCplx "
    '"Conversions Functions" for IPP 6.2

    Public Sub nspcbReal(ByRef Src() As SCplx, ByRef Dst() As Single, ByVal N As Integer)
        ' Complex source, real destination of the matching precision: SCplx to Single.
        Call nspcbRealP(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspzbReal(ByRef Src() As DCplx, ByRef Dst() As Double, ByVal N As Integer)
        ' DCplx source with a Double destination.
        Call nspzbRealP(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspvbReal(ByRef Src() As WCplx, ByRef Dst() As Short, ByVal N As Integer)
        ' WCplx source with a Short destination.
        Call nspvbRealP(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspcbImag(ByRef Src() As SCplx, ByRef Dst() As Single, ByVal N As Integer)
        ' Same array shape as nspcbReal, SCplx in and Single out.
        Call nspcbImagP(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspzbImag(ByRef Src() As DCplx, ByRef Dst() As Double, ByVal N As Integer)
        ' DCplx source with a Double destination, as in nspzbReal.
        Call nspzbImagP(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspvbImag(ByRef Src() As WCplx, ByRef Dst() As Short, ByVal N As Integer)
        ' WCplx source with a Short destination, as in nspvbReal.
        Call nspvbImagP(Src(LBound(Src)), Dst(LBound(Dst)), N)
    End Sub

#End Region

#Region " Real To Cplx "
    'converting
    'Convert real to complex format
    Public Sub nspcb2RealToCplx(ByRef srcReal() As Single, ByRef srcImag() As Single, ByRef Dst() As SCplx, ByVal N As Integer)
        ' Two real arrays feed one complex destination, so srcReal, srcImag and Dst must each hold
        ' N elements from LBound.
        Call nspcb2RealToCplxP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspzb2RealToCplx(ByRef srcReal() As Double, ByRef srcImag() As Double, ByRef Dst() As DCplx, ByVal N As Integer)
        ' Double counterpart, filling a DCplx destination.
        Call nspzb2RealToCplxP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), Dst(LBound(Dst)), N)
    End Sub

    Public Sub nspvb2RealToCplx(ByRef srcReal() As Short, ByRef srcImag() As Short, ByRef Dst() As WCplx, ByVal N As Integer)
        ' Short counterpart, filling a WCplx destination.
        Call nspvb2RealToCplxP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), Dst(LBound(Dst)), N)
    End Sub

#End Region

#Region " CplxToReal "
    'converting
    Public Sub nspcbCplxTo2Real(ByRef Src() As SCplx, ByRef DstReal() As Single, ByRef DstImag() As Single, ByVal N As Integer)
        ' Only the SCplx version of this split is wrapped; it writes into two separate Single
        ' arrays, which each need N elements.
        Call nspcbCplxTo2RealP(Src(LBound(Src)), DstReal(LBound(DstReal)), DstImag(LBound(DstImag)), N)
    End Sub

#End Region

End Module
