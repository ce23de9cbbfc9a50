' Lets a set of signal routines be called with ordinary VB arrays: A-law and mu-law conversion,
' Tone, Trngl, RandUni and RandGaus generators, Bartlett, Blackman, Hamming, Hann and Kaiser
' windows, Dft, Goertz, Fft and the MpyRCPack multiplies. Each wrapper takes the element at the
' array's lower bound and passes it by reference to the routine of the same name with a P suffix.
' The callee therefore receives where the array's storage begins, not the array object. All other
' arguments are forwarded unchanged. No wrapper checks lengths, allocates, or keeps state of its
' own. State structures and ScaleFactor pass straight through by reference, so whatever the callee
' leaves in them is what the caller sees.
Partial Module modSPL2VB
    ''' <summary>
    ''' Src(LBound(Src)) and Dst(LBound(Dst)) are evaluated before the call. An empty array raises
    ''' an index error and Nothing fails inside LBound, so the callee is never reached in either
    ''' case. lenn is not compared with either array's length, so the caller must size both Src and
    ''' Dst for at least lenn elements.
    ''' </summary>
    Public Sub nspsbLinToALaw(ByRef Src() As Single, ByRef Dst() As Byte, ByVal lenn As Integer)
        nspsbLinToALawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
    End Sub
    ''' <summary>
    ''' Same forwarding as the Single form; only the source element type handed to the callee
    ''' changes, with Dst still a Byte array.
    ''' </summary>
    Public Sub nspdbLinToALaw(ByRef Src() As Double, ByRef Dst() As Byte, ByVal lenn As Integer)
        nspdbLinToALawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
    End Sub
    ''' <summary>
    ''' Short source form: the first Short is passed by reference and lenn is forwarded as the
    ''' count, with no check against either array's length.
    ''' </summary>
    Public Sub nspwbLinToALaw(ByRef Src() As Short, ByRef Dst() As Byte, ByVal lenn As Integer)
        nspwbLinToALawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
    End Sub
    ''' <summary>
    ''' Byte-to-byte form. Src and Dst are separate parameters, so passing one array for both hands
    ''' the callee the same starting element twice.
    ''' </summary>
    Public Sub nspbMuLawToALaw(ByRef Src() As Byte, ByRef Dst() As Byte, ByVal lenn As Integer)
        nspbMuLawToALawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
    End Sub
    ''' <summary>
    ''' Mirror of nspbMuLawToALaw with the same Byte arrays and count. Only the callee differs, so
    ''' the same sizing rule applies to both arrays.
    ''' </summary>
    Public Sub nspbALawToMuLaw(ByRef Src() As Byte, ByRef Dst() As Byte, ByVal lenn As Integer)
        nspbALawToMuLawP(Src(LBound(Src)), Dst(LBound(Dst)), lenn)
    End Sub

End Module

'sTone
Partial Module modSPL2VB
    ''' <summary>
    ''' statePtr is forwarded by reference, so the callee works on the caller's own state variable
    ''' rather than a copy. Reusing one variable across calls keeps whatever the callee left in it,
    ''' while a freshly initialised one starts over. SampsLenn goes through unchecked, so Samps must
    ''' hold at least that many elements.
    ''' </summary>
    Public Sub nspsbTone(ByRef statePtr As NSPSToneState, ByRef Samps() As Single, ByVal SampsLenn As Integer)
        nspsbToneP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Complex form. Elements of an SCplx array are structures laid out one after another, so
    ''' passing the first by reference gives the callee consecutive complex samples.
    ''' </summary>
    Public Sub nspcbTone(ByRef statePtr As NSPCToneState, ByRef Samps() As SCplx, ByVal SampsLenn As Integer)
        nspcbToneP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Double form; both the state type and the element type change together, and the two must
    ''' match for the callee to accept the call.
    ''' </summary>
    Public Sub nspdbTone(ByRef statePtr As NSPDToneState, ByRef Samps() As Double, ByVal SampsLenn As Integer)
        nspdbToneP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' DCplx form: the first double-precision complex structure is passed by reference, with the
    ''' same state and count rules as the Single form.
    ''' </summary>
    Public Sub nspzbTone(ByRef statePtr As NSPZToneState, ByRef Samps() As DCplx, ByVal SampsLenn As Integer)
        nspzbToneP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Short form; same contract: state by reference, first element by reference, count unchecked.
    ''' </summary>
    Public Sub nspwbTone(ByRef statePtr As NSPWToneState, ByRef Samps() As Short, ByVal SampsLenn As Integer)
        nspwbToneP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' WCplx form, the last of the six Tone variants. Each variant differs from the others only in
    ''' its state and element types.
    ''' </summary>
    Public Sub nspvbTone(ByRef statePtr As NSPVToneState, ByRef Samps() As WCplx, ByVal SampsLenn As Integer)
        nspvbToneP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
End Module


Partial Module modSPL2VB
    ''' <summary>
    ''' Same shape as the Tone wrappers: a typed state passed by reference, then the first sample
    ''' element and a count. The callee sees the state exactly as the caller holds it at call time.
    ''' </summary>
    Public Sub nspsbTrngl(ByRef statePtr As NSPSTrnglState, ByRef Samps() As Single, ByVal SampsLenn As Integer)
        nspsbTrnglP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' SCplx variant; the state type NSPCTrnglState pairs with complex single-precision samples.
    ''' </summary>
    Public Sub nspcbTrngl(ByRef statePtr As NSPCTrnglState, ByRef Samps() As SCplx, ByVal SampsLenn As Integer)
        nspcbTrnglP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Double variant of the same pattern.
    ''' </summary>
    Public Sub nspdbTrngl(ByRef statePtr As NSPDTrnglState, ByRef Samps() As Double, ByVal SampsLenn As Integer)
        nspdbTrnglP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' DCplx variant; its state type must match the element type, as in every other variant.
    ''' </summary>
    Public Sub nspzbTrngl(ByRef statePtr As NSPZTrnglState, ByRef Samps() As DCplx, ByVal SampsLenn As Integer)
        nspzbTrnglP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Short variant; SampsLenn is forwarded unchecked like the rest.
    ''' </summary>
    Public Sub nspwbTrngl(ByRef statePtr As NSPWTrnglState, ByRef Samps() As Short, ByVal SampsLenn As Integer)
        nspwbTrnglP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' WCplx variant, completing the six Trngl forms.
    ''' </summary>
    Public Sub nspvbTrngl(ByRef statePtr As NSPVTrnglState, ByRef Samps() As WCplx, ByVal SampsLenn As Integer)
        nspvbTrnglP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
End Module


Partial Module modSPL2VB
    ''' <summary>
    ''' Another state-plus-buffer generator. The state is shared by reference, so calling twice with
    ''' the same statePtr continues from what the first call left in it rather than repeating it.
    ''' </summary>
    Public Sub nspsbRandUni(ByRef statePtr As NSPSRandUniState, ByRef Samps() As Single, ByVal SampsLenn As Integer)
        nspsbRandUniP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' SCplx variant; each sample is one SCplx structure in the array.
    ''' </summary>
    Public Sub nspcbRandUni(ByRef statePtr As NSPCRandUniState, ByRef Samps() As SCplx, ByVal SampsLenn As Integer)
        nspcbRandUniP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Double variant.
    ''' </summary>
    Public Sub nspdbRandUni(ByRef statePtr As NSPDRandUniState, ByRef Samps() As Double, ByVal SampsLenn As Integer)
        nspdbRandUniP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' DCplx variant.
    ''' </summary>
    Public Sub nspzbRandUni(ByRef statePtr As NSPZRandUniState, ByRef Samps() As DCplx, ByVal SampsLenn As Integer)
        nspzbRandUniP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Short variant.
    ''' </summary>
    Public Sub nspwbRandUni(ByRef statePtr As NSPWRandUniState, ByRef Samps() As Short, ByVal SampsLenn As Integer)
        nspwbRandUniP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' WCplx variant, the last RandUni form.
    ''' </summary>
    Public Sub nspvbRandUni(ByRef statePtr As NSPVRandUniState, ByRef Samps() As WCplx, ByVal SampsLenn As Integer)
        nspvbRandUniP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
End Module


Partial Module modSPL2VB
    ''' <summary>
    ''' Same contract as RandUni: state by reference, first element, count. Only the callee differs.
    ''' </summary>
    Public Sub nspsbRandGaus(ByRef statePtr As NSPSRandGausState, ByRef Samps() As Single, ByVal SampsLenn As Integer)
        nspsbRandGausP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' SCplx variant of RandGaus.
    ''' </summary>
    Public Sub nspcbRandGaus(ByRef statePtr As NSPCRandGausState, ByRef Samps() As SCplx, ByVal SampsLenn As Integer)
        nspcbRandGausP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Double variant.
    ''' </summary>
    Public Sub nspdbRandGaus(ByRef statePtr As NSPDRandGausState, ByRef Samps() As Double, ByVal SampsLenn As Integer)
        nspdbRandGausP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' DCplx variant.
    ''' </summary>
    Public Sub nspzbRandGaus(ByRef statePtr As NSPZRandGausState, ByRef Samps() As DCplx, ByVal SampsLenn As Integer)
        nspzbRandGausP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' Short variant.
    ''' </summary>
    Public Sub nspwbRandGaus(ByRef statePtr As NSPWRandGausState, ByRef Samps() As Short, ByVal SampsLenn As Integer)
        nspwbRandGausP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
    ''' <summary>
    ''' WCplx variant, the last RandGaus form.
    ''' </summary>
    Public Sub nspvbRandGaus(ByRef statePtr As NSPVRandGausState, ByRef Samps() As WCplx, ByVal SampsLenn As Integer)
        nspvbRandGausP(statePtr, Samps(LBound(Samps)), SampsLenn)
    End Sub
End Module


Partial Module modSPL2VB
    ''' <summary>
    ''' Window wrappers take only Vec and N. With no separate output array, any result the callee
    ''' produces can come back only through Vec itself, so Vec's contents may differ after the call.
    ''' N is not checked against Vec's length.
    ''' </summary>
    Public Sub nspsWinBartlett(ByRef Vec() As Single, ByVal N As Integer)
        nspsWinBartlettP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' SCplx form; Vec holds complex structures handed over from the first one.
    ''' </summary>
    Public Sub nspcWinBartlett(ByRef Vec() As SCplx, ByVal N As Integer)
        nspcWinBartlettP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Double form.
    ''' </summary>
    Public Sub nspdWinBartlett(ByRef Vec() As Double, ByVal N As Integer)
        nspdWinBartlettP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' DCplx form.
    ''' </summary>
    Public Sub nspzWinBartlett(ByRef Vec() As DCplx, ByVal N As Integer)
        nspzWinBartlettP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Short form.
    ''' </summary>
    Public Sub nspwWinBartlett(ByRef Vec() As Short, ByVal N As Integer)
        nspwWinBartlettP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' WCplx form, the last Bartlett variant.
    ''' </summary>
    Public Sub nspvWinBartlett(ByRef Vec() As WCplx, ByVal N As Integer)
        nspvWinBartlettP(Vec(LBound(Vec)), N)
    End Sub
End Module


Partial Module modSPL2VB
    ''' <summary>
    ''' alpha is an extra parameter that follows the precision family: Single for the s, c, w and v
    ''' forms and Double for the d and z forms. It is forwarded by value, unchanged.
    ''' </summary>
    Public Sub nspsWinBlackman(ByRef Vec() As Single, ByVal N As Integer, ByVal alpha As Single)
        nspsWinBlackmanP(Vec(LBound(Vec)), N, alpha)
    End Sub
    ''' <summary>
    ''' SCplx form; alpha stays Single.
    ''' </summary>
    Public Sub nspcWinBlackman(ByRef Vec() As SCplx, ByVal N As Integer, ByVal alpha As Single)
        nspcWinBlackmanP(Vec(LBound(Vec)), N, alpha)
    End Sub
    ''' <summary>
    ''' Double form; alpha is Double here.
    ''' </summary>
    Public Sub nspdWinBlackman(ByRef Vec() As Double, ByVal N As Integer, ByVal alpha As Double)
        nspdWinBlackmanP(Vec(LBound(Vec)), N, alpha)
    End Sub
    ''' <summary>
    ''' DCplx form; alpha is Double, matching nspdWinBlackman.
    ''' </summary>
    Public Sub nspzWinBlackman(ByRef Vec() As DCplx, ByVal N As Integer, ByVal alpha As Double)
        nspzWinBlackmanP(Vec(LBound(Vec)), N, alpha)
    End Sub
    ''' <summary>
    ''' Short form; alpha is Single even though the samples are Short.
    ''' </summary>
    Public Sub nspwWinBlackman(ByRef Vec() As Short, ByVal N As Integer, ByVal alpha As Single)
        nspwWinBlackmanP(Vec(LBound(Vec)), N, alpha)
    End Sub
    ''' <summary>
    ''' WCplx form; alpha is Single.
    ''' </summary>
    Public Sub nspvWinBlackman(ByRef Vec() As WCplx, ByVal N As Integer, ByVal alpha As Single)
        nspvWinBlackmanP(Vec(LBound(Vec)), N, alpha)
    End Sub

End Module

Partial Module modSPL2VB
    ''' <summary>
    ''' Takes no alpha parameter; otherwise identical in calling pattern to the Blackman wrappers
    ''' above it.
    ''' </summary>
    Public Sub nspsWinBlackmanStd(ByRef Vec() As Single, ByVal N As Integer)
        nspsWinBlackmanStdP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' SCplx form.
    ''' </summary>
    Public Sub nspcWinBlackmanStd(ByRef Vec() As SCplx, ByVal N As Integer)
        nspcWinBlackmanStdP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Double form.
    ''' </summary>
    Public Sub nspdWinBlackmanStd(ByRef Vec() As Double, ByVal N As Integer)
        nspdWinBlackmanStdP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' DCplx form.
    ''' </summary>
    Public Sub nspzWinBlackmanStd(ByRef Vec() As DCplx, ByVal N As Integer)
        nspzWinBlackmanStdP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Short form.
    ''' </summary>
    Public Sub nspwWinBlackmanStd(ByRef Vec() As Short, ByVal N As Integer)
        nspwWinBlackmanStdP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' WCplx form.
    ''' </summary>
    Public Sub nspvWinBlackmanStd(ByRef Vec() As WCplx, ByVal N As Integer)
        nspvWinBlackmanStdP(Vec(LBound(Vec)), N)
    End Sub

End Module

Partial Module modSPL2VB
    ''' <summary>
    ''' Same two-argument pattern as nspsWinBlackmanStd; only the callee differs.
    ''' </summary>
    Public Sub nspsWinBlackmanOpt(ByRef Vec() As Single, ByVal N As Integer)
        nspsWinBlackmanOptP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' SCplx form.
    ''' </summary>
    Public Sub nspcWinBlackmanOpt(ByRef Vec() As SCplx, ByVal N As Integer)
        nspcWinBlackmanOptP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Double form.
    ''' </summary>
    Public Sub nspdWinBlackmanOpt(ByRef Vec() As Double, ByVal N As Integer)
        nspdWinBlackmanOptP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' DCplx form.
    ''' </summary>
    Public Sub nspzWinBlackmanOpt(ByRef Vec() As DCplx, ByVal N As Integer)
        nspzWinBlackmanOptP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Short form.
    ''' </summary>
    Public Sub nspwWinBlackmanOpt(ByRef Vec() As Short, ByVal N As Integer)
        nspwWinBlackmanOptP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' WCplx form.
    ''' </summary>
    Public Sub nspvWinBlackmanOpt(ByRef Vec() As WCplx, ByVal N As Integer)
        nspvWinBlackmanOptP(Vec(LBound(Vec)), N)
    End Sub
End Module


Partial Module modSPL2VB
    ''' <summary>
    ''' Two-argument window wrapper: first element of Vec by reference plus N.
    ''' </summary>
    Public Sub nspsWinHamming(ByRef Vec() As Single, ByVal N As Integer)
        nspsWinHammingP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' SCplx form.
    ''' </summary>
    Public Sub nspcWinHamming(ByRef Vec() As SCplx, ByVal N As Integer)
        nspcWinHammingP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Double form.
    ''' </summary>
    Public Sub nspdWinHamming(ByRef Vec() As Double, ByVal N As Integer)
        nspdWinHammingP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' DCplx form.
    ''' </summary>
    Public Sub nspzWinHamming(ByRef Vec() As DCplx, ByVal N As Integer)
        nspzWinHammingP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Short form.
    ''' </summary>
    Public Sub nspwWinHamming(ByRef Vec() As Short, ByVal N As Integer)
        nspwWinHammingP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' WCplx form.
    ''' </summary>
    Public Sub nspvWinHamming(ByRef Vec() As WCplx, ByVal N As Integer)
        nspvWinHammingP(Vec(LBound(Vec)), N)
    End Sub

End Module

Partial Module modSPL2VB
    ''' <summary>
    ''' Same pattern as the Hamming wrappers, Vec and N only.
    ''' </summary>
    Public Sub nspsWinHann(ByRef Vec() As Single, ByVal N As Integer)
        nspsWinHannP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' SCplx form.
    ''' </summary>
    Public Sub nspcWinHann(ByRef Vec() As SCplx, ByVal N As Integer)
        nspcWinHannP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Double form.
    ''' </summary>
    Public Sub nspdWinHann(ByRef Vec() As Double, ByVal N As Integer)
        nspdWinHannP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' DCplx form.
    ''' </summary>
    Public Sub nspzWinHann(ByRef Vec() As DCplx, ByVal N As Integer)
        nspzWinHannP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' Short form.
    ''' </summary>
    Public Sub nspwWinHann(ByRef Vec() As Short, ByVal N As Integer)
        nspwWinHannP(Vec(LBound(Vec)), N)
    End Sub
    ''' <summary>
    ''' WCplx form.
    ''' </summary>
    Public Sub nspvWinHann(ByRef Vec() As WCplx, ByVal N As Integer)
        nspvWinHannP(Vec(LBound(Vec)), N)
    End Sub

End Module

Partial Module modSPL2VB
    ''' <summary>
    ''' beta is the extra parameter here. It is Double only in nspdWinKaiser; every other form, the
    ''' DCplx one included, takes Single and passes it on as Single.
    ''' </summary>
    Public Sub nspsWinKaiser(ByRef Vec() As Single, ByVal N As Integer, ByVal beta As Single)
        nspsWinKaiserP(Vec(LBound(Vec)), N, beta)
    End Sub
    ''' <summary>
    ''' SCplx form with Single beta.
    ''' </summary>
    Public Sub nspcWinKaiser(ByRef Vec() As SCplx, ByVal N As Integer, ByVal beta As Single)
        nspcWinKaiserP(Vec(LBound(Vec)), N, beta)
    End Sub
    ''' <summary>
    ''' Double form; the only variant whose beta is Double.
    ''' </summary>
    Public Sub nspdWinKaiser(ByRef Vec() As Double, ByVal N As Integer, ByVal beta As Double)
        nspdWinKaiserP(Vec(LBound(Vec)), N, beta)
    End Sub
    ''' <summary>
    ''' DCplx form; beta is declared Single, unlike nspdWinKaiser.
    ''' </summary>
    Public Sub nspzWinKaiser(ByRef Vec() As DCplx, ByVal N As Integer, ByVal beta As Single)
        nspzWinKaiserP(Vec(LBound(Vec)), N, beta)
    End Sub
    ''' <summary>
    ''' Short form with Single beta.
    ''' </summary>
    Public Sub nspwWinKaiser(ByRef Vec() As Short, ByVal N As Integer, ByVal beta As Single)
        nspwWinKaiserP(Vec(LBound(Vec)), N, beta)
    End Sub
    ''' <summary>
    ''' WCplx form with Single beta.
    ''' </summary>
    Public Sub nspvWinKaiser(ByRef Vec() As WCplx, ByVal N As Integer, ByVal beta As Single)
        nspvWinKaiserP(Vec(LBound(Vec)), N, beta)
    End Sub
End Module


Partial Module modSPL2VB
    ''' <summary>
    ''' Unlike the Fft wrappers further down, this one takes Length as an element count rather than
    ''' an Order. It also has separate input and output parameters, each anchored at its own lower
    ''' bound. FLAGS is forwarded without interpretation.
    ''' </summary>
    Public Sub nspcDft(ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal Length As Integer, ByVal FLAGS As Integer)
        nspcDftP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Length, FLAGS)
    End Sub
    ''' <summary>
    ''' Double-precision complex form with the same parameter shape.
    ''' </summary>
    Public Sub nspzDft(ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal Length As Integer, ByVal FLAGS As Integer)
        nspzDftP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Length, FLAGS)
    End Sub
    ''' <summary>
    ''' The WCplx form adds ScaleMode and ScaleFactor. ScaleFactor is ByRef, so any value the callee
    ''' writes to it reaches the caller's variable.
    ''' </summary>
    Public Sub nspvDft(ByRef inSamps() As WCplx, ByRef OutSamps() As WCplx, ByVal Length As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspvDftP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Length, FLAGS, ScaleMode, ScaleFactor)
    End Sub
End Module

Partial Module modSPL2VB
    ''' <summary>
    ''' These are functions: the callee's return value is assigned to the function name and returned
    ''' unchanged. stPtr goes by reference as with the generators, so its contents after the call
    ''' are whatever the callee left. The s and c forms return SCplx.
    ''' </summary>
    Public Function nspsbGoertz(ByRef stPtr As NSPSGoertzState, ByRef inSamps() As Single, ByVal lenn As Integer) As SCplx
        nspsbGoertz = nspsbGoertzP(stPtr, inSamps(LBound(inSamps)), lenn)
    End Function
    ''' <summary>
    ''' Complex input form; it still returns one SCplx, not an array.
    ''' </summary>
    Public Function nspcbGoertz(ByRef stPtr As NSPCGoertzState, ByRef inSamps() As SCplx, ByVal lenn As Integer) As SCplx
        nspcbGoertz = nspcbGoertzP(stPtr, inSamps(LBound(inSamps)), lenn)
    End Function
    ''' <summary>
    ''' Double input; the return type widens to DCplx.
    ''' </summary>
    Public Function nspdbGoertz(ByRef stPtr As NSPDGoertzState, ByRef inSamps() As Double, ByVal lenn As Integer) As DCplx
        nspdbGoertz = nspdbGoertzP(stPtr, inSamps(LBound(inSamps)), lenn)
    End Function
    ''' <summary>
    ''' DCplx input; also returns DCplx.
    ''' </summary>
    Public Function nspzbGoertz(ByRef stPtr As NSPZGoertzState, ByRef inSamps() As DCplx, ByVal lenn As Integer) As DCplx
        nspzbGoertz = nspzbGoertzP(stPtr, inSamps(LBound(inSamps)), lenn)
    End Function
    ''' <summary>
    ''' Short input adds ScaleMode and a ByRef ScaleFactor and returns WCplx. The caller should read
    ''' ScaleFactor after the call, alongside the result.
    ''' </summary>
    Public Function nspwbGoertz(ByRef stPtr As NSPWGoertzState, ByRef inSamps() As Short, ByVal lenn As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer) As WCplx
        nspwbGoertz = nspwbGoertzP(stPtr, inSamps(LBound(inSamps)), lenn, ScaleMode, ScaleFactor)
    End Function
    ''' <summary>
    ''' WCplx input with the same scaling parameters and WCplx result.
    ''' </summary>
    Public Function nspvbGoertz(ByRef stPtr As NSPVGoertzState, ByRef inSamps() As WCplx, ByVal lenn As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer) As WCplx
        nspvbGoertz = nspvbGoertzP(stPtr, inSamps(LBound(inSamps)), lenn, ScaleMode, ScaleFactor)
    End Function

End Module

Partial Module modSPL2VB
    ''' <summary>
    ''' Order and FLAGS are forwarded untouched; no length is derived from them or from the array.
    ''' With one array, the callee both reads and writes through Samps.
    ''' </summary>
    Public Sub nspcFft(ByRef Samps() As SCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspcFftP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' The r forms keep real and imaginary parts in two parallel arrays. Each is anchored at its
    ''' own lower bound, so they can be different array objects, but both must be sized for the same
    ''' transform.
    ''' </summary>
    Public Sub nspcrFft(ByRef reSamps() As Single, ByRef imSamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspcrFftP(reSamps(LBound(reSamps)), imSamps(LBound(imSamps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Nip forms take separate input and output arrays, so inSamps is handed over for reading and
    ''' OutSamps for results.
    ''' </summary>
    Public Sub nspcFftNip(ByRef inSamps() As SCplx, ByRef OutSamps() As SCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspcFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Four parallel arrays, real and imaginary for input and for output; each one is passed by its
    ''' own first element.
    ''' </summary>
    Public Sub nspcrFftNip(ByRef reInSamps() As Single, ByRef imInSamps() As Single, ByRef reOutSamps() As Single, ByRef imOutSamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspcrFftNipP(reInSamps(LBound(reInSamps)), imInSamps(LBound(imInSamps)), reOutSamps(LBound(reOutSamps)), imOutSamps(LBound(imOutSamps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Double-precision complex in-place form.
    ''' </summary>
    Public Sub nspzFft(ByRef Samps() As DCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspzFftP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Double split-array in-place form.
    ''' </summary>
    Public Sub nspzrFft(ByRef reSamps() As Double, ByRef imSamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspzrFftP(reSamps(LBound(reSamps)), imSamps(LBound(imSamps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Double-precision form with separate input and output arrays.
    ''' </summary>
    Public Sub nspzFftNip(ByRef inSamps() As DCplx, ByRef OutSamps() As DCplx, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspzFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Double split-array form with separate input and output arrays.
    ''' </summary>
    Public Sub nspzrFftNip(ByRef reInSamps() As Double, ByRef imInSamps() As Double, ByRef reOutSamps() As Double, ByRef imOutSamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspzrFftNipP(reInSamps(LBound(reInSamps)), imInSamps(LBound(imInSamps)), reOutSamps(LBound(reOutSamps)), imOutSamps(LBound(imOutSamps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' WCplx form adds ScaleMode and a ByRef ScaleFactor, which the caller can read after the call.
    ''' </summary>
    Public Sub nspvFft(ByRef Samps() As WCplx, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspvFftP(Samps(LBound(Samps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub
    ''' <summary>
    ''' Short split-array form with the same scaling parameters.
    ''' </summary>
    Public Sub nspvrFft(ByRef reSamps() As Short, ByRef imSamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspvrFftP(reSamps(LBound(reSamps)), imSamps(LBound(imSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub
    ''' <summary>
    ''' WCplx separate input and output form with scaling.
    ''' </summary>
    Public Sub nspvFftNip(ByRef inSamps() As WCplx, ByRef OutSamps() As WCplx, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspvFftNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub
    ''' <summary>
    ''' Short four-array form: eight arguments, of which ScaleFactor is the only one passed ByRef
    ''' besides the array elements.
    ''' </summary>
    Public Sub nspvrFftNip(ByRef reInSamps() As Short, ByRef imInSamps() As Short, ByRef reOutSamps() As Short, ByRef imOutSamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspvrFftNipP(reInSamps(LBound(reInSamps)), imInSamps(LBound(imInSamps)), reOutSamps(LBound(reOutSamps)), imOutSamps(LBound(imOutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub


    ''' <summary>
    ''' Real-sample form; a single Single array is passed by its first element along with Order and
    ''' FLAGS.
    ''' </summary>
    Public Sub nspsRealFftl(ByRef Samps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsRealFftlP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Real-sample form with separate input and output arrays.
    ''' </summary>
    Public Sub nspsRealFftlNip(ByRef inSamps() As Single, ByRef OutSamps() As Single, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspsRealFftlNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub

    ''' <summary>
    ''' Double real-sample in-place form.
    ''' </summary>
    Public Sub nspdRealFftl(ByRef Samps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdRealFftlP(Samps(LBound(Samps)), Order, FLAGS)
    End Sub
    ''' <summary>
    ''' Double real-sample form with separate input and output arrays.
    ''' </summary>
    Public Sub nspdRealFftlNip(ByRef inSamps() As Double, ByRef OutSamps() As Double, ByVal Order As Integer, ByVal FLAGS As Integer)
        nspdRealFftlNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS)
    End Sub


    ''' <summary>
    ''' Short real-sample form adds ScaleMode and a ByRef ScaleFactor.
    ''' </summary>
    Public Sub nspwRealFftl(ByRef Samps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwRealFftlP(Samps(LBound(Samps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub
    ''' <summary>
    ''' Short form with separate input and output arrays and the same scaling parameters.
    ''' </summary>
    Public Sub nspwRealFftlNip(ByRef inSamps() As Short, ByRef OutSamps() As Short, ByVal Order As Integer, ByVal FLAGS As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwRealFftlNipP(inSamps(LBound(inSamps)), OutSamps(LBound(OutSamps)), Order, FLAGS, ScaleMode, ScaleFactor)
    End Sub

End Module

Partial Module modSPL2VB
    ''' <summary>
    ''' Two-array form driven by Order, the same kind of argument the Fft wrappers take, rather than
    ''' an element count.
    ''' </summary>
    Public Sub nspsMpyRCPack2(ByRef Src() As Single, ByRef Dst() As Single, ByVal Order As Integer)
        nspsMpyRCPack2P(Src(LBound(Src)), Dst(LBound(Dst)), Order)
    End Sub
    ''' <summary>
    ''' Double form of the two-array multiply.
    ''' </summary>
    Public Sub nspdMpyRCPack2(ByRef Src() As Double, ByRef Dst() As Double, ByVal Order As Integer)
        nspdMpyRCPack2P(Src(LBound(Src)), Dst(LBound(Dst)), Order)
    End Sub
    ''' <summary>
    ''' Short form adds ScaleMode and a ByRef ScaleFactor, as the other Short wrappers do.
    ''' </summary>
    Public Sub nspwMpyRCPack2(ByRef Src() As Short, ByRef Dst() As Short, ByVal Order As Integer, ByVal ScaleMode As Integer, ByRef ScaleFactor As Integer)
        nspwMpyRCPack2P(Src(LBound(Src)), Dst(LBound(Dst)), Order, ScaleMode, ScaleFactor)
    End Sub
    ''' <summary>
    ''' Three-array form: SrcA, SrcB and Dst are each passed by their first element. It takes N
    ''' instead of Order, and N is not checked against any of the three lengths.
    ''' </summary>
    Public Sub nspsMpyRCPack3(ByRef SrcA() As Single, ByRef SrcB() As Single, ByRef Dst() As Single, ByVal N As Integer)
        nspsMpyRCPack3P(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), Dst(LBound(Dst)), N)
    End Sub
    ''' <summary>
    ''' Double form of the three-array multiply; same sizing rule for SrcA, SrcB and Dst.
    ''' </summary>
    Public Sub nspdMpyRCPack3(ByRef SrcA() As Double, ByRef SrcB() As Double, ByRef Dst() As Double, ByVal N As Integer)
        nspdMpyRCPack3P(SrcA(LBound(SrcA)), SrcB(LBound(SrcB)), Dst(LBound(Dst)), N)
    End Sub
End Module
