Option Compare Text

Partial Module modSPL2VB

#Region " Tone and Noise Generation Routines "

#Region " New DSP function Signatures "

    ''' <summary>
    ''' Members take the values 0 to 4 in declaration order. Inserting or reordering members changes
    ''' the numbers the native library receives.
    ''' </summary>
    Enum NSP_WindowType
        NSP_WinRect
        NSP_WinBartlett
        NSP_WinBlackmanOpt
        NSP_WinHamming
        NSP_WinHann
    End Enum

    ''' <summary>
    ''' The field order re then im gives an 8-byte interleaved pair, so an array of these lies in
    ''' memory as consecutive re, im values.
    ''' </summary>
    Public Structure SCplx  ' single precision complex
        Dim re As Single
        Dim im As Single
    End Structure

    ''' <summary>
    ''' Two Int16 halves make a 4-byte value. Swapping the fields would swap the parts as the native
    ''' side sees them.
    ''' </summary>
    Public Structure WCplx
        Dim re As Int16
        Dim im As Int16
    End Structure


    ''' <summary>
    ''' Filled by value from the native call, so the field order, types and fixed sizes must stay as
    ''' declared. SizeConst:=32 makes each text field an inline block of 32 characters after the
    ''' three Int32 fields.
    ''' </summary>
    Public Structure NSPLibVersion
        Dim major As Int32  'major release number
        Dim minor As Int32  'minor release number
        Dim build As Int32  'build release number
        ''' <summary>
        ''' nspGetLibVersionVB keeps only the characters before the first Chr(0) in this field and
        ''' the four below.
        ''' </summary>
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32)> Dim Namee() As Char    'Library Name
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32)> Dim Versionn() As Char  'Library Version
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32)> Dim InternalVersionn() As Char 'Internal Version
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32)> Dim BuildDate() As Char 'Library Build Date
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32)> Dim CallConv() As Char   'Call Conventions
    End Structure

    Public Structure DCplx ' double precision complex
        Dim re As Double
        Dim im As Double
    End Structure

    Public Structure ICplx ' int complex
        Dim re As Int32
        Dim im As Int32
    End Structure

    Public Structure FirLmsDlyState
        Dim dlyl As Int32       ' location of delay vector
        Dim lenn As Int32       ' delay vector length
        Dim isFilterMode As Int32   '  internal filterMode storage
    End Structure

    Public Structure FirLmsTapState
        Dim taps As Int32   '   location of coeff vector
        Dim lenn As Int32   '   coeff vector length
        Dim upFactor As Int32
        Dim upPhase As Int32
        Dim downFactor As Int32
        Dim downPhase As Int32
        Dim isMultiRate As Int32
        Dim isFilterMode As Int32
    End Structure


    ''' <summary>
    ''' NSPSGoertzState, NSPVGoertzState and NSPWGoertzState have the same all-Single layout.
    ''' NSPDGoertzState and NSPZGoertzState are the Double form.
    ''' </summary>
    Public Structure NSPCGoertzState
        Dim freq As Single ' frequency where coeff is calculated
        Dim cosV As Single ' storage for cos coeff
        Dim sinV As Single ' storage for sin coeff
        Dim cpcV As Single ' storage for cos+sin coeff
        Dim prev2re As Single ' storage for 2 previous real samples
        Dim prev2im As Single ' storage for 2 previous imaginary samples
        Dim prev1re As Single ' storage for 1 previous real sample
        Dim prev1im As Single ' storage for 1 previous imaginary sample
    End Structure

    ''' <summary>
    ''' step and Last are SCplx here and in NSPVTrnglState, but Single in NSPSTrnglState and
    ''' NSPWTrnglState. The layouts differ even though the field names match.
    ''' </summary>
    Public Structure NSPCTrnglState
        Dim mag As Single  ' magnitude for tone
        Dim [step] As SCplx  ' step for tone
        Dim step1 As Single  ' step1 for triangle
        Dim step2 As Single  ' step2 for triangle
        Dim st12 As Single  ' st12 ( step1 - step2 )
        Dim st21 As Single  ' st21 ( step2 - step1 )
        Dim shft1 As Single  ' offset1
        Dim shft2 As Single  ' offset2
        Dim delta1 As Single  ' delta1
        Dim delta2 As Single  ' delta2
        Dim Last As SCplx  ' phase    
    End Structure


    Public Structure NSPDGoertzState
        Dim freq As Double ' frequency where coeff is calculated
        Dim cosV As Double ' storage for cos coeff
        Dim sinV As Double ' storage for sin coeff
        Dim cpcV As Double ' storage for cos+sin coeff
        Dim prev2re As Double ' storage for 2 previous real samples
        Dim prev2im As Double ' storage for 2 previous imaginary samples
        Dim prev1re As Double ' storage for 1 previous real sample
        Dim prev1im As Double ' storage for 1 previous imaginary sample
    End Structure

    Public Structure NSPDToneState
        Dim cosBase As Double ' base frequency in radians
        Dim cosCurr As Double ' current multiplier
        Dim cosPrev As Double ' previous multiplier
        Dim mag As Double ' magnitude of the tone
        Dim rFreq As Double ' real frequency in Hz
        Dim phase As Double ' current phase offset

        ''' <summary>
        ''' Four characters inline after the six Double fields. The array is Nothing in a new
        ''' managed instance until it is assigned.
        ''' </summary>
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> Dim isInit() As Char ' structure initialised
    End Structure


    Public Structure NSPDTrnglState
        Dim mag As Double  ' magnitude for tone
        Dim [step] As Double  ' step for tone
        Dim step1 As Double  ' step1 for triangle
        Dim step2 As Double  ' step2 for triangle
        Dim st12 As Double  ' st12 ( step1 - step2 )
        Dim st21 As Double  ' st21 ( step2 - step1 )
        Dim shft1 As Double  ' offset1
        Dim shft2 As Double  ' offset2
        Dim delta1 As Double  ' delta1
        Dim delta2 As Double  ' delta2
        Dim Last As Double  ' phase
    End Structure


    Public Structure NSPFirDlyState
        Dim FLDS As FirLmsDlyState  ' generic fir delay line structure
    End Structure

    Public Structure firSect
        Dim num As Int32
        Dim lenn As Int32
        Dim xId As Int32
        Dim tId As Int32
    End Structure

    Public Structure NSPFirState 'Filter states
        Dim upFactor As Int32 ' up factor of a multirate fir
        Dim upPhase As Int32 ' up phase of a multirate fir
        Dim downFactor As Int32 ' down factor of a multirate fir
        Dim downPhase As Int32 ' down phase of a multirate fir
        Dim isMultiRate As Int32 ' flag distinguior for a multirate fir
        ''' <summary>
        ''' A Boolean field marshals by default as a 4-byte Win32 BOOL, so it takes the same space
        ''' as the Int32 flags around it.
        ''' </summary>
        Dim isInit As Boolean ' flag specifying that state structure was initialized
        Dim tapsLen As Int32 ' length of taps buffer 
        Dim tapsBlk As Int32 ' blocking value for the taps reversion
        Dim taps As Int32 ' shift within the taps structure to bring it both to cache type alignment and taps reversion blocking
        Dim dlylLen As Int32 ' length of delay buffer 
        Dim inpLen As Int32 ' length of aux input buffer 
        Dim useInp As Int32 ' flag specifying whether to use aux buffer in a Filter call
        Dim dlyl As Int32 ' shift within the delay structure to bring it to cache type alignment
        Dim dlylLimit As Int32 ' length of the delay part which is used to delay line shadowing
        Dim useDlyl As Int32 ' flag specifying whether the delay line is large enought to use shadowing
        ''' <summary>
        ''' Nested by value, so the four Int32 fields of firSect sit inline between useDlyl and
        ''' tapsFactor.
        ''' </summary>
        Dim sect As firSect ' segmented FIR structure
        Dim tapsFactor As Int32 ' extra shift withing taps structure realtive currently active segment
        Dim utapsLen As Int32 ' length of taps supdata buffers
    End Structure

    Public Structure NSPFirTapState
        Dim FLTS As FirLmsTapState ' generic fir tap structure
        Dim tapsFactor As Int32 ' extra shift withing taps structure realtive currently active segment
    End Structure


    Public Structure NSPIirDlyState
        Dim dlyl As Int32 ' location of delay vector
    End Structure

    Public Structure NSPIirState
        Dim tapSt As NSPIirTapState
        Dim dlySt As NSPIirDlyState
        Dim init As Int32

    End Structure

    Public Structure NSPIirTapState
        Dim Order As Int32
        Dim taps As Int32 ' shift within taps structure to data
        Dim iirType As Int32
        Dim initype As Int32
    End Structure


    Public Structure NSPLmsDlyState
        Dim FLDS As FirLmsDlyState  ' generic fir delay line structure
        Dim adaptB As Int32 ' location of vector with blocks used by block lms at delayport
    End Structure

    Public Structure NSPLmsState
        Dim tapState As NSPLmsTapState  ' taps structure
        Dim dlyState As NSPLmsDlyState  ' contains delay line structure
        '' there is no need to store W in this structure since it is accessible from
        '' tapState structure
        Dim zVal As DCplx ' last calculated error value filter
    End Structure

    Public Structure NSPLmsTapState
        Dim FLTS As FirLmsTapState ' generic fir tap structure
        ''' <summary>
        ''' This is Single here but Int16 in NSPWLmsTapState, so the two tap states are not
        ''' interchangeable.
        ''' </summary>
        Dim Leak As Single ' lest mean square leakage
        Dim [step] As Single ' least mean square step
        Dim errDly As Int32 ' vector with step
        Dim type As Int32 ' least mean square alghorithm type Regular, Block, sign etc as enum value
    End Structure


    Public Structure NSPSGoertzState
        Dim freq As Single ' frequency where coeff is calculated
        Dim cosV As Single ' storage for cos coeff
        Dim sinV As Single ' storage for sin coeff
        Dim cpcV As Single ' storage for cos+sin coeff
        Dim prev2re As Single ' storage for 2 previous real samples
        Dim prev2im As Single ' storage for 2 previous imaginary samples
        Dim prev1re As Single ' storage for 1 previous real sample
        Dim prev1im As Single ' storage for 1 previous imaginary sample
    End Structure

    Public Structure NSPSTrnglState
        Dim mag As Single  ' magnitude for tone
        Dim [step] As Single  ' step for tone
        Dim step1 As Single  ' step1 for triangle
        Dim step2 As Single  ' step2 for triangle
        Dim st12 As Single  ' st12 ( step1 - step2 )
        Dim st21 As Single  ' st21 ( step2 - step1 )
        Dim shft1 As Single  ' offset1
        Dim shft2 As Single  ' offset2
        Dim delta1 As Single  ' delta1
        Dim delta2 As Single  ' delta2
        Dim Last As Single  ' phase    
    End Structure

    Public Structure NSPVGoertzState
        Dim freq As Single ' frequency where coeff is calculated
        Dim cosV As Single ' storage for cos coeff
        Dim sinV As Single ' storage for sin coeff
        Dim cpcV As Single ' storage for cos+sin coeff
        Dim prev2re As Single ' storage for 2 previous real samples
        Dim prev2im As Single ' storage for 2 previous imaginary samples
        Dim prev1re As Single ' storage for 1 previous real sample
        Dim prev1im As Single ' storage for 1 previous imaginary sample
    End Structure

    Public Structure NSPVTrnglState
        Dim mag As Single  ' magnitude for tone
        Dim [step] As SCplx  ' step for tone
        Dim step1 As Single  ' step1 for triangle
        Dim step2 As Single  ' step2 for triangle
        Dim st12 As Single  ' st12 ( step1 - step2 )
        Dim st21 As Single  ' st21 ( step2 - step1 )
        Dim shft1 As Single  ' offset1
        Dim shft2 As Single  ' offset2
        Dim delta1 As Single  ' delta1
        Dim delta2 As Single  ' delta2
        Dim Last As SCplx  ' phase    
    End Structure

    Public Structure NSPWGoertzState
        Dim freq As Single ' frequency where coeff is calculated
        Dim cosV As Single ' storage for cos coeff
        Dim sinV As Single ' storage for sin coeff
        Dim cpcV As Single ' storage for cos+sin coeff
        Dim prev2re As Single ' storage for 2 previous real samples
        Dim prev2im As Single ' storage for 2 previous imaginary samples
        Dim prev1re As Single ' storage for 1 previous real sample
        Dim prev1im As Single ' storage for 1 previous imaginary sample
    End Structure

    Public Structure NSPWLmsDlyState
        Dim FLDS As FirLmsDlyState  ' generic fir delay line structure
        Dim adaptB As Int32 ' location of vector with blocks used by block lms at delayport
    End Structure

    Public Structure NSPWLmsTapState
        Dim FLTS As FirLmsTapState ' generic fir tap structure
        ''' <summary>
        ''' An Int16 followed by a Single: sequential layout adds 2 bytes of padding so step
        ''' starts on a 4-byte boundary.
        ''' </summary>
        Dim Leak As Int16 ' lest mean square leakage
        Dim [step] As Single ' least mean square step
        Dim errDly As Int32 ' vector with step
        Dim type As Int32 ' least mean square alghorithm type Regular, Block, sign etc as enum value
    End Structure

    Public Structure NSPWTrnglState
        Dim mag As Single  ' magnitude for tone
        Dim [step] As Single  ' step for tone
        Dim step1 As Single  ' step1 for triangle
        Dim step2 As Single  ' step2 for triangle
        Dim st12 As Single  ' st12 ( step1 - step2 )
        Dim st21 As Single  ' st21 ( step2 - step1 )
        Dim shft1 As Single  ' offset1
        Dim shft2 As Single  ' offset2
        Dim delta1 As Single  ' delta1
        Dim delta2 As Single  ' delta2
        Dim Last As Single  ' phase    
    End Structure

    Public Structure NSPSToneState
        Dim cosBase As Double ' base frequency in radians
        Dim cosCurr As Double ' current multiplier
        Dim cosPrev As Double ' previous multiplier
        ''' <summary>
        ''' mag, rFreq and phase are Single here but Double in NSPDToneState and NSPZToneState.
        ''' </summary>
        Dim mag As Single ' magnitude of the tone
        Dim rFreq As Single ' real frequency in Hz
        Dim phase As Single ' current phase offset
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> Dim isInit() As Char ' structure initialised
        ''' <summary>
        ''' VBFixedArrayAttribute does not allocate, so Reserved stays Nothing until Initialize
        ''' runs. A bound of 13 means indexes 0 to 13, which is 14 elements.
        ''' </summary>
        <VBFixedArrayAttribute(13)> Dim Reserved() As Single 'support space(for fast state reset)
        ''' <summary>
        ''' A structure cannot give an array field a size in its declaration. Each new instance must
        ''' call Initialize before Reserved is indexed.
        ''' </summary>
        Sub Initialize()
            ReDim Reserved(13)
        End Sub

    End Structure

    Public Structure NSPCToneState
        Dim cosBase As Double ' base frequency in radians
        Dim cosCurr As DCplx ' current multiplier
        Dim cosPrev As DCplx ' previous multiplier
        Dim mag As Single ' magnitude of the tone
        Dim rFreq As Single ' real frequency in Hz
        Dim phase As Single ' current phase offset
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> Dim isInit() As Char ' structure initialised
        <VBFixedArrayAttribute(9)> Dim Reserved() As Single 'support space(for fast state reset)

        Sub Initialize()
            ReDim Reserved(NSP_WtByFilter - 1)
        End Sub
    End Structure

    Public Structure NSPWToneState
        <VBFixedArrayAttribute(31)> Dim Dummy() As Double ' nothing in this structure
        Sub Initialize()
            ReDim Dummy(NSP_NoBitRev - 1)
        End Sub

    End Structure

    Public Structure NSPVToneState
        <VBFixedArrayAttribute(31)> Dim Dummy() As Double ' nothing in this structure and never used
        Sub Initialize()
            ReDim Dummy(NSP_NoBitRev - 1)
        End Sub
    End Structure

    Public Structure NSPSRandUniState
        Dim low As Single ' lower bound for
        Dim muler As Single ' multiplication factor
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        ''' <summary>
        ''' A bound of 2 gives three elements, indexes 0 to 2, which matches ReDim seed1(2) in
        ''' Initialize.
        ''' </summary>
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPCRandUniState
        Dim low As Single ' lower bound for
        Dim muler As Single ' multiplication factor
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPDRandUniState
        Dim low As Double ' lower bound for
        Dim muler As Double ' multiplication factor
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPZRandUniState
        Dim low As Double ' lower bound for
        Dim muler As Double ' multiplication factor
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPWRandUniState
        Dim low As Single ' lower bound for
        Dim muler As Single ' multiplication factor
        Dim center As Int32 'z int at next mult
        Dim pwr2 As Int32 ' power of 2 used for round off
        ''' <summary>
        ''' Initialize gives m_seed two elements and d_seed three. xbuf takes its length from
        ''' NSP_NoBitRev.
        ''' </summary>
        <VBFixedArrayAttribute(1)> Dim m_seed() As Int32 'seed for mult part
        <VBFixedArrayAttribute(2)> Dim d_seed() As Int32 ' add part seed
        Dim carry As Int32 ' also value
        Dim quickSeed As Int32 ' seed vector
        Dim current As Int32
        <VBFixedArrayAttribute(31)> Dim xbuf() As Int16 ' buffer for next outputs
        Sub Initialize()
            ReDim m_seed(1)
            ReDim d_seed(2)
            ReDim xbuf(NSP_NoBitRev - 1)
        End Sub
    End Structure

    Public Structure NSPVRandUniState
        Dim low As Single ' lower bound for
        Dim muler As Single ' multiplication factor
        Dim center As Int32 'z int at next mult
        Dim pwr2 As Int32 ' power of 2 used for round off
        <VBFixedArrayAttribute(1)> Dim m_seed() As Int32 'seed for mult part
        <VBFixedArrayAttribute(2)> Dim d_seed() As Int32 ' add part seed
        Dim carry As Int32 ' also value
        Dim quickSeed As Int32 ' seed vector
        Dim current As Int32
        <VBFixedArrayAttribute(31)> Dim xbuf() As Int16 ' buffer for next outputs
        Sub Initialize()
            ReDim m_seed(1)
            ReDim d_seed(2)
            ReDim xbuf(NSP_NoBitRev - 1)
        End Sub
    End Structure

    Public Structure NSPSRandGausState
        Dim mean As Single ' mean value
        Dim stDev As Single ' mean value
        Dim extraValue As Single ' extra computed value to be stored
        Dim useExtra As Int32 ' flag
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPCRandGausState
        Dim mean As Single ' mean value
        Dim stDev As Single ' mean value
        Dim extraValue As Single ' extra computed value to be stored
        Dim useExtra As Int32 ' flag
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPDRandGausState
        Dim mean As Double ' mean value
        Dim stDev As Double ' mean value
        Dim extraValue As Double ' extra computed value to be stored
        Dim useExtra As Int32 ' flag
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPZRandGausState
        Dim mean As Double ' mean value
        Dim stDev As Double ' mean value
        Dim extraValue As Double ' extra computed value to be stored
        Dim useExtra As Int32 'flag
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPWRandGausState
        Dim useExtra As Int32 ' flag
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        ''' <summary>
        ''' Three Int16 fields take 6 bytes, so sequential layout pads 2 bytes before the Int32
        ''' quickSeed. mean and stDev are Int16 here, while the other Gaus states use Single or
        ''' Double.
        ''' </summary>
        Dim mean As Int16 ' mean value
        Dim stDev As Int16 ' mean value
        Dim extraValue As Int16 ' extra computed value to be stored
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure

    Public Structure NSPVRandGausState
        Dim useExtra As Int32 ' flag
        Dim seed2 As Int32 ' seed value
        Dim carry As Int32 ' carry value
        <VBFixedArrayAttribute(2)> Dim seed1() As Int32 ' seed vector
        Dim mean As Int16 ' mean value
        Dim stDev As Int16 ' mean value
        Dim extraValue As Int16 ' extra computed value to be stored
        Dim quickSeed As Int32 ' seed vector
        Sub Initialize()
            ReDim seed1(2)
        End Sub
    End Structure


    Public Structure NSPWtState
        Dim wtCore As Int32 ' start of wavelet core 
        Dim wtType As Int32 ' wavelet type -  FIR/IIR, length 
        Dim wtOrtType As Int32 ' wavelet orthogonality type 
        Dim par1 As Int32 ' first character specifying type
        Dim par2 As Int32 ' second character specifying type
        Dim dataOrder As Int32 ' parameter 3 - data ordering 
        Dim level As Int32 ' decomposition level
        ''' <summary>
        ''' A bound of 3 gives each of the three filter arrays four elements after Initialize.
        ''' </summary>
        <VBFixedArrayAttribute(3)> Dim len_filt() As Int32 ' low and high pass filters length data
        <VBFixedArrayAttribute(3)> Dim ofs_filt() As Int32 ' offset to filters data
        <VBFixedArrayAttribute(3)> Dim tap_filt() As Int32 ' offset to filters data
        Dim src_pad As Int32 ' start of wavelet core 
        Dim len_dec As Int32 ' start of wavelet core 
        ''' <summary>
        ''' A bound of 32 gives 33 elements, indexes 0 to 32.
        ''' </summary>
        <VBFixedArrayAttribute(32)> Dim tree() As Int32 ' start of wavelet core 
        Sub Initialize()
            ReDim len_filt(3)
            ReDim ofs_filt(3)
            ReDim tap_filt(3)
            ReDim tree(32)
        End Sub

    End Structure

    Public Structure NSPZGoertzState
        Dim freq As Double ' frequency where coeff is calculated
        Dim cosV As Double ' storage for cos coeff
        Dim sinV As Double ' storage for sin coeff
        Dim cpcV As Double ' storage for cos+sin coeff
        Dim prev2re As Double ' storage for 2 previous real samples
        Dim prev2im As Double ' storage for 2 previous imaginary samples
        Dim prev1re As Double ' storage for 1 previous real sample
        Dim prev1im As Double ' storage for 1 previous imaginary sample
    End Structure

    Public Structure NSPZToneState
        Dim cosBase As Double ' base frequency in radians
        Dim cosCurr As DCplx ' current multiplier
        Dim cosPrev As DCplx ' previous multiplier
        Dim mag As Double ' magnitude of the tone
        Dim rFreq As Double ' real frequency in Hz
        Dim phase As Double ' current phase offset
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> Dim isInit() As Char ' structure initialised
    End Structure

    Public Structure NSPZTrnglState
        Dim mag As Double  ' magnitude for tone
        Dim [step] As DCplx  ' step for tone
        Dim step1 As Double  ' step1 for triangle
        Dim step2 As Double  ' step2 for triangle
        Dim st12 As Double  ' st12 ( step1 - step2 )
        Dim st21 As Double  ' st21 ( step2 - step1 )
        Dim shft1 As Double  ' offset1
        Dim shft2 As Double  ' offset2
        Dim delta1 As Double  ' delta1
        Dim delta2 As Double  ' delta2
        Dim Last As DCplx  ' phase    
    End Structure

#End Region

#Region " DSP function declaration "
    ''aliasing functions are added to the original calls with the 'p' token attached
    Public Declare Sub nspsConv2DP Lib "nsp.dll" Alias "nspsConv2D" (ByRef X As Single, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h As Single, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y As Single)
    ''' <summary>
    ''' Declare with no character-set modifier uses Ansi. nsp.dll is loaded at the first call. A
    ''' missing file raises DllNotFoundException, and an Alias that does not match raises
    ''' EntryPointNotFoundException, both at that call rather than at startup. Each ByRef array
    ''' parameter passes the address of one value, which the wrappers make the first element of an
    ''' array.
    ''' </summary>
    Public Declare Sub nspdConv2DP Lib "nsp.dll" Alias "nspdConv2D" (ByRef X As Double, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h As Double, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y As Double)
    ''' <summary>
    ''' ScaleFactor is ByRef, so the native side can write it back. ScaleMode goes by value.
    ''' </summary>
    Public Declare Sub nspwConv2DP Lib "nsp.dll" Alias "nspwConv2D" (ByRef X As Int16, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h As Int16, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y As Int16, ByVal ScaleMode As Int32, ByRef ScaleFactor As Int32)
    Public Declare Sub nspsFilter2DP Lib "nsp.dll" Alias "nspsFilter2D" (ByRef X As Single, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h As Single, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y As Single)
    Public Declare Sub nspdFilter2DP Lib "nsp.dll" Alias "nspdFilter2D" (ByRef X As Double, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h As Double, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y As Double)
    Public Declare Sub nspwFilter2DP Lib "nsp.dll" Alias "nspwFilter2D" (ByRef X As Int16, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h As Int16, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y As Int16, ByVal ScaleMode As Int32, ByRef ScaleFactor As Int32)
    ''' <summary>
    ''' The name is the stdcall decoration of a function with no argument bytes. It comes from
    ''' LibVers.dll, not from nsp.dll. It returns a pointer to the structure, which is copied out
    ''' with Marshal.PtrToStructure, since a structure with character arrays cannot be returned
    ''' by value.
    ''' </summary>
    Public Declare Function nspGetLibVersionVBP Lib "LibVers.dll" Alias "_nspGetLibVersionVB@0" () As IntPtr

#End Region


#Region " DSP function Wrappers "

    'aliasing declarations route mixed like array usage to ByRef pointers
    Public Sub nspsConv2D(ByRef X() As Single, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h() As Single, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y() As Single)
        ' Passing the first element ByRef hands the native routine the array's start address, and
        ' it reads or writes onward from there. The column and row counts must not exceed what X,
        ' h and y actually hold, and y must have room for the whole result. None of this is
        ' checked here. An empty array fails at X(LBound(X)), and a Nothing array fails at LBound,
        ' both before the native call. LBound keeps the first element correct whatever the lower
        ' bound.
        nspsConv2DP(X(LBound(X)), xCols, xRows, h(LBound(h)), hCols, hRows, y(LBound(y)))
    End Sub

    Public Sub nspdConv2D(ByRef X() As Double, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h() As Double, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y() As Double)
        ' Same contract as nspsConv2D with Double data: first-element addresses, and sizes are not
        ' checked.
        nspdConv2DP(X(LBound(X)), xCols, xRows, h(LBound(h)), hCols, hRows, y(LBound(y)))
    End Sub

    Public Sub nspwConv2D(ByRef X() As Int16, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h() As Int16, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y() As Int16, ByVal ScaleMode As Int32, ByRef ScaleFactor As Int32)
        ' ScaleFactor is passed straight through ByRef, so a value the library writes reaches the
        ' caller.
        nspwConv2DP(X(LBound(X)), xCols, xRows, h(LBound(h)), hCols, hRows, y(LBound(y)), ScaleMode, ScaleFactor)
    End Sub

    Public Sub nspsFilter2D(ByRef X() As Single, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h() As Single, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y() As Single)
        ' Same first-element contract as the convolution wrappers. The arrays must cover the
        ' counts passed.
        nspsFilter2DP(X(LBound(X)), xCols, xRows, h(LBound(h)), hCols, hRows, y(LBound(y)))
    End Sub

    Public Sub nspdFilter2D(ByRef X() As Double, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h() As Double, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y() As Double)
        nspdFilter2DP(X(LBound(X)), xCols, xRows, h(LBound(h)), hCols, hRows, y(LBound(y)))
    End Sub

    Public Sub nspwFilter2D(ByRef X() As Int16, ByVal xCols As Int32, ByVal xRows As Int32, ByRef h() As Int16, ByVal hCols As Int32, ByVal hRows As Int32, ByRef y() As Int16, ByVal ScaleMode As Int32, ByRef ScaleFactor As Int32)
        nspwFilter2DP(X(LBound(X)), xCols, xRows, h(LBound(h)), hCols, hRows, y(LBound(y)), ScaleMode, ScaleFactor)
    End Sub

    ' truncating wrapper to solve the use of strings and interface problem and mapping array usage to pointers
    Function nspGetLibVersionVB() As NSPLibVersion
        ' Each text field arrives as a 32-character array. The steps below keep only the
        ' characters before the first Chr(0). Left takes a String, so each Char() widens to String
        ' and the result widens back to a shorter Char(). For example, "abc" followed by nulls
        ' gives InStr = 4 and Left of 3, a 3-element array. A field that begins with Chr(0)
        ' becomes an empty array. If a field holds no Chr(0) at all, InStr returns 0, Left
        ' receives -1 and raises ArgumentException, so the function fails instead of returning the
        ' full field.
        Dim version As NSPLibVersion
        version = CType(System.Runtime.InteropServices.Marshal.PtrToStructure(nspGetLibVersionVBP(), GetType(NSPLibVersion)), NSPLibVersion)

        ' InStr is 1-based. The comparison is binary, because Option Compare Text would treat
        ' Chr(0) as ignorable and find it at position 1.
        version.Namee = Microsoft.VisualBasic.Left(version.Namee, InStr(1, version.Namee, Chr(0), CompareMethod.Binary) - 1)
        version.InternalVersionn = Microsoft.VisualBasic.Left(version.InternalVersionn, InStr(1, version.InternalVersionn, Chr(0), CompareMethod.Binary) - 1)
        version.Versionn = Microsoft.VisualBasic.Left(version.Versionn, InStr(1, version.Versionn, Chr(0), CompareMethod.Binary) - 1)
        version.BuildDate = Microsoft.VisualBasic.Left(version.BuildDate, InStr(1, version.BuildDate, Chr(0), CompareMethod.Binary) - 1)
        version.CallConv = Microsoft.VisualBasic.Left(version.CallConv, InStr(1, version.CallConv, Chr(0), CompareMethod.Binary) - 1)
        Return version
    End Function

#End Region

#End Region

End Module
