' Thin wrappers that let Visual Basic code pass typed arrays and structures to the P-suffixed
' routines they call, covering FIR filter state setup, tap and delay-line access, block and
' single-sample filtering, windowed FIR design, and LMS filter setup. Array wrappers pass the
' element at the array's lower bound, never the whole array, and pass every other argument through
' unchanged. The single-sample complex functions split the structure into its re and im parts
' instead. The module keeps no state of its own; the tap, delay and filter state lives in
' caller-owned structures passed ByRef, so the same variable has to be carried from one call to
' the next. Option Strict Off allows implicit narrowing at these boundaries, such as a Double
' argument given for a Single parameter.
Option Strict Off
Option Explicit On

''' <summary>
''' No checks or conversions happen here, so any length, factor or mode value reaches the called
''' routine exactly as the caller gave it.
''' </summary>
Module modSPL2VB
	
	''' <summary>
	''' outTaps must already be dimensioned by the caller, because nothing here allocates or resizes
	''' it. An array created as New Single() {} has LBound 0 but no element 0, so the indexing
	''' throws IndexOutOfRangeException before the call, and an array that is Nothing makes LBound
	''' throw ArgumentNullException.
	''' </summary>
	Public Sub nspwFirlGetTaps(ByRef tapStPtr As NSPFirTapState, ByRef outTaps As Single())
        ' Using LBound rather than a literal 0 keeps the call pointed at the first element
        ' whatever the array's declared lower bound is.
        nspwFirlGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
	End Sub
	
	''' <summary>
	''' The argument order is reversed from the getter, with the source array first and the state
	''' last, matching the order of nspwFirlSetTapsP.
	''' </summary>
	Public Sub nspwFirlSetTaps(ByRef inTaps As Single(), ByRef tapStPtr As NSPFirTapState)
        nspwFirlSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
	End Sub
	
	''' <summary>
	''' Delay-line access for the Firl family needs both structures, the tap state and the delay
	''' state, and both are passed ByRef in the same order as the routine's parameters.
	''' </summary>
	Public Sub nspsFirlGetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef outDlyl As Single())
        nspsFirlGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	''' <summary>
	''' As with the tap setter, the input array sits between the two state structures, and only its
	''' lower-bound element is passed.
	''' </summary>
	Public Sub nspsFirlSetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef inDlyl As Single(), ByRef dlyStPtr As NSPFirDlyState)
        nspsFirlSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
	End Sub
	
	''' <summary>
	''' Same pattern as the Single form, with an array of SCplx structures and its first element
	''' passed.
	''' </summary>
	Public Sub nspcFirlGetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef outDlyl As SCplx())
        nspcFirlGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspcFirlSetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef inDlyl As SCplx(), ByRef dlyStPtr As NSPFirDlyState)
        nspcFirlSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
	End Sub
	
	''' <summary>
	''' Double-precision counterpart. The same rules about an already-sized, non-empty array apply.
	''' </summary>
	Public Sub nspdFirlGetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef outDlyl As Double())
        nspdFirlGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspdFirlSetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef inDlyl As Double(), ByRef dlyStPtr As NSPFirDlyState)
        nspdFirlSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
	End Sub
	
	''' <summary>
	''' Double-precision complex counterpart using DCplx elements.
	''' </summary>
	Public Sub nspzFirlGetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef outDlyl As DCplx())
        nspzFirlGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspzFirlSetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef inDlyl As DCplx(), ByRef dlyStPtr As NSPFirDlyState)
        nspzFirlSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
	End Sub
	
	''' <summary>
	''' Short-valued delay line. Note that the nspw tap accessors above use Single arrays while
	''' these use Short arrays.
	''' </summary>
	Public Sub nspwFirlGetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef dlyStPtr As NSPFirDlyState, ByRef outDlyl As Short())
        nspwFirlGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspwFirlSetDlyl(ByRef tapStPtr As NSPFirTapState, ByRef inDlyl As Short(), ByRef dlyStPtr As NSPFirDlyState)
        nspwFirlSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
	End Sub
	
	''' <summary>
	''' tapsLen travels separately from the arrays and is never compared with their sizes. For
	''' example, tapVals dimensioned 0 To 7 with tapsLen 16 is passed on unchanged, so the caller is
	''' responsible for keeping the lengths consistent. statePtr is ByRef so the routine can fill in
	''' the caller's NSPFirState.
	''' </summary>
	Public Sub nspsFirInit(ByRef tapVals As Single(), ByVal tapsLen As Integer, ByRef dlyVals As Single(), ByRef statePtr As NSPFirState)
        nspsFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	''' <summary>
	''' The multirate form adds upFactor, upPhase, downFactor and downPhase. They are passed by
	''' value exactly as given, with no range check here.
	''' </summary>
	Public Sub nspsFirInitMr(ByRef tapVals As Single(), ByVal tapsLen As Integer, ByRef dlyVals As Single(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspsFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' Complex single-precision initialisation. Both the taps and the delay values are SCplx
	''' arrays.
	''' </summary>
	Public Sub nspcFirInit(ByRef tapVals As SCplx(), ByVal tapsLen As Integer, ByRef dlyVals As SCplx(), ByRef statePtr As NSPFirState)
        nspcFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspcFirInitMr(ByRef tapVals As SCplx(), ByVal tapsLen As Integer, ByRef dlyVals As SCplx(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspcFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' The mixed form takes SCplx taps with Single delay values. The nspcs variant below swaps
	''' them, taking Single taps with SCplx delay values.
	''' </summary>
	Public Sub nspscFirInit(ByRef tapVals As SCplx(), ByVal tapsLen As Integer, ByRef dlyVals As Single(), ByRef statePtr As NSPFirState)
        nspscFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspscFirInitMr(ByRef tapVals As SCplx(), ByVal tapsLen As Integer, ByRef dlyVals As Single(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspscFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' Single taps with complex delay values, the mirror of nspscFirInit.
	''' </summary>
	Public Sub nspcsFirInit(ByRef tapVals As Single(), ByVal tapsLen As Integer, ByRef dlyVals As SCplx(), ByRef statePtr As NSPFirState)
        nspcsFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspcsFirInitMr(ByRef tapVals As Single(), ByVal tapsLen As Integer, ByRef dlyVals As SCplx(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspcsFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' Double-precision initialisation. tapsLen is still an Integer passed by value.
	''' </summary>
	Public Sub nspdFirInit(ByRef tapVals As Double(), ByVal tapsLen As Integer, ByRef dlyVals As Double(), ByRef statePtr As NSPFirState)
        nspdFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspdFirInitMr(ByRef tapVals As Double(), ByVal tapsLen As Integer, ByRef dlyVals As Double(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspdFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' Double-precision complex initialisation using DCplx arrays for both taps and delay values.
	''' </summary>
	Public Sub nspzFirInit(ByRef tapVals As DCplx(), ByVal tapsLen As Integer, ByRef dlyVals As DCplx(), ByRef statePtr As NSPFirState)
        nspzFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspzFirInitMr(ByRef tapVals As DCplx(), ByVal tapsLen As Integer, ByRef dlyVals As DCplx(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspzFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' DCplx taps with Double delay values. nspzdFirInit below takes them the other way round.
	''' </summary>
	Public Sub nspdzFirInit(ByRef tapVals As DCplx(), ByVal tapsLen As Integer, ByRef dlyVals As Double(), ByRef statePtr As NSPFirState)
        nspdzFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspdzFirInitMr(ByRef tapVals As DCplx(), ByVal tapsLen As Integer, ByRef dlyVals As Double(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspdzFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' Double taps with DCplx delay values, the mirror of nspdzFirInit.
	''' </summary>
	Public Sub nspzdFirInit(ByRef tapVals As Double(), ByVal tapsLen As Integer, ByRef dlyVals As DCplx(), ByRef statePtr As NSPFirState)
        nspzdFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspzdFirInitMr(ByRef tapVals As Double(), ByVal tapsLen As Integer, ByRef dlyVals As DCplx(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspzdFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' Short taps and delay values. The filtering counterpart, nspwbFir, adds scaling arguments.
	''' </summary>
	Public Sub nspwFirInit(ByRef tapVals As Short(), ByVal tapsLen As Integer, ByRef dlyVals As Short(), ByRef statePtr As NSPFirState)
        nspwFirInitP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), statePtr)
	End Sub
	
	Public Sub nspwFirInitMr(ByRef tapVals As Short(), ByVal tapsLen As Integer, ByRef dlyVals As Short(), ByVal upFactor As Integer, ByVal upPhase As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef statePtr As NSPFirState)
        nspwFirInitMrP(tapVals(LBound(tapVals)), tapsLen, dlyVals(LBound(dlyVals)), upFactor, upPhase, downFactor, downPhase, statePtr)
	End Sub
	
	''' <summary>
	''' numIters is passed unchanged, and nothing here relates it to the lengths of inSamps or
	''' OutSamps. Both arrays have to be large enough for whatever the routine reads and writes from
	''' their first elements.
	''' </summary>
	Public Sub nspsbFir(ByRef statePtr As NSPFirState, ByRef inSamps As Single(), ByRef OutSamps As Single(), ByVal numIters As Integer)
        nspsbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Filters one sample at a time. samp is split into its re and im fields, which are passed
	''' separately, and the SCplx that nspcFirP returns becomes the function result; samp itself is
	''' only read here.
	''' </summary>
	Public Function nspcFir(ByRef statePtr As NSPFirState, ByRef samp As SCplx) As SCplx
        nspcFir = nspcFirP(statePtr, samp.re, samp.im)
	End Function
	
	''' <summary>
	''' Block complex filtering. Input and output are both SCplx arrays indexed from their lower
	''' bounds.
	''' </summary>
	Public Sub nspcbFir(ByRef statePtr As NSPFirState, ByRef inSamps As SCplx(), ByRef OutSamps As SCplx(), ByVal numIters As Integer)
        nspcbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Real Single input with complex SCplx output.
	''' </summary>
	Public Sub nspscbFir(ByRef statePtr As NSPFirState, ByRef inSamps As Single(), ByRef OutSamps As SCplx(), ByVal numIters As Integer)
        nspscbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Same splitting of re and im as nspcFir, but routed to nspcsFirP.
	''' </summary>
	Public Function nspcsFir(ByRef statePtr As NSPFirState, ByRef samp As SCplx) As SCplx
        nspcsFir = nspcsFirP(statePtr, samp.re, samp.im)
	End Function
	
	''' <summary>
	''' Complex input and complex output, routed to the nspcs block routine.
	''' </summary>
	Public Sub nspcsbFir(ByRef statePtr As NSPFirState, ByRef inSamps As SCplx(), ByRef OutSamps As SCplx(), ByVal numIters As Integer)
        nspcsbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Double-precision block filtering.
	''' </summary>
	Public Sub nspdbFir(ByRef statePtr As NSPFirState, ByRef inSamps As Double(), ByRef OutSamps As Double(), ByVal numIters As Integer)
        nspdbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Double-precision single-sample form. The DCplx is passed as separate re and im values, and
	''' the result comes back as a DCplx.
	''' </summary>
	Public Function nspzFir(ByRef statePtr As NSPFirState, ByRef samp As DCplx) As DCplx
        nspzFir = nspzFirP(statePtr, samp.re, samp.im)
	End Function
	
	''' <summary>
	''' Block form for DCplx input and output.
	''' </summary>
	Public Sub nspzbFir(ByRef statePtr As NSPFirState, ByRef inSamps As DCplx(), ByRef OutSamps As DCplx(), ByVal numIters As Integer)
        nspzbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' Double input with DCplx output.
	''' </summary>
	Public Sub nspdzbFir(ByRef statePtr As NSPFirState, ByRef inSamps As Double(), ByRef OutSamps As DCplx(), ByVal numIters As Integer)
        nspdzbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' The DCplx sample is split into re and im as in nspzFir, but routed to nspzdFirP.
	''' </summary>
	Public Function nspzdFir(ByRef statePtr As NSPFirState, ByRef samp As DCplx) As DCplx
        nspzdFir = nspzdFirP(statePtr, samp.re, samp.im)
	End Function
	
	''' <summary>
	''' DCplx block filtering routed to the nspzd routine.
	''' </summary>
	Public Sub nspzdbFir(ByRef statePtr As NSPFirState, ByRef inSamps As DCplx(), ByRef OutSamps As DCplx(), ByVal numIters As Integer)
        nspzdbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
	End Sub
	
	''' <summary>
	''' ScaleMode is passed by value, while ScaleFactor is ByRef, so the routine can write a value
	''' back into the caller's variable.
	''' </summary>
	Public Sub nspwbFir(ByRef statePtr As NSPFirState, ByRef inSamps As Short(), ByRef OutSamps As Short(), ByVal numIters As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwbFirP(statePtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters, ScaleMode, ScaleFactor)
	End Sub
	
	''' <summary>
	''' Reads taps out of an NSPFirState, as opposed to the Firl getters, which read from a separate
	''' tap-state structure.
	''' </summary>
	Public Sub nspsFirGetTaps(ByRef statePtr As NSPFirState, ByRef outTaps As Single())
        nspsFirGetTapsP(statePtr, outTaps(LBound(outTaps)))
	End Sub
	
	''' <summary>
	''' Source array first and state last, as in every setter in this module.
	''' </summary>
	Public Sub nspsFirSetTaps(ByRef inTaps As Single(), ByRef statePtr As NSPFirState)
        nspsFirSetTapsP(inTaps(LBound(inTaps)), statePtr)
	End Sub
	
	''' <summary>
	''' Complex single-precision taps.
	''' </summary>
	Public Sub nspcFirGetTaps(ByRef statePtr As NSPFirState, ByRef outTaps As SCplx())
        nspcFirGetTapsP(statePtr, outTaps(LBound(outTaps)))
	End Sub
	
	Public Sub nspcFirSetTaps(ByRef inTaps As SCplx(), ByRef statePtr As NSPFirState)
        nspcFirSetTapsP(inTaps(LBound(inTaps)), statePtr)
	End Sub
	
	''' <summary>
	''' Double-precision taps.
	''' </summary>
	Public Sub nspdFirGetTaps(ByRef statePtr As NSPFirState, ByRef outTaps As Double())
        nspdFirGetTapsP(statePtr, outTaps(LBound(outTaps)))
	End Sub
	
	Public Sub nspdFirSetTaps(ByRef inTaps As Double(), ByRef statePtr As NSPFirState)
        nspdFirSetTapsP(inTaps(LBound(inTaps)), statePtr)
	End Sub
	
	''' <summary>
	''' DCplx taps.
	''' </summary>
	Public Sub nspzFirGetTaps(ByRef statePtr As NSPFirState, ByRef outTaps As DCplx())
        nspzFirGetTapsP(statePtr, outTaps(LBound(outTaps)))
	End Sub
	
	Public Sub nspzFirSetTaps(ByRef inTaps As DCplx(), ByRef statePtr As NSPFirState)
        nspzFirSetTapsP(inTaps(LBound(inTaps)), statePtr)
	End Sub
	
	''' <summary>
	''' Taps for the nspw family, passed through a Single array.
	''' </summary>
	Public Sub nspwFirGetTaps(ByRef statePtr As NSPFirState, ByRef outTaps As Single())
        nspwFirGetTapsP(statePtr, outTaps(LBound(outTaps)))
	End Sub
	
	Public Sub nspwFirSetTaps(ByRef inTaps As Single(), ByRef statePtr As NSPFirState)
        nspwFirSetTapsP(inTaps(LBound(inTaps)), statePtr)
	End Sub
	
	''' <summary>
	''' Delay-line access through the combined NSPFirState, so no separate delay-state structure is
	''' involved.
	''' </summary>
	Public Sub nspsFirGetDlyl(ByRef statePtr As NSPFirState, ByRef outDlyl As Single())
        nspsFirGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	''' <summary>
	''' Copies the delay values in, starting from the array's first element.
	''' </summary>
	Public Sub nspsFirSetDlyl(ByRef inDlyl As Single(), ByRef statePtr As NSPFirState)
        nspsFirSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' Complex delay-line read.
	''' </summary>
	Public Sub nspcFirGetDlyl(ByRef statePtr As NSPFirState, ByRef outDlyl As SCplx())
        nspcFirGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspcFirSetDlyl(ByRef inDlyl As SCplx(), ByRef statePtr As NSPFirState)
        nspcFirSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' Double delay-line read.
	''' </summary>
	Public Sub nspdFirGetDlyl(ByRef statePtr As NSPFirState, ByRef outDlyl As Double())
        nspdFirGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspdFirSetDlyl(ByRef inDlyl As Double(), ByRef statePtr As NSPFirState)
        nspdFirSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' DCplx delay-line read.
	''' </summary>
	Public Sub nspzFirGetDlyl(ByRef statePtr As NSPFirState, ByRef outDlyl As DCplx())
        nspzFirGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspzFirSetDlyl(ByRef inDlyl As DCplx(), ByRef statePtr As NSPFirState)
        nspzFirSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' Short delay-line read.
	''' </summary>
	Public Sub nspwFirGetDlyl(ByRef statePtr As NSPFirState, ByRef outDlyl As Short())
        nspwFirGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
	End Sub
	
	Public Sub nspwFirSetDlyl(ByRef inDlyl As Short(), ByRef statePtr As NSPFirState)
        nspwFirSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
	End Sub
	
	''' <summary>
	''' taps receives the designed coefficients, so it must already hold at least tapsLen elements.
	''' tapsLen and doNormal are Short here, unlike the Integer lengths used elsewhere, so with
	''' Option Strict Off an Integer argument above 32767 raises OverflowException when it is
	''' converted.
	''' </summary>
	Public Sub nspdFirLowpass(ByVal rFreq As Double, ByRef taps As Double(), ByVal tapsLen As Short, ByVal winType As NSP_WindowType, ByVal doNormal As Short)
        nspdFirLowpassP(rFreq, taps(LBound(taps)), tapsLen, winType, doNormal)
	End Sub
	
	''' <summary>
	''' Same argument pattern as nspdFirLowpass, with a single cutoff rFreq.
	''' </summary>
	Public Sub nspdFirHighpass(ByVal rFreq As Double, ByRef taps As Double(), ByVal tapsLen As Short, ByVal winType As NSP_WindowType, ByVal doNormal As Short)
        nspdFirHighpassP(rFreq, taps(LBound(taps)), tapsLen, winType, doNormal)
	End Sub
	
	''' <summary>
	''' Takes two edge frequencies. winType is declared Short here rather than NSP_WindowType, so an
	''' NSP_WindowType value converts implicitly under Option Strict Off.
	''' </summary>
	Public Sub nspdFirBandpass(ByVal rLowFreq As Double, ByVal rHighFreq As Double, ByRef taps As Double(), ByVal tapsLen As Short, ByVal winType As Short, ByVal doNormal As Short)
        nspdFirBandpassP(rLowFreq, rHighFreq, taps(LBound(taps)), tapsLen, winType, doNormal)
	End Sub
	
	''' <summary>
	''' Same parameters as nspdFirBandpass, except that winType is typed as NSP_WindowType.
	''' </summary>
	Public Sub nspdFirBandstop(ByVal rLowFreq As Double, ByVal rHighFreq As Double, ByRef taps As Double(), ByVal tapsLen As Short, ByVal winType As NSP_WindowType, ByVal doNormal As Short)
        nspdFirBandstopP(rLowFreq, rHighFreq, taps(LBound(taps)), tapsLen, winType, doNormal)
	End Sub
	
	''' <summary>
	''' step and Leak are Single in every LMS init, including the Double and DCplx forms. A
	''' Double value given by the caller is narrowed to Single on the way in.
	''' </summary>
	Public Sub nspsLmslInit(ByVal lmsType As Integer, ByRef taps As Single(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByRef tapStPtr As NSPLmsTapState)
        ' lmsType, tapsLenn and errDly are passed by value unchanged, and tapStPtr is ByRef so the
        ' routine can fill the caller's NSPLmsTapState.
        nspsLmslInitP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, tapStPtr)
	End Sub
	
	''' <summary>
	''' The multirate LMS form adds only downFactor and downPhase. It has no up-sampling arguments,
	''' unlike the FIR multirate initialisers.
	''' </summary>
	Public Sub nspsLmslInitMr(ByVal lmsType As Integer, ByRef taps As Single(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPLmsTapState)
        nspsLmslInitMrP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, downFactor, downPhase, tapStPtr)
	End Sub
	
	''' <summary>
	''' Links a delay line to an existing tap state. adaptB is passed as an Integer by value, and
	''' dlyStPtr is ByRef for the routine to fill.
	''' </summary>
	Public Sub nspsLmslInitDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyl As Single(), ByVal adaptB As Integer, ByRef dlyStPtr As NSPLmsDlyState)
        nspsLmslInitDlylP(tapStPtr, dlyl(LBound(dlyl)), adaptB, dlyStPtr)
	End Sub
	
	''' <summary>
	''' Complex single-precision LMS setup. The taps are SCplx, while step and Leak stay Single.
	''' </summary>
	Public Sub nspcLmslInit(ByVal lmsType As Integer, ByRef taps As SCplx(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByRef tapStPtr As NSPLmsTapState)
        nspcLmslInitP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, tapStPtr)
	End Sub
	
	''' <summary>
	''' Multirate complex form, with the same extra downFactor and downPhase.
	''' </summary>
	Public Sub nspcLmslInitMr(ByVal lmsType As Integer, ByRef taps As SCplx(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPLmsTapState)
        nspcLmslInitMrP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, downFactor, downPhase, tapStPtr)
	End Sub
	
	''' <summary>
	''' Complex delay line for the LMS tap state.
	''' </summary>
	Public Sub nspcLmslInitDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyl As SCplx(), ByVal adaptB As Integer, ByRef dlyStPtr As NSPLmsDlyState)
        nspcLmslInitDlylP(tapStPtr, dlyl(LBound(dlyl)), adaptB, dlyStPtr)
	End Sub
	
	''' <summary>
	''' Double taps, while step and Leak remain Single.
	''' </summary>
	Public Sub nspdLmslInit(ByVal lmsType As Integer, ByRef taps As Double(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByRef tapStPtr As NSPLmsTapState)
        nspdLmslInitP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, tapStPtr)
	End Sub
	
	Public Sub nspdLmslInitMr(ByVal lmsType As Integer, ByRef taps As Double(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPLmsTapState)
        nspdLmslInitMrP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, downFactor, downPhase, tapStPtr)
	End Sub
	
	''' <summary>
	''' Double delay line for the LMS tap state.
	''' </summary>
	Public Sub nspdLmslInitDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyl As Double(), ByVal adaptB As Integer, ByRef dlyStPtr As NSPLmsDlyState)
        nspdLmslInitDlylP(tapStPtr, dlyl(LBound(dlyl)), adaptB, dlyStPtr)
	End Sub
	
	''' <summary>
	''' DCplx taps with Single step and Leak.
	''' </summary>
	Public Sub nspzLmslInit(ByVal lmsType As Integer, ByRef taps As DCplx(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByRef tapStPtr As NSPLmsTapState)
        nspzLmslInitP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, tapStPtr)
	End Sub
	
	Public Sub nspzLmslInitMr(ByVal lmsType As Integer, ByRef taps As DCplx(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Integer, ByVal downFactor As Integer, ByVal downPhase As Integer, ByRef tapStPtr As NSPLmsTapState)
        nspzLmslInitMrP(lmsType, taps(LBound(taps)), tapsLenn, [step], Leak, errDly, downFactor, downPhase, tapStPtr)
	End Sub
	
	''' <summary>
	''' DCplx delay line for the LMS tap state.
	''' </summary>
	Public Sub nspzLmslInitDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyl As DCplx(), ByVal adaptB As Integer, ByRef dlyStPtr As NSPLmsDlyState)
        nspzLmslInitDlylP(tapStPtr, dlyl(LBound(dlyl)), adaptB, dlyStPtr)
	End Sub
	
	''' <summary>
	''' This form takes no Leak argument and fills an NSPWLmsTapState rather than an NSPLmsTapState,
	''' so it cannot share a state variable with the other LMS initialisers.
	''' </summary>
	Public Sub nspwLmslInit(ByVal lmsType As Integer, ByRef taps As Single(), ByVal tapsLenn As Integer, ByVal [step] As Single, ByVal errDly As Integer, ByRef tapStPtr As NSPWLmsTapState)
        nspwLmslInitP(lmsType, taps(LBound(taps)), tapsLenn, [step], errDly, tapStPtr)
	End Sub
End Module
