' Forwards array-based calls to routines that take one element by reference plus a count, covering
' complex splitting, magnitude, phase, power spectrum, integer and fixed-point conversion, polar
' and Cartesian conversion, and mu-law and A-law companding. Each public Sub indexes every array
' it receives at that array's LBound, so the callee is handed the first element of each array and
' the wrappers do no arithmetic themselves. The letters after nsp follow the element types: c, z
' and v take SCplx, DCplx and WCplx arrays, and sbr, dbr and wbr take separate real and imaginary
' arrays of Single, Double and Short. The 8-, 16- and 32-bit conversions share the module-level
' wordSize, and each one writes it just before its call.
Option Strict Off
Option Explicit On

Partial Module modSPL2VB
	
	''' <summary>
	''' Src, DstReal and DstImag are each passed as their element at LBound, and N is forwarded as
	''' given. As a result, every array must hold at least N elements from that bound: with Dim
	''' a(9), LBound is 0, a(0) is passed, and N may be at most 10. An empty array fails on the
	''' index, and Nothing fails inside LBound, before the callee runs.
	''' </summary>
	Public Sub nspzbCplxTo2Real(ByRef Src() As DCplx, ByRef DstReal() As Double, ByRef DstImag() As Double, ByVal N As Integer)
		nspzbCplxTo2RealP(Src(LBound(Src)), DstReal(LBound(DstReal)), DstImag(LBound(DstImag)), N)
	End Sub
	''' <summary>
	''' This is the same shape as the DCplx version, but WCplx elements are paired with Short
	''' destination arrays.
	''' </summary>
	Public Sub nspvbCplxTo2Real(ByRef Src() As WCplx, ByRef DstReal() As Short, ByRef DstImag() As Short, ByVal N As Integer)
		nspvbCplxTo2RealP(Src(LBound(Src)), DstReal(LBound(DstReal)), DstImag(LBound(DstImag)), N)
	End Sub
	''' <summary>
	''' mag is passed from its first element alongside Src, so it needs at least N slots, one per
	''' complex input.
	''' </summary>
	Public Sub nspcbMag(ByRef Src() As SCplx, ByRef mag() As Single, ByVal N As Integer)
		nspcbMagP(Src(LBound(Src)), mag(LBound(mag)), N)
	End Sub
	Public Sub nspzbMag(ByRef Src() As DCplx, ByRef mag() As Double, ByVal N As Integer)
		nspzbMagP(Src(LBound(Src)), mag(LBound(mag)), N)
	End Sub
	''' <summary>
	''' ScaleMode goes by value, but ScaleFactor is ByRef and is handed on ByRef. Any value the
	''' callee stores in it therefore lands in the caller's variable.
	''' </summary>
	Public Sub nspvbMag(ByRef Src() As WCplx, ByRef mag() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		nspvbMagP(Src(LBound(Src)), mag(LBound(mag)), N, ScaleMode, ScaleFactor)
	End Sub
	''' <summary>
	''' Separate real and imaginary arrays are paired element by element from their lower bounds.
	''' Entry i of srcReal and entry i of srcImag must therefore describe the same sample, and both
	''' must cover N entries.
	''' </summary>
	Public Sub nspsbrMag(ByRef srcReal() As Single, ByRef srcImag() As Single, ByRef mag() As Single, ByVal N As Integer)
		nspsbrMagP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), mag(LBound(mag)), N)
	End Sub
	Public Sub nspdbrMag(ByRef srcReal() As Double, ByRef srcImag() As Double, ByRef mag() As Double, ByVal N As Integer)
		nspdbrMagP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), mag(LBound(mag)), N)
	End Sub
	''' <summary>
	''' This is the Short form of the split-array magnitude, carrying the same ScaleMode and ByRef
	''' ScaleFactor pair as the WCplx version.
	''' </summary>
	Public Sub nspwbrMag(ByRef srcReal() As Short, ByRef srcImag() As Short, ByRef mag() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		nspwbrMagP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), mag(LBound(mag)), N, ScaleMode, ScaleFactor)
	End Sub
	''' <summary>
	''' Phase wrappers follow the magnitude ones exactly, with phase taking the place of mag in the
	''' argument list.
	''' </summary>
	Public Sub nspcbPhase(ByRef Src() As SCplx, ByRef phase() As Single, ByVal N As Integer)
		nspcbPhaseP(Src(LBound(Src)), phase(LBound(phase)), N)
	End Sub
	Public Sub nspzbPhase(ByRef Src() As DCplx, ByRef phase() As Double, ByVal N As Integer)
		nspzbPhaseP(Src(LBound(Src)), phase(LBound(phase)), N)
	End Sub
	''' <summary>
	''' The WCplx phase call forwards ScaleMode and ScaleFactor in the same positions as nspvbMag.
	''' </summary>
	Public Sub nspvbPhase(ByRef Src() As WCplx, ByRef phase() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		nspvbPhaseP(Src(LBound(Src)), phase(LBound(phase)), N, ScaleMode, ScaleFactor)
	End Sub
	''' <summary>
	''' srcReal and srcImag must be aligned and each hold N values, as in nspsbrMag.
	''' </summary>
	Public Sub nspsbrPhase(ByRef srcReal() As Single, ByRef srcImag() As Single, ByRef phase() As Single, ByVal N As Integer)
		nspsbrPhaseP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), phase(LBound(phase)), N)
	End Sub
	Public Sub nspdbrPhase(ByRef srcReal() As Double, ByRef srcImag() As Double, ByRef phase() As Double, ByVal N As Integer)
		nspdbrPhaseP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), phase(LBound(phase)), N)
	End Sub
	''' <summary>
	''' The Short split-array phase variant passes ScaleFactor ByRef, so the caller's variable can
	''' be changed by the call.
	''' </summary>
	Public Sub nspwbrPhase(ByRef srcReal() As Short, ByRef srcImag() As Short, ByRef phase() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		nspwbrPhaseP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), phase(LBound(phase)), N, ScaleMode, ScaleFactor)
	End Sub
	''' <summary>
	''' Power-spectrum wrappers repeat the magnitude pattern, writing to Spectr with one entry per
	''' complex input.
	''' </summary>
	Public Sub nspcbPowerSpectr(ByRef Src() As SCplx, ByRef Spectr() As Single, ByVal N As Integer)
		nspcbPowerSpectrP(Src(LBound(Src)), Spectr(LBound(Spectr)), N)
	End Sub
	Public Sub nspzbPowerSpectr(ByRef Src() As DCplx, ByRef Spectr() As Double, ByVal N As Integer)
		nspzbPowerSpectrP(Src(LBound(Src)), Spectr(LBound(Spectr)), N)
	End Sub
	''' <summary>
	''' This variant keeps the ScaleMode and ByRef ScaleFactor pair, like every other WCplx routine
	''' here.
	''' </summary>
	Public Sub nspvbPowerSpectr(ByRef Src() As WCplx, ByRef Spectr() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		nspvbPowerSpectrP(Src(LBound(Src)), Spectr(LBound(Spectr)), N, ScaleMode, ScaleFactor)
	End Sub
	''' <summary>
	''' Single split-array power spectrum: Spectr, srcReal and srcImag all start at their own
	''' LBound.
	''' </summary>
	Public Sub nspsbrPowerSpectr(ByRef srcReal() As Single, ByRef srcImag() As Single, ByRef Spectr() As Single, ByVal N As Integer)
		nspsbrPowerSpectrP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), Spectr(LBound(Spectr)), N)
	End Sub
	Public Sub nspdbrPowerSpectr(ByRef srcReal() As Double, ByRef srcImag() As Double, ByRef Spectr() As Double, ByVal N As Integer)
		nspdbrPowerSpectrP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), Spectr(LBound(Spectr)), N)
	End Sub
	''' <summary>
	''' The Short split-array form forwards N, ScaleMode and ScaleFactor in that order after the
	''' three arrays.
	''' </summary>
	Public Sub nspwbrPowerSpectr(ByRef srcReal() As Short, ByRef srcImag() As Short, ByRef Spectr() As Short, ByVal N As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		nspwbrPowerSpectrP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), Spectr(LBound(Spectr)), N, ScaleMode, ScaleFactor)
	End Sub
	''' <summary>
	''' The 8-bit conversions write the literal 8 into the shared wordSize and then pass that
	''' variable to the callee. Because wordSize lives at module level, the value the callee sees is
	''' whatever this Sub just stored.
	''' </summary>
	Public Sub nspsbFloatToInt8(ByRef Src() As Single, ByRef Dst() As Byte, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspsbFloatToInt8P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' The 16-bit conversions store NSP_NoScale into wordSize rather than a literal, and the callee
	''' receives that constant's value.
	''' </summary>
	Public Sub nspsbFloatToInt16(ByRef Src() As Single, ByRef Dst() As Short, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspsbFloatToInt16P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' The 32-bit conversions store NSP_NoBitRev into wordSize before forwarding.
	''' </summary>
	Public Sub nspsbFloatToInt32(ByRef Src() As Single, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspsbFloatToInt32P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' Double sources use the same wordSize assignments as the Single ones: 8 for Byte, NSP_NoScale
	''' for Short, NSP_NoBitRev for Integer.
	''' </summary>
	Public Sub nspdbFloatToInt8(ByRef Src() As Double, ByRef Dst() As Byte, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspdbFloatToInt8P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' The destination is Short here, so wordSize gets NSP_NoScale, matching nspsbFloatToInt16.
	''' </summary>
	Public Sub nspdbFloatToInt16(ByRef Src() As Double, ByRef Dst() As Short, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspdbFloatToInt16P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' The destination is Integer, so wordSize gets NSP_NoBitRev, matching nspsbFloatToInt32.
	''' </summary>
	Public Sub nspdbFloatToInt32(ByRef Src() As Double, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspdbFloatToInt32P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' The integer-to-float direction mirrors the float-to-integer one. The integer array is now
	''' the source, and wordSize is set the same way, here 8 for a Byte source.
	''' </summary>
	Public Sub nspsbInt8ToFloat(ByRef Src() As Byte, ByRef Dst() As Single, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspsbInt8ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' A Short source is paired with NSP_NoScale in wordSize.
	''' </summary>
	Public Sub nspsbInt16ToFloat(ByRef Src() As Short, ByRef Dst() As Single, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspsbInt16ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' An Integer source is paired with NSP_NoBitRev in wordSize.
	''' </summary>
	Public Sub nspsbInt32ToFloat(ByRef Src() As Integer, ByRef Dst() As Single, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspsbInt32ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' These are the Double-destination counterparts of the three Single ones above, with identical
	''' wordSize choices.
	''' </summary>
	Public Sub nspdbInt8ToFloat(ByRef Src() As Byte, ByRef Dst() As Double, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspdbInt8ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	Public Sub nspdbInt16ToFloat(ByRef Src() As Short, ByRef Dst() As Double, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspdbInt16ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	Public Sub nspdbInt32ToFloat(ByRef Src() As Integer, ByRef Dst() As Double, ByVal lenn As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspdbInt32ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, FLAGS)
	End Sub
	''' <summary>
	''' The fixed-point conversions add fractBits, which is placed between wordSize and FLAGS in the
	''' forwarded call. Swapping those positions would pass a fraction-bit count where a word size
	''' is taken.
	''' </summary>
	Public Sub nspsbFloatToFix8(ByRef Src() As Single, ByRef Dst() As Byte, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspsbFloatToFix8P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	''' <summary>
	''' The 16-bit fixed-point form uses NSP_NoScale for wordSize, like the 16-bit integer form.
	''' </summary>
	Public Sub nspsbFloatToFix16(ByRef Src() As Single, ByRef Dst() As Short, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspsbFloatToFix16P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	''' <summary>
	''' The 32-bit fixed-point form uses NSP_NoBitRev for wordSize.
	''' </summary>
	Public Sub nspsbFloatToFix32(ByRef Src() As Single, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspsbFloatToFix32P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	''' <summary>
	''' Double-source fixed-point conversions repeat the Single ones, with Byte, Short and Integer
	''' destinations.
	''' </summary>
	Public Sub nspdbFloatToFix8(ByRef Src() As Double, ByRef Dst() As Byte, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspdbFloatToFix8P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	Public Sub nspdbFloatToFix16(ByRef Src() As Double, ByRef Dst() As Short, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspdbFloatToFix16P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	Public Sub nspdbFloatToFix32(ByRef Src() As Double, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspdbFloatToFix32P(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	''' <summary>
	''' Fixed-to-float reverses the direction but keeps the same argument order: lenn, wordSize,
	''' fractBits, FLAGS.
	''' </summary>
	Public Sub nspsbFix8ToFloat(ByRef Src() As Byte, ByRef Dst() As Single, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspsbFix8ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	Public Sub nspsbFix16ToFloat(ByRef Src() As Short, ByRef Dst() As Single, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspsbFix16ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	Public Sub nspsbFix32ToFloat(ByRef Src() As Integer, ByRef Dst() As Single, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspsbFix32ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	''' <summary>
	''' These are the Double-destination fixed-to-float wrappers, using the same wordSize per source
	''' width.
	''' </summary>
	Public Sub nspdbFix8ToFloat(ByRef Src() As Byte, ByRef Dst() As Double, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = 8
		nspdbFix8ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	Public Sub nspdbFix16ToFloat(ByRef Src() As Short, ByRef Dst() As Double, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoScale
		nspdbFix16ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	Public Sub nspdbFix32ToFloat(ByRef Src() As Integer, ByRef Dst() As Double, ByVal lenn As Integer, ByVal fractBits As Integer, ByVal FLAGS As Integer)
		wordSize = NSP_NoBitRev
		nspdbFix32ToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, wordSize, fractBits, FLAGS)
	End Sub
	''' <summary>
	''' The S31 conversions take neither wordSize nor fractBits and leave the shared wordSize
	''' untouched. Only lenn and FLAGS are forwarded after the arrays.
	''' </summary>
	Public Sub nspsbFloatToS31Fix(ByRef Src() As Single, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspsbFloatToS31FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	Public Sub nspdbFloatToS31Fix(ByRef Src() As Double, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspdbFloatToS31FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	''' <summary>
	''' The S31-to-float direction forwards no FLAGS, only the two arrays and lenn.
	''' </summary>
	Public Sub nspsbS31FixToFloat(ByRef Src() As Integer, ByRef Dst() As Single, ByVal lenn As Integer)
		nspsbS31FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	Public Sub nspdbS31FixToFloat(ByRef Src() As Integer, ByRef Dst() As Double, ByVal lenn As Integer)
		nspdbS31FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' S1516 follows the same two-way pattern as S31 and also uses Integer arrays on the
	''' fixed-point side.
	''' </summary>
	Public Sub nspsbFloatToS1516Fix(ByRef Src() As Single, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspsbFloatToS1516FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	Public Sub nspdbFloatToS1516Fix(ByRef Src() As Double, ByRef Dst() As Integer, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspdbFloatToS1516FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	Public Sub nspsbS1516FixToFloat(ByRef Src() As Integer, ByRef Dst() As Single, ByVal lenn As Integer)
		nspsbS1516FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	Public Sub nspdbS1516FixToFloat(ByRef Src() As Integer, ByRef Dst() As Double, ByVal lenn As Integer)
		nspdbS1516FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' The S15 conversions use Short arrays on the fixed-point side.
	''' </summary>
	Public Sub nspsbFloatToS15Fix(ByRef Src() As Single, ByRef Dst() As Short, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspsbFloatToS15FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	Public Sub nspdbFloatToS15Fix(ByRef Src() As Double, ByRef Dst() As Short, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspdbFloatToS15FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	''' <summary>
	''' S15-to-float takes only lenn after the arrays, like the other fixed-to-float forms without
	''' FLAGS.
	''' </summary>
	Public Sub nspsbS15FixToFloat(ByRef Src() As Short, ByRef Dst() As Single, ByVal lenn As Integer)
		nspsbS15FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	Public Sub nspdbS15FixToFloat(ByRef Src() As Short, ByRef Dst() As Double, ByVal lenn As Integer)
		nspdbS15FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' The S7 conversions use Byte arrays on the fixed-point side.
	''' </summary>
	Public Sub nspsbFloatToS7Fix(ByRef Src() As Single, ByRef Dst() As Byte, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspsbFloatToS7FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	Public Sub nspdbFloatToS7Fix(ByRef Src() As Double, ByRef Dst() As Byte, ByVal lenn As Integer, ByVal FLAGS As Integer)
		nspdbFloatToS7FixP(Src(LBound(Src)), Dst(LBound(Dst)), lenn, FLAGS)
	End Sub
	''' <summary>
	''' S7-to-float reads from a Byte array and forwards lenn only.
	''' </summary>
	Public Sub nspsbS7FixToFloat(ByRef Src() As Byte, ByRef Dst() As Single, ByVal lenn As Integer)
		nspsbS7FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	Public Sub nspdbS7FixToFloat(ByRef Src() As Byte, ByRef Dst() As Double, ByVal lenn As Integer)
		nspdbS7FixToFloatP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' One complex array is paired with separate mag and phase arrays. All three are passed from
	''' their lower bounds and must hold lenn elements.
	''' </summary>
	Public Sub nspcbCartToPolar(ByRef Src() As SCplx, ByRef mag() As Single, ByRef phase() As Single, ByVal lenn As Integer)
		nspcbCartToPolarP(Src(LBound(Src)), mag(LBound(mag)), phase(LBound(phase)), lenn)
	End Sub
	Public Sub nspzbCartToPolar(ByRef Src() As DCplx, ByRef mag() As Double, ByRef phase() As Double, ByVal lenn As Integer)
		nspzbCartToPolarP(Src(LBound(Src)), mag(LBound(mag)), phase(LBound(phase)), lenn)
	End Sub
	''' <summary>
	''' The split-array form takes four arrays, real, imaginary, mag and phase, each indexed at its
	''' own LBound.
	''' </summary>
	Public Sub nspsbrCartToPolar(ByRef srcReal() As Single, ByRef srcImag() As Single, ByRef mag() As Single, ByRef phase() As Single, ByVal lenn As Integer)
		nspsbrCartToPolarP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), mag(LBound(mag)), phase(LBound(phase)), lenn)
	End Sub
	Public Sub nspdbrCartToPolar(ByRef srcReal() As Double, ByRef srcImag() As Double, ByRef mag() As Double, ByRef phase() As Double, ByVal lenn As Integer)
		nspdbrCartToPolarP(srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), mag(LBound(mag)), phase(LBound(phase)), lenn)
	End Sub
	''' <summary>
	''' The argument order is reversed relative to CartToPolar: mag and phase come first and the
	''' complex array, named Src, comes last in both the signature and the call.
	''' </summary>
	Public Sub nspcbPolarToCart(ByRef mag() As Single, ByRef phase() As Single, ByRef Src() As SCplx, ByVal lenn As Integer)
		nspcbPolarToCartP(mag(LBound(mag)), phase(LBound(phase)), Src(LBound(Src)), lenn)
	End Sub
	Public Sub nspzbPolarToCart(ByRef mag() As Double, ByRef phase() As Double, ByRef Src() As DCplx, ByVal lenn As Integer)
		nspzbPolarToCartP(mag(LBound(mag)), phase(LBound(phase)), Src(LBound(Src)), lenn)
	End Sub
	''' <summary>
	''' srcReal and srcImag take the last array positions here, after mag and phase, matching the
	''' order forwarded to nspsbrPolarToCartP.
	''' </summary>
	Public Sub nspsbrPolarToCart(ByRef mag() As Single, ByRef phase() As Single, ByRef srcReal() As Single, ByRef srcImag() As Single, ByVal lenn As Integer)
		nspsbrPolarToCartP(mag(LBound(mag)), phase(LBound(phase)), srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), lenn)
	End Sub
	Public Sub nspdbrPolarToCart(ByRef mag() As Double, ByRef phase() As Double, ByRef srcReal() As Double, ByRef srcImag() As Double, ByVal lenn As Integer)
		nspdbrPolarToCartP(mag(LBound(mag)), phase(LBound(phase)), srcReal(LBound(srcReal)), srcImag(LBound(srcImag)), lenn)
	End Sub
	''' <summary>
	''' The mu-law-to-linear wrappers pair a Byte array with a Single, Double or Short array. lenn
	''' is forwarded as given for both arrays.
	''' </summary>
	Public Sub nspsbMuLawToLin(ByRef Src() As Byte, ByRef Dst() As Single, ByVal lenn As Integer)
		nspsbMuLawToLinP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	Public Sub nspdbMuLawToLin(ByRef Src() As Byte, ByRef Dst() As Double, ByVal lenn As Integer)
		nspdbMuLawToLinP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' The Short-destination variant has the same shape as the Single and Double ones.
	''' </summary>
	Public Sub nspwbMuLawToLin(ByRef Src() As Byte, ByRef Dst() As Short, ByVal lenn As Integer)
		nspwbMuLawToLinP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' Linear-to-mu-law swaps the roles: the Single, Double or Short array is now the first
	''' argument and the Byte array the second.
	''' </summary>
	Public Sub nspsbLinToMuLaw(ByRef Src() As Single, ByRef Dst() As Byte, ByVal lenn As Integer)
		nspsbLinToMuLawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	Public Sub nspdbLinToMuLaw(ByRef Src() As Double, ByRef Dst() As Byte, ByVal lenn As Integer)
		nspdbLinToMuLawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' The Short-source variant forwards the Short array first and the Byte array second.
	''' </summary>
	Public Sub nspwbLinToMuLaw(ByRef Src() As Short, ByRef Dst() As Byte, ByVal lenn As Integer)
		nspwbLinToMuLawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' The A-law wrappers repeat the mu-law pattern, with a Byte array first and a Single, Double
	''' or Short array second.
	''' </summary>
	Public Sub nspsbALawToLin(ByRef Src() As Byte, ByRef Dst() As Single, ByVal lenn As Integer)
		nspsbALawToLinP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	Public Sub nspdbALawToLin(ByRef Src() As Byte, ByRef Dst() As Double, ByVal lenn As Integer)
		nspdbALawToLinP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
	''' <summary>
	''' This Short-destination A-law wrapper mirrors nspwbMuLawToLin.
	''' </summary>
	Public Sub nspwbALawToLin(ByRef Src() As Byte, ByRef Dst() As Short, ByVal lenn As Integer)
		nspwbALawToLinP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
	End Sub
End Module
