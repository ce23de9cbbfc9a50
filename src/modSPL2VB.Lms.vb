Imports System.Runtime.InteropServices
Imports WindowsApplication1.modSPL2VB

Partial Module modSPL2VB

#Region "DSP ROUTINES"

    'Procedure : 	   nspwLmslInitDlyl
    '
    'Inputs :     dlyl   --- delay line array.
    '             dlyStPtr   - pointer to delay state
    'Outputs :     tapStPtr - tap state pointer to fill in
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspwLmslInitDlyl(ByRef tapStPtr As NSPWLmsTapState, ByRef dlyl() As Int16, ByRef dlyStPtr As NSPWLmsDlyState)
        ' Only the element at LBound(dlyl) is passed on, and no count goes with it, so nothing on
        ' this side checks how many Int16 values the array holds. A Nothing array makes LBound
        ' throw, and an empty one throws on the index, so neither reaches the native routine.
        nspwLmslInitDlylP(tapStPtr, dlyl(LBound(dlyl)), dlyStPtr)
    End Sub
    'Procedure : 	   nspsLmslGetTaps
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspsLmslGetTaps(ByRef tapStPtr As NSPLmsTapState, ByRef outTaps() As Single)
        ' outTaps is a Single() and so always zero-based, which makes this outTaps(0). Nothing
        ' here allocates or resizes the array; the caller has to create it before the call.
        nspsLmslGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspsLmslSetTaps
    '
    'Inputs :     inTaps   -  array containing one interleaved
    '                         data channel filter tap values.
    '             tapStPtr  - is the pointer for the tap state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspsLmslSetTaps(ByRef inTaps() As Single, ByRef tapStPtr As NSPLmsTapState)
        ' Tap values are read from inTaps starting at its first element. No length is sent, and an
        ' empty inTaps throws on the index before anything reaches the tap state.
        nspsLmslSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub
    'Procedure : 	   nspcLmslGetTaps
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspcLmslGetTaps(ByRef tapStPtr As NSPLmsTapState, ByRef outTaps() As SCplx)
        ' The first SCplx element is passed whole. The single-sample routines further down instead
        ' split a complex value into its re and im fields.
        nspcLmslGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspcLmslSetTaps
    '
    'Inputs :     inTaps   -  array containing one interleaved
    '                         data channel filter tap values.
    '             tapStPtr  - is the pointer for the tap state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspcLmslSetTaps(ByRef inTaps() As SCplx, ByRef tapStPtr As NSPLmsTapState)
        ' inTaps(LBound(inTaps)) throws for an empty array, so zero taps can never be set through
        ' this wrapper.
        nspcLmslSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub
    'Procedure : 	   nspdLmslGetTaps
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspdLmslGetTaps(ByRef tapStPtr As NSPLmsTapState, ByRef outTaps() As Double)
        ' The state parameter has the same NSPLmsTapState type in the s, c, d and z variants.
        ' Matching outTaps' element type to the precision the state was set up with rests on the
        ' caller.
        nspdLmslGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspdLmslSetTaps
    '
    'Inputs :     inTaps   -  array containing one interleaved
    '                         data channel filter tap values.
    '             tapStPtr  - is the pointer for the tap state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspdLmslSetTaps(ByRef inTaps() As Double, ByRef tapStPtr As NSPLmsTapState)
        ' Double taps are passed from element 0 with no count. An empty or Nothing inTaps fails in
        ' this wrapper before the native call.
        nspdLmslSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub
    'Procedure : 	   nspzLmslGetTaps
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspzLmslGetTaps(ByRef tapStPtr As NSPLmsTapState, ByRef outTaps() As DCplx)
        ' The first DCplx element is passed whole, and outTaps is not resized here.
        nspzLmslGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspzLmslSetTaps
    '
    'Inputs :     inTaps   -  array containing one interleaved
    '                         data channel filter tap values.
    '             tapStPtr  - is the pointer for the tap state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspzLmslSetTaps(ByRef inTaps() As DCplx, ByRef tapStPtr As NSPLmsTapState)
        ' Like the other SetTaps wrappers, this sends no length and makes no check, and an empty
        ' array throws on the index.
        nspzLmslSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub
    'Procedure : 	   nspwLmslGetTaps
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspwLmslGetTaps(ByRef tapStPtr As NSPWLmsTapState, ByRef outTaps() As Single)
        ' The w variants take NSPWLmsTapState rather than NSPLmsTapState, yet their taps still
        ' come back as Single.
        nspwLmslGetTapsP(tapStPtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspwLmslSetTaps
    '
    'Inputs :     inTaps   -  array containing one interleaved
    '                         data channel filter tap values.
    '             tapStPtr  - is the pointer for the tap state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspwLmslSetTaps(ByRef inTaps() As Single, ByRef tapStPtr As NSPWLmsTapState)
        ' Taps for the w state are written as Single, while the w delay line further down is
        ' Int16.
        nspwLmslSetTapsP(inTaps(LBound(inTaps)), tapStPtr)
    End Sub
    'Procedure : 	   nspsLmslGetDlyl
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     outDlyl  -   array to contain the delayline
    '                           original order interleaved
    '                           data channel values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspsLmslGetDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef outDlyl() As Single)
        ' outDlyl is filled from its first element on. Nothing here allocates or sizes it, so it
        ' must exist and be non-empty before the call.
        nspsLmslGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
    End Sub
    'Procedure : 	   nspsLmslSetDlyl
    '
    'Inputs :     inDlyl   -  array containing the delayline
    '                         original order interleaved
    '                         data channel values.
    '             tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : tapStPtr->tapsLen, tapStPtr->tapsX, tapStPtr->out,tapStPtr->pLeak, tapStPtr->pStep, dlyStPtr->dlyl,dlyStPtr->dlyLen   
    'Markets :     Audio, 

    Public Sub nspsLmslSetDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef inDlyl() As Single, ByRef dlyStPtr As NSPLmsDlyState)
        ' The order here is tap state, delay array, delay state, the same order the native call
        ' takes.
        nspsLmslSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
    End Sub
    'Procedure : 	   nspcLmslGetDlyl
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     outDlyl  -   array to contain the delayline
    '                           original order interleaved
    '                           data channel values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspcLmslGetDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef outDlyl() As SCplx)
        ' Complex delay line read. Element 0 of outDlyl is passed as a whole SCplx.
        nspcLmslGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
    End Sub
    'Procedure : 	   nspcLmslSetDlyl
    '
    'Inputs :     inDlyl   -  array containing the delayline
    '                         original order interleaved
    '                         data channel values.
    '             tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : tapStPtr->tapsLen, tapStPtr->tapsX, tapStPtr->out,tapStPtr->pLeak, tapStPtr->pStep, dlyStPtr->dlyl,dlyStPtr->dlyLen   
    'Markets :     Audio, 

    Public Sub nspcLmslSetDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef inDlyl() As SCplx, ByRef dlyStPtr As NSPLmsDlyState)
        ' Complex delay line write. An empty inDlyl throws on the index before either state is
        ' touched.
        nspcLmslSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
    End Sub
    'Procedure : 	   nspdLmslGetDlyl
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     outDlyl  -   array to contain the delayline
    '                           original order interleaved
    '                           data channel values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspdLmslGetDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef outDlyl() As Double)
        ' Double delay line read, with the same no-length rule as the other GetDlyl wrappers.
        nspdLmslGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
    End Sub
    'Procedure : 	   nspdLmslSetDlyl
    '
    'Inputs :     inDlyl   -  array containing the delayline
    '                         original order interleaved
    '                         data channel values.
    '             tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : tapStPtr->tapsLen, tapStPtr->tapsX, tapStPtr->out,tapStPtr->pLeak, tapStPtr->pStep, dlyStPtr->dlyl,dlyStPtr->dlyLen   
    'Markets :     Audio, 

    Public Sub nspdLmslSetDlyl(ByRef inDlyl() As Double, ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState)
        ' Unlike the other SetDlyl wrappers, this one takes inDlyl first. The arguments are
        ' reordered here so the native call still gets the tap state first, and callers using
        ' positional arguments must follow this wrapper's own order.
        nspdLmslSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
    End Sub
    'Procedure : 	   nspzLmslGetDlyl
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     outDlyl  -   array to contain the delayline
    '                           original order interleaved
    '                           data channel values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspzLmslGetDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef outDlyl() As DCplx)
        ' DCplx delay line read. outDlyl must exist and be non-empty, or the index throws before
        ' the call.
        nspzLmslGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
    End Sub
    'Procedure : 	   nspzLmslSetDlyl
    '
    'Inputs :     inDlyl   -  array containing the delayline
    '                         original order interleaved
    '                         data channel values.
    '             tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : tapStPtr->tapsLen, tapStPtr->tapsX, tapStPtr->out,tapStPtr->pLeak, tapStPtr->pStep, dlyStPtr->dlyl,dlyStPtr->dlyLen   
    'Markets :     Audio, 

    Public Sub nspzLmslSetDlyl(ByRef tapStPtr As NSPLmsTapState, ByRef inDlyl() As DCplx, ByRef dlyStPtr As NSPLmsDlyState)
        ' DCplx delay line write, ordered tap state, array, delay state, like the native call.
        nspzLmslSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
    End Sub
    'Procedure : 	   nspwLmslGetDlyl
    '
    'Inputs :     tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     outDlyl  -   array to contain the delayline
    '                           original order interleaved
    '                           data channel values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspwLmslGetDlyl(ByRef tapStPtr As NSPWLmsTapState, ByRef dlyStPtr As NSPWLmsDlyState, ByRef outDlyl() As Int16)
        ' The w delay line is read as Int16 through NSPWLms states, unlike the Single taps of the
        ' same w filter.
        nspwLmslGetDlylP(tapStPtr, dlyStPtr, outDlyl(LBound(outDlyl)))
    End Sub
    'Procedure : 	   nspwLmslSetDlyl
    '
    'Inputs :     inDlyl   -  array containing the delayline
    '                         original order interleaved
    '                         data channel values.
    '             tapStPtr  - is the pointer for the tap state
    '             dlyStPtr  - is the pointer for the delayline state
    'Outputs :     none
    'In-Outs :    none
    'Modifies : tapStPtr->tapsLen, tapStPtr->tapsX, tapStPtr->out,tapStPtr->pLeak, tapStPtr->pStep, dlyStPtr->dlyl,dlyStPtr->dlyLen   
    'Markets :     Audio, 

    Public Sub nspwLmslSetDlyl(ByRef tapStPtr As NSPWLmsTapState, ByRef inDlyl() As Int16, ByRef dlyStPtr As NSPWLmsDlyState)
        ' Int16 delay values are written from inDlyl(0) with no length, and an empty array throws
        ' here.
        nspwLmslSetDlylP(tapStPtr, inDlyl(LBound(inDlyl)), dlyStPtr)
    End Sub
    'Procedure : 	   nspsbLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array that contains the input data.
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data .
    'In-Outs :    none
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspsbLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Single, ByVal Errr As Single) As Single
        ' Errr is taken ByVal as a plain Single, unlike the complex variants that take an SCplx
        ' ByRef. The native result is returned as is.
        nspsbLmsl = nspsbLmslP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), Errr)
    End Function
    'Procedure : 	   nspcLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    Samp        - input sample .
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspcLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As SCplx, ByRef Errr As SCplx) As SCplx
        ' The SCplx sample and error are split into their re and im fields, so the native routine
        ' gets four Single arguments instead of two structures. The filtered value comes back as
        ' an SCplx return value.
        nspcLmsl = nspcLmslP(tapStPtr, dlyStPtr, samp.re, samp.im, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspcbLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    '              inSamps      --- input samples
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspcbLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As SCplx, ByRef Errr As SCplx) As SCplx
        ' Block form. The samples go as inSamps(0) with no count, while the one complex error is
        ' still split into re and im.
        nspcbLmsl = nspcbLmslP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspscLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    Samp        - input sample .
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspscLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As Single, ByRef Errr As SCplx) As SCplx
        ' Mixed form: the sample is a real Single, but the error and the result are complex SCplx.
        nspscLmsl = nspscLmslP(tapStPtr, dlyStPtr, samp, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspscbLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    '              inSamps      --- input samples
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspscbLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Single, ByRef Errr As SCplx) As SCplx
        ' Real block input with a complex error. inSamps(0) is indexed first, so an empty inSamps
        ' throws before the call.
        nspscbLmsl = nspscbLmslP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspdbLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array that contains the input data.
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data .
    'In-Outs :    none
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspdbLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Double, ByVal Errr As Double) As Double
        ' Double counterpart of nspsbLmsl. Errr is again a ByVal scalar, here a Double.
        nspdbLmsl = nspdbLmslP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), Errr)
    End Function
    'Procedure : 	   nspzLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    Samp        - input sample .
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspzLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As DCplx, ByRef Errr As DCplx) As DCplx
        ' The DCplx sample and error are split into their re and im fields for the native call.
        nspzLmsl = nspzLmslP(tapStPtr, dlyStPtr, samp.re, samp.im, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspzbLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    '              inSamps      --- input samples
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspzbLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As DCplx, ByRef Errr As DCplx) As DCplx
        ' Complex double block form. No sample count is taken from inSamps here.
        nspzbLmsl = nspzbLmslP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspdzLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    Samp        - input sample .
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspdzLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As Double, ByRef Errr As DCplx) As DCplx
        ' A real Double sample with a complex DCplx error and result.
        nspdzLmsl = nspdzLmslP(tapStPtr, dlyStPtr, samp, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspdzbLmsl
    '
    'Inputs :     tapStPtr    - tap state pointer
    '             dlyStPtr    - dly state pointer
    '              inSamps      --- input samples
    '             Errr        - error term for lms filtering.
    '
    'Outputs :
    '             Return    -  filtered output sample
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspdzbLmsl(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Double, ByRef Errr As DCplx) As DCplx
        ' Real Double block input, with the complex error split into re and im.
        nspdzbLmsl = nspdzbLmslP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspsbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps    - array that contains the input data.
    '             numIters   - array containing the number of
    '                             data samples to be processed.
    '
    'Outputs :    outSamps   - array to contain the output data.
    'In-Outs :    none
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspsbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Single, ByRef OutSamps() As Single, ByVal numIters As Int32)
        ' numIters is forwarded as given. It is not compared with inSamps.Length or
        ' OutSamps.Length here, and zero or negative values are not rejected on this side.
        nspsbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    'Procedure : 	   nspcLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    samp  - array of size numIters
    '                     of complex samples that, upon entry,
    '                     contains the input data. Upon exit,
    '                     contains filtering results.
    '
    'Outputs :
    '				         return
    '
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspcLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As SCplx) As SCplx
        ' This Na single-sample form takes no error term. Only the state and the sample's re and
        ' im fields are passed.
        nspcLmslNa = nspcLmslNaP(tapStPtr, dlyStPtr, samp.re, samp.im)
    End Function
    'Procedure : 	   nspcbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array of size numIters
    '                     of complex samples containing
    '                     the input data.
    '             numIters   - number of complex samples
    '                          to be processed.
    '
    'Outputs :   outSamps    - array of size numIters
    '					         of complex output samples.	
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspcbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Int32)
        ' Two arrays are passed, each from its first element. With numIters = 64, nothing here
        ' checks that both hold 64 SCplx elements.
        nspcbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    'Procedure : 	   nspscbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array of size numIters
    '                     of real Samp samples containing
    '                     the input data.
    '             numIters   - number of real samples
    '                          to be processed.
    '
    'Outputs :   outSamps    - array of size numIters
    '					         of complex output samples.	
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspscbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Single, ByRef OutSamps() As SCplx, ByVal numIters As Int32)
        ' Input is real Single and output is complex SCplx, so the two arrays have different
        ' element types and can never be the same array.
        nspscbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    'Procedure : 	   nspcsLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    samp  - array of size numIters
    '                     of complex samples that, upon entry,
    '                     contains the input data. Upon exit,
    '                     contains filtering results.
    '
    'Outputs :
    '				         return
    '
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspcsLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As SCplx) As SCplx
        ' Same argument shape as nspcLmslNa: the state plus the sample's re and im, with no error
        ' term.
        nspcsLmslNa = nspcsLmslNaP(tapStPtr, dlyStPtr, samp.re, samp.im)
    End Function
    'Procedure : 	   nspcsbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array of size numIters
    '                     of complex samples containing
    '                     the input data.
    '             numIters   - number of complex samples
    '                          to be processed.
    '
    'Outputs :   outSamps    - array of size numIters
    '					         of complex output samples.	
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspcsbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal numIters As Int32)
        ' Complex block in, complex block out. numIters passes through unchecked.
        nspcsbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    'Procedure : 	   nspdbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps    - array that contains the input data.
    '             numIters   - array containing the number of
    '                             data samples to be processed.
    '
    'Outputs :    outSamps   - array to contain the output data.
    'In-Outs :    none
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspdbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Double, ByRef OutSamps() As Double, ByVal numIters As Int32)
        ' Double block form. Both arrays are indexed at element 0 before the call, so an empty
        ' array on either side throws first.
        nspdbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    'Procedure : 	   nspzLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    samp  - array of size numIters
    '                     of complex samples that, upon entry,
    '                     contains the input data. Upon exit,
    '                     contains filtering results.
    '
    'Outputs :
    '				         return
    '
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspzLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As DCplx) As DCplx
        ' The DCplx sample is split into re and im with no error term, and the result is returned
        ' as a DCplx.
        nspzLmslNa = nspzLmslNaP(tapStPtr, dlyStPtr, samp.re, samp.im)
    End Function
    'Procedure : 	   nspzbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array of size numIters
    '                     of complex samples containing
    '                     the input data.
    '             numIters   - number of complex samples
    '                          to be processed.
    '
    'Outputs :   outSamps    - array of size numIters
    '					         of complex output samples.	
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspzbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Int32)
        ' numIters is passed unchanged and checked against neither array.
        nspzbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    'Procedure : 	   nspdzbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array of size numIters
    '                     of real Samp samples containing
    '                     the input data.
    '             numIters   - number of real samples
    '                          to be processed.
    '
    'Outputs :   outSamps    - array of size numIters
    '					         of complex output samples.	
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspdzbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As Double, ByRef OutSamps() As DCplx, ByVal numIters As Int32)
        ' Real Double input and complex DCplx output. The differing element types keep input and
        ' output in separate arrays.
        nspdzbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    'Procedure : 	   nspzdLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    'In-Outs :    samp  - array of size numIters
    '                     of real samples that, upon entry,
    '                     contains the input data. Upon exit,
    '                     contains filtering results.
    '
    'Outputs :
    '				         return
    '
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Function nspzdLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef samp As DCplx) As DCplx
        ' Takes a DCplx sample and splits it into re and im, the same shape as nspzLmslNa.
        nspzdLmslNa = nspzdLmslNaP(tapStPtr, dlyStPtr, samp.re, samp.im)
    End Function
    'Procedure : 	   nspzdbLmslNa
    '
    'Inputs :     tapStPtr   - tap state pointer
    '             dlyStPtr    - dly state pointer
    '             inSamps     - array of size numIters
    '                     of real samples containing
    '                     the input data.
    '             numIters   - number of real samples
    '                          to be processed.
    '
    'Outputs :   outSamps    - array of size numIters
    '					         of complex output samples.	
    'Modifies :    ALL  
    'Markets :     Audio, 

        Public   Sub nspzdbLmslNa(ByRef tapStPtr As NSPLmsTapState, ByRef dlyStPtr As NSPLmsDlyState, ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal numIters As Int32)
        ' Both arrays are DCplx() here, the same signature as nspzbLmslNa.
        nspzdbLmslNaP(tapStPtr, dlyStPtr, inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), numIters)
    End Sub
    '=========================non-inplace maybe multi-rate Versions of Single precision for LMS Algorithm ====================


    'Procedure : 	   nspsLmsInit
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspsLmsInit(ByVal lmsType As Int32, ByRef tapVals() As Single, ByVal tapsLenn As Int32, ByRef dlyVals() As Single, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByRef statePtr As NSPLmsState)
        ' lmsType is a raw Int32, and nothing here limits it to the listed types. tapsLenn is not
        ' compared with tapVals.Length or dlyVals.Length, and both arrays must be non-empty
        ' because their first elements are indexed.
        nspsLmsInitP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, statePtr)
    End Sub
    'Procedure : 	   nspsLmsInitMr
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    '             downFactor   - down sampling factor .
    '             downPhase    - factor that, when referenced along with downFactor,
    '                             sepcifies which phases are to be downsampled.
    '
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspsLmsInitMr(ByVal lmsType As Int32, ByRef tapVals() As Single, ByVal tapsLenn As Int32, ByRef dlyVals() As Single, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByVal downFactor As Int32, ByVal downPhase As Int32, ByRef statePtr As NSPLmsState)
        ' downFactor and downPhase are forwarded with no range check, placed after errDly and
        ' ahead of statePtr.
        nspsLmsInitMrP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, downFactor, downPhase, statePtr)
    End Sub
    'Procedure : 	   nspcLmsInit
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspcLmsInit(ByVal lmsType As Int32, ByRef tapVals() As SCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As SCplx, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByRef statePtr As NSPLmsState)
        ' Taps and delays are complex, but step and Leak stay Single.
        nspcLmsInitP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, statePtr)
    End Sub
    'Procedure : 	   nspcLmsInitMr
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    '             downFactor   - down sampling factor .
    '             downPhase    - factor that, when referenced along with downFactor,
    '                             sepcifies which phases are to be downsampled.
    '
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspcLmsInitMr(ByVal lmsType As Int32, ByRef tapVals() As SCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As SCplx, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByVal downFactor As Int32, ByVal downPhase As Int32, ByRef statePtr As NSPLmsState)
        ' Multi-rate complex init. downFactor and downPhase are forwarded unchecked, as in
        ' nspsLmsInitMr.
        nspcLmsInitMrP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, downFactor, downPhase, statePtr)
    End Sub
    'Procedure : 	   nspscLmsInit
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspscLmsInit(ByVal lmsType As Int32, ByRef tapVals() As SCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As Single, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByRef statePtr As NSPLmsState)
        ' Taps are complex SCplx while the delay values are real Single, so the two arrays have
        ' different element types.
        nspscLmsInitP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, statePtr)
    End Sub
    'Procedure : 	   nspscLmsInitMr
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspscLmsInitMr(ByVal lmsType As Int32, ByRef tapVals() As SCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As Single, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByVal downFactor As Int32, ByVal downPhase As Int32, ByRef statePtr As NSPLmsState)
        ' Mixed real and complex multi-rate init, with the same argument order as the other Mr
        ' wrappers.
        nspscLmsInitMrP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, downFactor, downPhase, statePtr)
    End Sub
    'Procedure : 	   nspdLmsInit
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspdLmsInit(ByVal lmsType As Int32, ByRef tapVals() As Double, ByVal tapsLenn As Int32, ByRef dlyVals() As Double, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByRef statePtr As NSPLmsState)
        ' Taps and delay line are Double, yet step and Leak are still Single, so the step
        ' and the leak carry only Single precision even here.
        nspdLmsInitP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, statePtr)
    End Sub
    'Procedure : 	   nspdLmsInitMr
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    '             downFactor   - down sampling factor .
    '             downPhase    - factor that, when referenced along with downFactor,
    '                             sepcifies which phases are to be downsampled.
    '
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspdLmsInitMr(ByVal lmsType As Int32, ByRef tapVals() As Double, ByVal tapsLenn As Int32, ByRef dlyVals() As Double, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByVal downFactor As Int32, ByVal downPhase As Int32, ByRef statePtr As NSPLmsState)
        ' Double multi-rate init. errDly, downFactor and downPhase are Int32 values forwarded
        ' unchanged.
        nspdLmsInitMrP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, downFactor, downPhase, statePtr)
    End Sub
    'Procedure : 	   nspzLmsInit
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspzLmsInit(ByVal lmsType As Int32, ByRef tapVals() As DCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As DCplx, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByRef statePtr As NSPLmsState)
        ' DCplx taps and delays with a Single step and leak. Both arrays must hold at least one
        ' element.
        nspzLmsInitP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, statePtr)
    End Sub
    'Procedure : 	   nspzLmsInitMr
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    '             downFactor   - down sampling factor .
    '             downPhase    - factor that, when referenced along with downFactor,
    '                             sepcifies which phases are to be downsampled.
    '
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspzLmsInitMr(ByVal lmsType As Int32, ByRef tapVals() As DCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As DCplx, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByVal downFactor As Int32, ByVal downPhase As Int32, ByRef statePtr As NSPLmsState)
        ' DCplx multi-rate init. Nothing here checks that tapsLenn matches the length of tapVals.
        nspzLmsInitMrP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, downFactor, downPhase, statePtr)
    End Sub
    'Procedure : 	   nspdzLmsInit
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspdzLmsInit(ByVal lmsType As Int32, ByRef tapVals() As DCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As Double, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByRef statePtr As NSPLmsState)
        ' Complex DCplx taps with real Double delay values.
        nspdzLmsInitP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, statePtr)
    End Sub
    'Procedure : 	   nspdzLmsInitMr
    '
    'Inputs :     lmsType        - an enumerated lms type
    '                                LMS_NORMAL.
    '                                LMS1.
    '                                LMS_SIGN_ERROR.
    '             tapVals      - pointer to the taps values.
    '             tapsLen      - number of taps.
    '             dlyVals      --  pointer to initial delay line values
    '             step         - step value.
    '             Leak         - is the tap leak factor.
    '             errDly       - error postponement .
    'Outputs :     statePtr     - pointer to the
    '                               initialized LMS state structure to fill in
    '
    'In-Outs :    none
    'Modifies : ALL               
    'Markets :     Audio, 

    Public Sub nspdzLmsInitMr(ByVal lmsType As Int32, ByRef tapVals() As DCplx, ByVal tapsLenn As Int32, ByRef dlyVals() As Double, ByVal [step] As Single, ByVal Leak As Single, ByVal errDly As Int32, ByVal downFactor As Int32, ByVal downPhase As Int32, ByRef statePtr As NSPLmsState)
        ' Mixed multi-rate init. downFactor and downPhase follow errDly, as in the other Mr
        ' wrappers.
        nspdzLmsInitMrP(lmsType, tapVals(LBound(tapVals)), tapsLenn, dlyVals(LBound(dlyVals)), [step], Leak, errDly, downFactor, downPhase, statePtr)
    End Sub
    'Procedure : 	   nspsbLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    '             inSamps     - array that contains the input data.
    '             Errr        - array containing the integral error
    '                           terms associated with each filtering operation
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data .
    'In-Outs :    none
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspsbLms(ByRef statePtr As NSPLmsState, ByRef inSamps() As Single, ByVal Errr As Single) As Single
        ' Here the whole filter is held in one NSPLmsState rather than in separate tap and delay
        ' states. Errr is a single ByVal Single.
        nspsbLms = nspsbLmsP(statePtr, inSamps(LBound(inSamps)), Errr)
    End Function
    'Procedure : 	   nspcLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    'In-Outs :    samp        -  sample upon entry, contains
    '                            the complex input data. Upon exit contains
    '                            the last filtered output data.
    '             Errr        - integral error term.
    '
    'Outputs :
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspcLms(ByRef statePtr As NSPLmsState, ByRef samp As SCplx, ByRef Errr As SCplx) As SCplx
        ' The complex sample and error are split into re and im fields, and the filtered value is
        ' returned as an SCplx.
        nspcLms = nspcLmsP(statePtr, samp.re, samp.im, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspcbLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    '             inSamps     - array that contains the input data.
    '             Errr        - array containing the integral error
    '                           terms.
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data.
    'In-Outs :    none
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspcbLms(ByRef statePtr As NSPLmsState, ByRef inSamps() As SCplx, ByRef Errr As SCplx) As SCplx
        ' Complex block input from element 0 with no count. The error is one SCplx split into re
        ' and im.
        nspcbLms = nspcbLmsP(statePtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspscLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    'In-Outs :    samp        -  sample upon entry, contains
    '                            the real input data. Upon exit contains
    '                            the last filtered output data.
    '             Errr        - integral error term.
    '
    'Outputs :
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspscLms(ByRef statePtr As NSPLmsState, ByVal samp As Single, ByRef Errr As SCplx) As SCplx
        ' samp is taken ByVal here, unlike the ByRef sample in nspscLmsl, so the caller's variable
        ' cannot be changed through this wrapper.
        nspscLms = nspscLmsP(statePtr, samp, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspscbLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    '             inSamps     - array that contains the real input data.
    '             Errr        - array containing the integral error
    '                           terms.
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data.
    'In-Outs :    none
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspscbLms(ByRef statePtr As NSPLmsState, ByRef inSamps() As Single, ByRef Errr As SCplx) As SCplx
        ' Real Single block with a complex error, returning an SCplx.
        nspscbLms = nspscbLmsP(statePtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspdbLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    '             inSamps     - array that contains the input data.
    '             Errr        - array containing the integral error
    '                           terms associated with each filtering operation
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data .
    'In-Outs :    none
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspdbLms(ByRef statePtr As NSPLmsState, ByRef inSamps() As Double, ByVal Errr As Double) As Double
        ' Double block form taking a single ByVal Double error.
        nspdbLms = nspdbLmsP(statePtr, inSamps(LBound(inSamps)), Errr)
    End Function
    'Procedure : 	   nspzLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    'In-Outs :    samp        -  sample upon entry, contains
    '                            the complex input data. Upon exit contains
    '                            the last filtered output data.
    '             Errr        - integral error term.
    '
    'Outputs :
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspzLms(ByRef statePtr As NSPLmsState, ByRef samp As DCplx, ByRef Errr As DCplx) As DCplx
        ' The DCplx sample and error are split into re and im fields.
        nspzLms = nspzLmsP(statePtr, samp.re, samp.im, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspzbLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    '             inSamps     - array that contains the complex input data.
    '             Errr        - array containing the integral error
    '                           terms.
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data.
    'In-Outs :    none
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspzbLms(ByRef statePtr As NSPLmsState, ByRef inSamps() As DCplx, ByRef Errr As DCplx) As DCplx
        ' DCplx block input, passed from element 0 with no count.
        nspzbLms = nspzbLmsP(statePtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspdzLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    'In-Outs :    samp        -  sample upon entry, contains
    '                            the real input data. Upon exit contains
    '                            the last filtered output data.
    '             Errr        - integral error term.
    '
    'Outputs :
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspdzLms(ByRef statePtr As NSPLmsState, ByVal samp As Double, ByRef Errr As DCplx) As DCplx
        ' samp is ByVal Double, so this call never changes the caller's sample variable.
        nspdzLms = nspdzLmsP(statePtr, samp, Errr.re, Errr.im)
    End Function
    'Procedure : 	   nspdzbLms
    '
    'Inputs :     statePtr    - pointer to the LMS state structure.
    '             inSamps     - array that contains the real input data.
    '             Errr        - array containing the integral error
    '                           terms.
    '
    'Outputs :
    '             Return    -  the first element of the array contains
    '                            the last filtered output data.
    'In-Outs :    none
    'Modifies :   statePtr->dlyLen,statePtr->tapsLen, statePtr->tapsX, statePtr->dlyIndex, statePtr->pStep, statePtr->out,statePtr->pLeak, statePtr->pDly, statePtr->pDlyTmp,statePtr->pErrMod, statePtr->pTaps, statePtr->pTapsTmp 
    'Markets :     Audio, 

    Public Function nspdzbLms(ByRef statePtr As NSPLmsState, ByRef inSamps() As Double, ByRef Errr As DCplx) As DCplx
        ' Real Double block input with a DCplx error, returning a DCplx.
        nspdzbLms = nspdzbLmsP(statePtr, inSamps(LBound(inSamps)), Errr.re, Errr.im)
    End Function

    'Procedure : 	   nspsLmsGetTaps
    '
    'Inputs :     statePtr  - is the pointer to the LMS state structure.
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspsLmsGetTaps(ByRef statePtr As NSPLmsState, ByRef outTaps() As Single)
        ' outTaps is passed from element 0 and never resized here, so the caller must allocate it
        ' first.
        nspsLmsGetTapsP(statePtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspsLmsSetTaps
    '
    'Inputs :     inTaps    - array containing one interleaved
    '                           data channel filter tap values.
    '             statePtr  - is the pointer to the LMS state structure.
    'Outputs :      none
    '
    'In-Outs :    none
    'Modifies : statePtr->tapsX statePtr->tapsLen statePtr->pLeak statePtr->pStep statePtr->out  
    'Markets :     Audio, 

    Public Sub nspsLmsSetTaps(ByRef inTaps() As Single, ByRef statePtr As NSPLmsState)
        ' inTaps comes before statePtr, the reverse of the Get wrapper above. An empty array
        ' throws on the index, so the call is never made and the state is left as it was.
        nspsLmsSetTapsP(inTaps(LBound(inTaps)), statePtr)
    End Sub
    'Procedure : 	   nspcLmsGetTaps
    '
    'Inputs :     statePtr  - is the pointer to the LMS state structure.
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspcLmsGetTaps(ByRef statePtr As NSPLmsState, ByRef outTaps() As SCplx)
        ' Complex tap read into an SCplx() that the caller allocates.
        nspcLmsGetTapsP(statePtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspcLmsSetTaps
    '
    'Inputs :     inTaps    - array containing one interleaved
    '                           data channel filter tap values.
    '             statePtr  - is the pointer to the LMS state structure.
    'Outputs :      none
    '
    'In-Outs :    none
    'Modifies : statePtr->tapsX statePtr->tapsLen statePtr->pLeak statePtr->pStep statePtr->out  
    'Markets :     Audio, 

    Public Sub nspcLmsSetTaps(ByRef inTaps() As SCplx, ByRef statePtr As NSPLmsState)
        ' Complex tap write. The array comes first and the state second, and an empty inTaps
        ' throws before the call.
        nspcLmsSetTapsP(inTaps(LBound(inTaps)), statePtr)
    End Sub
    'Procedure : 	   nspdLmsGetTaps
    '
    'Inputs :     statePtr  - is the pointer to the LMS state structure.
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspdLmsGetTaps(ByRef statePtr As NSPLmsState, ByRef outTaps() As Double)
        ' Double tap read from the single state, with no length passed.
        nspdLmsGetTapsP(statePtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspdLmsSetTaps
    '
    'Inputs :     inTaps    - array containing one interleaved
    '                           data channel filter tap values.
    '             statePtr  - is the pointer to the LMS state structure.
    'Outputs :      none
    '
    'In-Outs :    none
    'Modifies : statePtr->tapsX statePtr->tapsLen statePtr->pLeak statePtr->pStep statePtr->out  
    'Markets :     Audio, 

    Public Sub nspdLmsSetTaps(ByRef inTaps() As Double, ByRef statePtr As NSPLmsState)
        ' Double tap write. Element 0 is indexed before the call, so a Nothing or empty array
        ' fails here.
        nspdLmsSetTapsP(inTaps(LBound(inTaps)), statePtr)
    End Sub
    'Procedure : 	   nspzLmsGetTaps
    '
    'Inputs :     statePtr  - is the pointer to the LMS state structure.
    'Outputs :     outTaps  -   array to contain one interleaved
    '                           data channel filter tap values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspzLmsGetTaps(ByRef statePtr As NSPLmsState, ByRef outTaps() As DCplx)
        ' DCplx tap read. outTaps is not sized on this side.
        nspzLmsGetTapsP(statePtr, outTaps(LBound(outTaps)))
    End Sub
    'Procedure : 	   nspzLmsSetTaps
    '
    'Inputs :     inTaps    - array containing one interleaved
    '                           data channel filter tap values.
    '             statePtr  - is the pointer to the LMS state structure.
    'Outputs :      none
    '
    'In-Outs :    none
    'Modifies : statePtr->tapsX statePtr->tapsLen statePtr->pLeak statePtr->pStep statePtr->out  
    'Markets :     Audio, 

    Public Sub nspzLmsSetTaps(ByRef inTaps() As DCplx, ByRef statePtr As NSPLmsState)
        ' DCplx tap write, with the array first and the state second, like the other SetTaps
        ' wrappers.
        nspzLmsSetTapsP(inTaps(LBound(inTaps)), statePtr)
    End Sub
    'Procedure : 	   nspsLmsGetDlyl
    '
    'Inputs :     statePtr  - is the pointer to the LMS state structure.
    'Outputs :     outDlyl  -   array to contain the delayline
    '                           original order interleaved
    '                           data channel values.
    'In-Outs :    none
    'Modifies : none               
    'Markets :     Audio, 

    Public Sub nspsLmsGetDlyl(ByRef statePtr As NSPLmsState, ByRef outDlyl() As Single)
        ' outDlyl is passed from element 0 with no length, and the caller must create it first.
        nspsLmsGetDlylP(statePtr, outDlyl(LBound(outDlyl)))
    End Sub
    'Procedure : 	   nspsLmsSetDlyl
    '
    'Inputs :     inDlyl    - array containing the delayline
    '                           original order interleaved
    '                           data channel values.
    '             statePtr  - is the pointer to the LMS state structure.
    'Outputs :      none
    'In-Outs :    none
    'Modifies : statePtr->dlyl statePtr->dlyLen 
    'Markets :     Audio, 

    Public Sub nspsLmsSetDlyl(ByRef inDlyl() As Single, ByRef statePtr As NSPLmsState)
        ' Delay values are written into the state from inDlyl(0). statePtr comes second here, the
        ' reverse of nspsLmsGetDlyl above.
        nspsLmsSetDlylP(inDlyl(LBound(inDlyl)), statePtr)
    End Sub


#End Region

End Module
