' Thin adapters let VB code call signal routines whose P-suffixed counterparts take one element
' reference and plain scalars instead of arrays and complex structs. Every array argument is
' reduced to its element at LBound and passed by reference. Every SCplx or DCplx scalar argument
' is split into its re and im fields. The caller owns the state records (NSPLmsState,
' NSPIirTapState with NSPIirDlyState, NSPIirState) and passes them ByRef, so one record carries
' state from an Init wrapper into each later filtering call that is handed the same record.
Option Strict Off
Option Explicit On

Partial Module modSPL2VB
	
	''' <summary>
	''' outDlyl goes on as a reference to its first element, and no element count goes with it. The
	''' array must already be large enough for whatever the state record describes. For example, Dim
	''' d(15) gives 16 elements with LBound 0, so d(0) is what the callee receives.
	''' </summary>
	Public Sub nspcLmsGetDlyl(ByRef statePtr As NSPLmsState, ByRef outDlyl() As SCplx)
		
		' An empty array makes outDlyl(0) throw IndexOutOfRangeException, and Nothing makes LBound
		' throw ArgumentNullException. Both happen before the call is reached.
		nspcLmsGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	''' <summary>
	''' Mirror of nspcLmsGetDlyl with the argument order reversed: the source array comes first and
	''' the state record last.
	''' </summary>
	Public Sub nspcLmsSetDlyl(ByRef inDlyl() As SCplx, ByRef statePtr As NSPLmsState)
		
		' An empty or Nothing inDlyl fails here in the indexing, before statePtr is handed on.
		nspcLmsSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' Double counterpart of the SCplx pair above; the same first-element rule and empty-array
	''' failure apply.
	''' </summary>
	Public Sub nspdLmsGetDlyl(ByRef statePtr As NSPLmsState, ByRef outDlyl() As Double)
		
		nspdLmsGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspdLmsSetDlyl(ByRef inDlyl() As Double, ByRef statePtr As NSPLmsState)
		
		nspdLmsSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' DCplx counterpart; only the element type differs from the SCplx and Double pairs.
	''' </summary>
	Public Sub nspzLmsGetDlyl(ByRef statePtr As NSPLmsState, ByRef outDlyl() As DCplx)
		
		nspzLmsGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspzLmsSetDlyl(ByRef inDlyl() As DCplx, ByRef statePtr As NSPLmsState)
		
		nspzLmsSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' Block form. numIters is the only count passed, so inSamps, desSamps and OutSamps are
	''' expected to hold that many elements from LBound. Even with numIters = 0, each array still
	''' needs one element, because each is indexed before the call.
	''' </summary>
	Public Sub nspsbLmsDes(ByRef statePtr As NSPLmsState, ByRef inSamps() As Single, ByRef desSamps() As Single, ByRef OutSamps() As Single, ByVal numIters As Integer)
		
		nspsbLmsDesP(statePtr, inSamps(LBound(inSamps)), desSamps(LBound(desSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Single-sample form. samp and des are unpacked into four Single values, re before im, and the
	''' callee's SCplx result is returned unchanged. For example, samp = (1, 2) and des = (3, 4)
	''' reach the callee as 1, 2, 3, 4.
	''' </summary>
	Public Function nspcLmsDes(ByRef statePtr As NSPLmsState, ByRef samp As SCplx, ByRef des As SCplx) As SCplx
		
		' temp_Fnname only holds the result so it can be assigned to the function name, which sets
		' the return value.
		Dim temp_Fnname As SCplx = nspcLmsDesP(statePtr, samp.re, samp.im, des.re, des.im)
		nspcLmsDes = temp_Fnname
	End Function
	
	''' <summary>
	''' Complex block form; all three arrays are SCplx and share the single numIters count.
	''' </summary>
	Public Sub nspcbLmsDes(ByRef statePtr As NSPLmsState, ByRef inSamps() As SCplx, ByRef desSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspcbLmsDesP(statePtr, inSamps(LBound(inSamps)), desSamps(LBound(desSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Mixed form. The input sample is a plain Single while the desired value is complex, so only
	''' des is split, and the callee receives samp, des.re, des.im.
	''' </summary>
	Public Function nspscLmsDes(ByRef statePtr As NSPLmsState, ByVal samp As Single, ByRef des As SCplx) As SCplx
		
		Dim temp_Fnname As SCplx = nspscLmsDesP(statePtr, samp, des.re, des.im)
		nspscLmsDes = temp_Fnname
	End Function
	
	''' <summary>
	''' Block version of the mixed form: real inSamps, complex desSamps and OutSamps, one shared
	''' numIters.
	''' </summary>
	Public Sub nspscbLmsDes(ByRef statePtr As NSPLmsState, ByRef inSamps() As Single, ByRef desSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspscbLmsDesP(statePtr, inSamps(LBound(inSamps)), desSamps(LBound(desSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	Public Sub nspdbLmsDes(ByRef statePtr As NSPLmsState, ByRef inSamps() As Double, ByRef desSamps() As Double, ByRef OutSamps() As Double, ByVal numIters As Integer)
		
		nspdbLmsDesP(statePtr, inSamps(LBound(inSamps)), desSamps(LBound(desSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Double-precision twin of nspcLmsDes; the four DCplx fields are forwarded in the same re, im
	''' order.
	''' </summary>
	Public Function nspzLmsDes(ByRef statePtr As NSPLmsState, ByRef samp As DCplx, ByRef des As DCplx) As DCplx
		
		Dim temp_Fnname As DCplx = nspzLmsDesP(statePtr, samp.re, samp.im, des.re, des.im)
		nspzLmsDes = temp_Fnname
	End Function
	
	Public Sub nspzbLmsDes(ByRef statePtr As NSPLmsState, ByRef inSamps() As DCplx, ByRef desSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspzbLmsDesP(statePtr, inSamps(LBound(inSamps)), desSamps(LBound(desSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Like nspscLmsDes but in Double precision; only des is split.
	''' </summary>
	Public Function nspdzLmsDes(ByRef statePtr As NSPLmsState, ByVal samp As Double, ByRef des As DCplx) As DCplx
		
		Dim temp_Fnname As DCplx = nspdzLmsDesP(statePtr, samp, des.re, des.im)
		nspdzLmsDes = temp_Fnname
	End Function
	
	Public Sub nspdzbLmsDes(ByRef statePtr As NSPLmsState, ByRef inSamps() As Double, ByRef desSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspdzbLmsDesP(statePtr, inSamps(LBound(inSamps)), desSamps(LBound(desSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Takes the error value as one complex struct and forwards its two parts. The value comes
	''' before the state record here, the reverse of the LmsDes wrappers.
	''' </summary>
	Public Sub nspcLmsSetErrVal(ByRef Errr As SCplx, ByRef statePtr As NSPLmsState)
		
		nspcLmsSetErrValP(Errr.re, Errr.im, statePtr)
	End Sub
	
	Public Sub nspzLmsSetErrVal(ByRef Errr As DCplx, ByRef statePtr As NSPLmsState)
		
		nspzLmsSetErrValP(Errr.re, Errr.im, statePtr)
	End Sub
	
	''' <summary>
	''' Only one array goes in, and this Sub has no other output argument, so any result can only
	''' come back through InOut itself. winLength and maskSize are passed through unchecked.
	''' </summary>
	Public Sub nspsbMedianFilter1(ByRef InOut() As Single, ByVal winLength As Integer, ByVal maskSize As Integer)
		
		nspsbMedianFilter1P(InOut(LBound(InOut)), winLength, maskSize)
	End Sub
	
	Public Sub nspdbMedianFilter1(ByRef InOut() As Double, ByVal winLength As Integer, ByVal maskSize As Integer)
		
		nspdbMedianFilter1P(InOut(LBound(InOut)), winLength, maskSize)
	End Sub
	
	''' <summary>
	''' Short variant: the same in-place call on 16-bit integer samples.
	''' </summary>
	Public Sub nspwbMedianFilter1(ByRef InOut() As Short, ByVal winLength As Integer, ByVal maskSize As Integer)
		
		nspwbMedianFilter1P(InOut(LBound(InOut)), winLength, maskSize)
	End Sub
	
	''' <summary>
	''' Separate input and output arrays. medIn and medOut are each reduced to their own first
	''' element, so they can be different arrays of the same element type.
	''' </summary>
	Public Sub nspsbMedianFilter2(ByRef medIn() As Single, ByRef medOut() As Single, ByVal winLength As Integer, ByVal maskSize As Integer)
		
		nspsbMedianFilter2P(medIn(LBound(medIn)), medOut(LBound(medOut)), winLength, maskSize)
	End Sub
	
	Public Sub nspdbMedianFilter2(ByRef medIn() As Double, ByRef medOut() As Double, ByVal winLength As Integer, ByVal maskSize As Integer)
		
		nspdbMedianFilter2P(medIn(LBound(medIn)), medOut(LBound(medOut)), winLength, maskSize)
	End Sub
	
	Public Sub nspwbMedianFilter2(ByRef medIn() As Short, ByRef medOut() As Short, ByVal winLength As Integer, ByVal maskSize As Integer)
		
		nspwbMedianFilter2P(medIn(LBound(medIn)), medOut(LBound(medOut)), winLength, maskSize)
	End Sub
	
	''' <summary>
	''' Fills tapStPtr from taps. Order is the only size passed, so taps must already hold as many
	''' coefficients as that order needs. iirType is forwarded as a plain Integer with no range
	''' check here.
	''' </summary>
	Public Sub nspsIirlInit(ByVal iirType As Integer, ByRef taps() As Single, ByVal Order As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspsIirlInitP(iirType, taps(LBound(taps)), Order, tapStPtr)
	End Sub
	
	''' <summary>
	''' Same as nspsIirlInit except that the size argument is numQuads rather than Order.
	''' </summary>
	Public Sub nspsIirlInitBq(ByVal iirType As Integer, ByRef taps() As Single, ByVal numQuads As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspsIirlInitBqP(iirType, taps(LBound(taps)), numQuads, tapStPtr)
	End Sub
	
	''' <summary>
	''' Takes the tap state as an input alongside the delay array, so tapStPtr should already be set
	''' by nspsIirlInit or nspsIirlInitBq. dlyStPtr is the record being set up.
	''' </summary>
	Public Sub nspsIirlInitDlyl(ByRef tapStPtr As NSPIirTapState, ByRef dlyl() As Single, ByRef dlyStPtr As NSPIirDlyState)
		
		nspsIirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
	End Sub
	
	Public Sub nspcIirlInit(ByVal iirType As Integer, ByRef taps() As SCplx, ByVal Order As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspcIirlInitP(iirType, taps(LBound(taps)), Order, tapStPtr)
	End Sub
	
	Public Sub nspcIirlInitBq(ByVal iirType As Integer, ByRef taps() As SCplx, ByVal numQuads As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspcIirlInitBqP(iirType, taps(LBound(taps)), numQuads, tapStPtr)
	End Sub
	
	''' <summary>
	''' SCplx delay-line init; the same ordering after the tap init applies.
	''' </summary>
	Public Sub nspcIirlInitDlyl(ByRef tapStPtr As NSPIirTapState, ByRef dlyl() As SCplx, ByRef dlyStPtr As NSPIirDlyState)
		
		nspcIirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
	End Sub
	
	Public Sub nspdIirlInit(ByVal iirType As Integer, ByRef taps() As Double, ByVal Order As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspdIirlInitP(iirType, taps(LBound(taps)), Order, tapStPtr)
	End Sub
	
	Public Sub nspdIirlInitBq(ByVal iirType As Integer, ByRef taps() As Double, ByVal numQuads As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspdIirlInitBqP(iirType, taps(LBound(taps)), numQuads, tapStPtr)
	End Sub
	
	Public Sub nspdIirlInitDlyl(ByRef tapStPtr As NSPIirTapState, ByRef dlyl() As Double, ByRef dlyStPtr As NSPIirDlyState)
		
		nspdIirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
	End Sub
	
	Public Sub nspzIirlInit(ByVal iirType As Integer, ByRef taps() As DCplx, ByVal Order As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspzIirlInitP(iirType, taps(LBound(taps)), Order, tapStPtr)
	End Sub
	
	Public Sub nspzIirlInitBq(ByVal iirType As Integer, ByRef taps() As DCplx, ByVal numQuads As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspzIirlInitBqP(iirType, taps(LBound(taps)), numQuads, tapStPtr)
	End Sub
	
	Public Sub nspzIirlInitDlyl(ByRef tapStPtr As NSPIirTapState, ByRef dlyl() As DCplx, ByRef dlyStPtr As NSPIirDlyState)
		
		nspzIirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
	End Sub
	
	''' <summary>
	''' Although the other w-prefixed wrappers work on Short samples, this init takes Single taps.
	''' </summary>
	Public Sub nspwIirlInit(ByVal iirType As Integer, ByRef taps() As Single, ByVal Order As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspwIirlInitP(iirType, taps(LBound(taps)), Order, tapStPtr)
	End Sub
	
	Public Sub nspwIirlInitBq(ByVal iirType As Integer, ByRef taps() As Single, ByVal numQuads As Integer, ByRef tapStPtr As NSPIirTapState)
		
		nspwIirlInitBqP(iirType, taps(LBound(taps)), numQuads, tapStPtr)
	End Sub
	
	''' <summary>
	''' The delay array here is Integer, whereas nspwbIirl passes Short samples.
	''' </summary>
	Public Sub nspwIirlInitDlyl(ByRef tapStPtr As NSPIirTapState, ByRef dlyl() As Integer, ByRef dlyStPtr As NSPIirDlyState)
		
		nspwIirlInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
	End Sub
	
	''' <summary>
	''' Runs a block through a filter described by two records. tapStPtr and dlyStPtr should be the
	''' pair prepared by an IirlInit call and the matching IirlInitDlyl call.
	''' </summary>
	Public Sub nspsbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As Single, ByRef OutSamps() As Single, ByVal numIters As Integer)
		
		nspsbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Per-sample form that returns one SCplx; samp is split into re and im first.
	''' </summary>
	Public Function nspcIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef samp As SCplx) As SCplx
		
		Dim temp_Fnname As SCplx = nspcIirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
		nspcIirl = temp_Fnname
	End Function
	
	Public Sub nspcbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspcbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Mixed block: Single input samples, SCplx output samples.
	''' </summary>
	Public Sub nspscbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As Single, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspscbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' The parameter and return types match nspcIirl; the two differ only in which routine they
	''' reach.
	''' </summary>
	Public Function nspcsIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef samp As SCplx) As SCplx
		
		Dim temp_Fnname As SCplx = nspcsIirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
		nspcsIirl = temp_Fnname
	End Function
	
	Public Sub nspcsbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspcsbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	Public Sub nspdbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As Double, ByRef OutSamps() As Double, ByVal numIters As Integer)
		
		nspdbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	Public Function nspzIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef samp As DCplx) As DCplx
		
		Dim temp_Fnname As DCplx = nspzIirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
		nspzIirl = temp_Fnname
	End Function
	
	Public Sub nspzbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspzbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Real Double input, complex DCplx output, over the same tap and delay record pair.
	''' </summary>
	Public Sub nspdzbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As Double, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspdzbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Same signature as nspzIirl, differing only in the routine called.
	''' </summary>
	Public Function nspzdIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef samp As DCplx) As DCplx
		
		Dim temp_Fnname As DCplx = nspzdIirlP(tapStPtr, dlyStPtr, samp.re, samp.im)
		nspzdIirl = temp_Fnname
	End Function
	
	Public Sub nspzdbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspzdbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Integer-sample form with two extra arguments. ScaleMode is passed by value, while
	''' ScaleFactor is ByRef and is passed on as the caller's own variable.
	''' </summary>
	Public Sub nspwbIirl(ByRef tapStPtr As NSPIirTapState, ByRef dlyStPtr As NSPIirDlyState, ByRef inSamps() As Short, ByRef OutSamps() As Short, ByVal numIters As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		
		nspwbIirlP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters, ScaleMode, ScaleFactor)
	End Sub
	
	''' <summary>
	''' Single-record variant. NSPIirState replaces the separate tap and delay records of the Iirl
	''' family, so no delay-line init step exists for it.
	''' </summary>
	Public Sub nspsIirInit(ByVal iirType As Integer, ByRef tapVals() As Single, ByVal Order As Integer, ByRef statePtr As NSPIirState)
		
		nspsIirInitP(iirType, tapVals(LBound(tapVals)), Order, statePtr)
	End Sub
	
	Public Sub nspsIirInitBq(ByVal iirType As Integer, ByRef tapVals() As Single, ByVal numQuads As Integer, ByRef statePtr As NSPIirState)
		
		nspsIirInitBqP(iirType, tapVals(LBound(tapVals)), numQuads, statePtr)
	End Sub
	
	Public Sub nspdIirInit(ByVal iirType As Integer, ByRef tapVals() As Double, ByVal Order As Integer, ByRef statePtr As NSPIirState)
		
		nspdIirInitP(iirType, tapVals(LBound(tapVals)), Order, statePtr)
	End Sub
	
	Public Sub nspdIirInitBq(ByVal iirType As Integer, ByRef tapVals() As Double, ByVal numQuads As Integer, ByRef statePtr As NSPIirState)
		
		nspdIirInitBqP(iirType, tapVals(LBound(tapVals)), numQuads, statePtr)
	End Sub
	
	''' <summary>
	''' As with nspwIirlInit, this w-prefixed init takes Single coefficients.
	''' </summary>
	Public Sub nspwIirInit(ByVal iirType As Integer, ByRef tapVals() As Single, ByVal Order As Integer, ByRef statePtr As NSPIirState)
		
		nspwIirInitP(iirType, tapVals(LBound(tapVals)), Order, statePtr)
	End Sub
	
	Public Sub nspwIirInitBq(ByVal iirType As Integer, ByRef tapVals() As Single, ByVal numQuads As Integer, ByRef statePtr As NSPIirState)
		
		nspwIirInitBqP(iirType, tapVals(LBound(tapVals)), numQuads, statePtr)
	End Sub
	
	''' <summary>
	''' Block filter over the record set by nspsIirInit or nspsIirInitBq; numIters is the only
	''' count.
	''' </summary>
	Public Sub nspsbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As Single, ByRef OutSamps() As Single, ByVal numIters As Integer)
		
		nspsbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Per-sample complex form; statePtr is handed to every call, so the same record links
	''' successive samples.
	''' </summary>
	Public Function nspcIir(ByRef statePtr As NSPIirState, ByRef samp As SCplx) As SCplx
		
		Dim temp_Fnname As SCplx = nspcIirP(statePtr, samp.re, samp.im)
		nspcIir = temp_Fnname
	End Function
	
	Public Sub nspcbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspcbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	Public Sub nspscbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As Single, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspscbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	Public Function nspcsIir(ByRef statePtr As NSPIirState, ByRef samp As SCplx) As SCplx
		
		Dim temp_Fnname As SCplx = nspcsIirP(statePtr, samp.re, samp.im)
		nspcsIir = temp_Fnname
	End Function
	
	Public Sub nspcsbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Integer)
		
		nspcsbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	Public Sub nspdbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As Double, ByRef OutSamps() As Double, ByVal numIters As Integer)
		
		nspdbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	Public Function nspzIir(ByRef statePtr As NSPIirState, ByRef samp As DCplx) As DCplx
		
		Dim temp_Fnname As DCplx = nspzIirP(statePtr, samp.re, samp.im)
		nspzIir = temp_Fnname
	End Function
	
	Public Sub nspzbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspzbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Real Double input, complex DCplx output.
	''' </summary>
	Public Sub nspdzbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As Double, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspdzbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Same types as nspzIir; only the target routine differs.
	''' </summary>
	Public Function nspzdIir(ByRef statePtr As NSPIirState, ByRef samp As DCplx) As DCplx
		
		Dim temp_Fnname As DCplx = nspzdIirP(statePtr, samp.re, samp.im)
		nspzdIir = temp_Fnname
	End Function
	
	Public Sub nspzdbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Integer)
		
		nspzdbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Short block form with the same ScaleMode and ByRef ScaleFactor pair as nspwbIirl.
	''' </summary>
	Public Sub nspwbIir(ByRef statePtr As NSPIirState, ByRef inSamps() As Short, ByRef OutSamps() As Short, ByVal numIters As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		
		nspwbIirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters, ScaleMode, ScaleFactor)
	End Sub
	
	''' <summary>
	''' Lengths travel separately from the arrays. xLenn and hLenn give the counts for X and h,
	''' while y gets no length at all, so how large it must be depends only on what the callee
	''' writes for those two lengths.
	''' </summary>
	Public Sub nspsConv(ByRef X() As Single, ByVal xLenn As Integer, ByRef h() As Single, ByVal hLenn As Integer, ByRef y() As Single)
		
		nspsConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	Public Sub nspcConv(ByRef X() As SCplx, ByVal xLenn As Integer, ByRef h() As SCplx, ByVal hLenn As Integer, ByRef y() As SCplx)
		
		nspcConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	''' <summary>
	''' Mixed operand types go to separate routines rather than being converted here: X is real
	''' Single, h is complex, and y is complex.
	''' </summary>
	Public Sub nspscConv(ByRef X() As Single, ByVal xLenn As Integer, ByRef h() As SCplx, ByVal hLenn As Integer, ByRef y() As SCplx)
		
		nspscConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	''' <summary>
	''' Reverse mix: complex X, real h, complex y.
	''' </summary>
	Public Sub nspcsConv(ByRef X() As SCplx, ByVal xLenn As Integer, ByRef h() As Single, ByVal hLenn As Integer, ByRef y() As SCplx)
		
		nspcsConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	Public Sub nspdConv(ByRef X() As Double, ByVal xLenn As Integer, ByRef h() As Double, ByVal hLenn As Integer, ByRef y() As Double)
		
		nspdConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	Public Sub nspzConv(ByRef X() As DCplx, ByVal xLenn As Integer, ByRef h() As DCplx, ByVal hLenn As Integer, ByRef y() As DCplx)
		
		nspzConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	''' <summary>
	''' Double-precision version of the real-by-complex case.
	''' </summary>
	Public Sub nspdzConv(ByRef X() As Double, ByVal xLenn As Integer, ByRef h() As DCplx, ByVal hLenn As Integer, ByRef y() As DCplx)
		
		nspdzConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	Public Sub nspzdConv(ByRef X() As DCplx, ByVal xLenn As Integer, ByRef h() As Double, ByVal hLenn As Integer, ByRef y() As DCplx)
		
		nspzdConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)))
	End Sub
	
	''' <summary>
	''' Short-sample convolution adds ScaleMode and a ByRef ScaleFactor, as in nspwbIirl and
	''' nspwbIir.
	''' </summary>
	Public Sub nspwConv(ByRef X() As Short, ByVal xLenn As Integer, ByRef h() As Short, ByVal hLenn As Integer, ByRef y() As Short, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
		
		nspwConvP(X(LBound(X)), xLenn, h(LBound(h)), hLenn, y(LBound(y)), ScaleMode, ScaleFactor)
	End Sub
End Module
