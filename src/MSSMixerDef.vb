Option Strict On
Option Explicit On
Module MSSMixerDef
	
	'MSS SOURCE AND TARGET RECORD AND PLAYBACK DEVICES
	'
	Public Const MSSMIX_CONTROL_LINE As Short = -1 'This control comes from the parent line instead of from a child link.
	''' <summary>
	''' The unsuffixed hex literal &amp;H80000001 is read as a 32-bit Integer before it widens to
	''' Long. The stored value is therefore -2147483647, not 2147483649.
	''' </summary>
	Public Const MSSMIX_VALUE_INVALID As Long = &H80000001 'Value is not valid.
	
	'MSS SOURCE AND TARGET MIXER DEVICES
	Public Const MSSMIX_MIXER_PLAYBACK As Short = &H2000s 'Internal mixer implementation can be changed to anything that the hardware supports.
	Public Const MSSMIX_MIXER_RECORD As Short = &H2001s 'Internal mixer implementation can be changed to anything that the hardware supports.
	''' <summary>
	''' The Short literal &amp;HFFFFs holds -1, the same value as MSSMIX_CONTROL_LINE. A bare value
	''' cannot tell these two apart.
	''' </summary>
	Public Const MSSMIX_MIXER_UNDEFINED As Short = &HFFFFs 'They mixer is not predefined
	
	'MSS DESTINATION TARGETS
	Public Const MSSMIX_DEST_GENERIC_PLAYBACK As Short = &H400s 'System may alias this to a specific destination based on context.
	''' <summary>
	''' Both generic destinations sit at &amp;H400 and up. That keeps them clear of the specific
	''' destinations 1 to 10.
	''' </summary>
	Public Const MSSMIX_DEST_GENERIC_RECORD As Short = &H401s 'System may alias this to a specific destination based on context.
	
	Public Const MSSMIX_DEST_DIGITAL As Short = 1 'Digital source input portion of the wave output mix
	Public Const MSSMIX_DEST_HEADPHONES As Short = 2
	Public Const MSSMIX_DEST_LINE As Short = 3
	Public Const MSSMIX_DEST_MONITOR As Short = 4 'Input/output monitoring device
	Public Const MSSMIX_DEST_SPEAKERS As Short = 5 'Speaker output. If the speaker device is a mono device, the line should be MSSMER_MONO
	Public Const MSSMIX_DEST_TELEPHONE As Short = 6 'Telephone speaker output
	''' <summary>
	''' Zero means "ignore" in the destination, source and target groups alike. So a 0 alone does
	''' not show which group it came from.
	''' </summary>
	Public Const MSSMIX_DEST_IGNORE As Short = 0 'This control is ignored
	
	'MSS DESTINATION LINES FOR DIGITAL INPUTS
	Public Const MSSMIX_DEST_VOICEIN As Short = 7 'Input to the wave recorder
	Public Const MSSMIX_DEST_WAVEIN As Short = 8 'Input portion of the wave output mix
	
	'MSS SOURCE TARGETS
	Public Const MSSMIX_DEST_UNDEFINED As Short = 9
	Public Const MSSMIX_DEST_CURRENT As Short = 10 'get and set values. Random destination
	
	''' <summary>
	''' The source values run from 17 to 34, with gaps, and are not in numeric order here. They do
	''' not overlap destinations (0 to 10) or targets (49 to 54), so apart from 0 a value maps to
	''' one group.
	''' </summary>
	Public Const MSSMIX_SOURCE_ANALOG As Short = 25 'Synthesizer analog source input portion of the wave output mix
	Public Const MSSMIX_SOURCE_AUXILIARY As Short = 26 'Auxiliary input
	Public Const MSSMIX_SOURCE_COMPACTDISC As Short = 27 'CD analog source input portion of the wave output mix
	Public Const MSSMIX_SOURCE_DIGITAL As Short = 17 'Digital source input portion of the wave output mix
	Public Const MSSMIX_SOURCE_LINE As Short = 19 'Line in input portion of the wave output mix
	
	Public Const MSSMIX_SOURCE_MICROPHONE As Short = 28 'Microphone input
	Public Const MSSMIX_SOURCE_PCSPEAKER As Short = 29 'Output from speaker
	Public Const MSSMIX_SOURCE_SYNTHESIZER As Short = 30 'MIDI synthesizer
	Public Const MSSMIX_SOURCE_TELEPHONE As Short = 22 'Telephone handset input
	
	Public Const MSSMIX_SOURCE_IGNORE As Short = 0 'This control is ignored
	Public Const MSSMIX_SOURCE_WAVEOUT As Short = 31 'Output from WaveOut
	Public Const MSSMIX_SOURCE_MASTERCONTROLS As Short = 32 'Used for master volume, ...
	Public Const MSSMIX_SOURCE_UNDEFINED As Short = 33
	Public Const MSSMIX_SOURCE_CURRENT As Short = 34 'get and set values. random source
	
	'MSS TARGETS
	Public Const MSSMIX_TARGET_AUX As Short = 49 'Aux output
	Public Const MSSMIX_TARGET_MIDIIN As Short = 50 'MIDI input
	Public Const MSSMIX_TARGET_MIDIOUT As Short = 51 'MIDI output
	Public Const MSSMIX_TARGET_IGNORE As Short = 0 'This control is ignored
	Public Const MSSMIX_TARGET_WAVEIN As Short = 52 'Wave input
	Public Const MSSMIX_TARGET_WAVEOUT As Short = 53 'Wave output
	Public Const MSSMIX_TARGET_UNDEFINED As Short = 54
	
	'MSS CONTROL TYPES
	
	Public Const MSSMIX_CONTROL_CLASS_MASK As Short = &H3C0s 'Mask for determining Control class
	
	'Generic class
	Public Const MSSMIX_CONTROL_CLASS_CUSTOM As Short = &H40s 'Driver-defined custom class
	''' <summary>
	''' Each type is its class plus a small index. ANDing a type with MSSMIX_CONTROL_CLASS_MASK
	''' gives back the class. Example: &amp;H41 And &amp;H3C0 = &amp;H40.
	''' </summary>
	Public Const MSSMIX_CONTROL_TYPE_CUSTOM As Short = &H41s 'Driver-defined custom type
	'Generic class
	Public Const MSSMIX_CONTROL_CLASS_UNDEFINED As Short = &H0s 'Undefined or unknown Control class
	''' <summary>
	''' Class and type are both 0 here. Masking an undefined type yields the undefined class.
	''' </summary>
	Public Const MSSMIX_CONTROL_TYPE_UNDEFINED As Short = &H0s 'Undefined or unknown Control
	
	'Fader class
	Public Const MSSMIX_CONTROL_CLASS_FADER As Short = &H80s
	''' <summary>
	''' For example, VOLUME &amp;H85 And &amp;H3C0 = &amp;H80, the fader class. A new type has to
	''' stay inside its class block, or it will mask to the wrong class.
	''' </summary>
	Public Const MSSMIX_CONTROL_TYPE_BASS As Short = &H81s 'Bass level
	Public Const MSSMIX_CONTROL_TYPE_EQUALIZER As Short = &H82s 'Graphic EQ
	Public Const MSSMIX_CONTROL_TYPE_FADER As Short = &H83s 'Generic gain Control
	Public Const MSSMIX_CONTROL_TYPE_TREBLE As Short = &H84s 'Treble level
	Public Const MSSMIX_CONTROL_TYPE_VOLUME As Short = &H85s 'Volume level
	
	'List class
	Public Const MSSMIX_CONTROL_CLASS_LIST As Short = &HC0s
	Public Const MSSMIX_CONTROL_TYPE_MIXER As Short = &HC1s 'Mixer device
	Public Const MSSMIX_CONTROL_TYPE_MULTIPLESELECT As Short = &HC2s 'More than one selection
	Public Const MSSMIX_CONTROL_TYPE_MUX As Short = &HC3s 'Mutually exclusive multiplexer
	Public Const MSSMIX_CONTROL_TYPE_SINGLESELECT As Short = &HC4s 'Single selection
	
	'Meter class
	Public Const MSSMIX_CONTROL_CLASS_METER As Short = &H100s
	Public Const MSSMIX_CONTROL_TYPE_BOOLEANMETER As Short = &H101s
	Public Const MSSMIX_CONTROL_TYPE_PEAKMETER As Short = &H102s
	Public Const MSSMIX_CONTROL_TYPE_SIGNEDMETER As Short = &H103s
	Public Const MSSMIX_CONTROL_TYPE_UNSIGNEDMETER As Short = &H104s
	
	'number class
	Public Const MSSMIX_CONTROL_CLASS_NUMBER As Short = &H140s
	Public Const MSSMIX_CONTROL_TYPE_DECIBELS As Short = &H141s
	Public Const MSSMIX_CONTROL_TYPE_PERCENT As Short = &H142s
	Public Const MSSMIX_CONTROL_TYPE_SIGNED As Short = &H143s 'not scrollable
	Public Const MSSMIX_CONTROL_TYPE_UNSIGNED As Short = &H144s 'scrollable
	
	'Slider class
	Public Const MSSMIX_CONTROL_CLASS_SLIDER As Short = &H180s
	Public Const MSSMIX_CONTROL_TYPE_PAN As Short = &H181s
	Public Const MSSMIX_CONTROL_TYPE_QSOUNDPAN As Short = &H182s 'Q sound pan Control (right - left and
	'front - rear)
	Public Const MSSMIX_CONTROL_TYPE_SLIDER As Short = &H183s
	
	'switch class
	Public Const MSSMIX_CONTROL_CLASS_SWITCH As Short = &H1C0s
	Public Const MSSMIX_CONTROL_TYPE_BOOLEAN As Short = &H1C1s
	Public Const MSSMIX_CONTROL_TYPE_BUTTON As Short = &H1C2s
	Public Const MSSMIX_CONTROL_TYPE_LOUDNESS As Short = &H1C3s
	Public Const MSSMIX_CONTROL_TYPE_MONO As Short = &H1C4s
	Public Const MSSMIX_CONTROL_TYPE_MUTE As Short = &H1C5s
	Public Const MSSMIX_CONTROL_TYPE_ONOFF As Short = &H1C6s
	Public Const MSSMIX_CONTROL_TYPE_STEREOENH As Short = &H1C7s
	
	'time class
	Public Const MSSMIX_CONTROL_CLASS_TIME As Short = &H200s
	Public Const MSSMIX_CONTROL_TYPE_MICROTIME As Short = &H201s
	Public Const MSSMIX_CONTROL_TYPE_MILLITIME As Short = &H202s
	
	'ERROR Codes
	Public Const MSSMERR_NOERROR As Long = 0
	''' <summary>
	''' The driver error codes run from -101 to -118, plus -999. The driver functions return errors
	''' through Integer out parameters, and these Long constants widen from Integer without loss
	''' when compared.
	''' </summary>
	Public Const MSSMERR_NOTOPEN As Long = -101
	Public Const MSSMERR_INVALIDSELECTOR As Long = -102
	Public Const MSSMERR_CONTROLNOTFOUND As Long = -103
	
	Public Const MSSMERR_CONTROLNOTUNDERSTOOD As Long = -104
	Public Const MSSMERR_TOOMANYVALUES As Long = -105
	Public Const MSSMERR_CONTROLDISABLED As Long = -106
	Public Const MSSMERR_CONTROLHASNOVALUES As Long = -107
	
	Public Const MSSMERR_CONTROLCANTBESET As Long = -108
	Public Const MSSMERR_WRONGDRIVER As Long = -109
	Public Const MSSMERR_BADFILE As Long = -110
	Public Const MSSMERR_BADSTRING As Long = -111
	
	Public Const MSSMERR_CANNOTSETCONTROL As Long = -112
	Public Const MSSMERR_VALUESNOTSET As Long = -113
	
	Public Const MSSMERR_DESTNOTFOUND As Long = -114
	Public Const MSSMERR_SOURCENOTFOUND As Long = -115
	Public Const MSSMERR_INVALIDSOURCE As Long = -116
	
	Public Const MSSMERR_FOUNDMORETHANONE As Long = -117
	Public Const MSSMERR_PARAMETERERROR As Long = -118
	''' <summary>
	''' This code lies far outside the -101 to -118 run. A range check over that run will not catch
	''' it.
	''' </summary>
	Public Const MSSMERR_INTERNALERROR As Long = -999
	
End Module
