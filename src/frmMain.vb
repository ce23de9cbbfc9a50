' Holds the main window's state as fields: DirectSound output, capture and effect objects, mixer
' controls, serial ports, timers, worker threads, lock objects, option flags, and the WithEvents
' controls for the equalizer, filters, notch, compressor, noise gate, status strip, menus and
' tray. Fields marked Shared have one copy that all instances of the form use, and callers can
' reach them through the class name without a form reference. Fields declared with Dim or with no
' access word are Private, so only members of this class can read them. The capture objects,
' buffers, notify arrays, wait handles and threads come in parallel line and mic sets.
Imports Microsoft.DirectX.DirectSound
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading
Imports System.Timers
Imports System.Management
Imports System.Drawing.Drawing2D
Imports Microsoft.DirectX
Imports System.Windows.Forms.ComboBox
Imports System.Windows.Forms.ComboBox.ObjectCollection
Imports System

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Api Declares"

    ''' <summary>
    ''' Shared, so every instance of the form uses the same output and capture device lists, and
    ''' they can be read as frmMain.OutputDevices without an instance.
    ''' </summary>
    Public Shared OutputDevices As Microsoft.DirectX.DirectSound.DevicesCollection
    Public Shared InputDevices As Microsoft.DirectX.DirectSound.CaptureDevicesCollection
    ''' <summary>
    ''' Dim at class level makes this field Private, the same as the other Dim fields below.
    ''' </summary>
    Dim FormSoundDevice As frmSoundDevices 'Sound Devices Form
    ''' <summary>
    ''' Unlike RXds and VACds, this device is Shared, so one Device object serves all instances of
    ''' the form.
    ''' </summary>
    Private Shared ds As Microsoft.DirectX.DirectSound.Device
    'duplex, but we can have two devices, useful if using an external card or soundcard with more than one device
    'can also, I think, optimize if we have an onboard sound and external card(all connected to same Directx
    ' device though
    Private RXds As Microsoft.DirectX.DirectSound.Device
    ''' <summary>
    ''' With ds, RXds and VACds, up to three DirectSound output devices can be held at the same
    ''' time.
    ''' </summary>
    Private VACds As Microsoft.DirectX.DirectSound.Device
    ''' <summary>
    ''' Line and mic capture are declared as separate objects, so each input can be opened on its
    ''' own device.
    ''' </summary>
    Dim dscLine As Microsoft.DirectX.DirectSound.Capture
    Dim dscMic As Microsoft.DirectX.DirectSound.Capture
    Dim dscbd As Microsoft.DirectX.DirectSound.CaptureBufferDescription
    ''' <summary>
    ''' The line and mic capture buffers are separate fields, so each input's capture position is
    ''' tracked apart from the other.
    ''' </summary>
    Dim dscbLine As Microsoft.DirectX.DirectSound.CaptureBuffer
    Dim dscbMic As Microsoft.DirectX.DirectSound.CaptureBuffer
    ''' <summary>
    ''' Public, unlike VACdsb and CwDsb, so other classes holding a reference to the form can reach
    ''' the main and receive output buffers.
    ''' </summary>
    Public dsb As Microsoft.DirectX.DirectSound.SecondaryBuffer  'output
    Public RXdsb As Microsoft.DirectX.DirectSound.SecondaryBuffer 'output
    Private VACdsb As Microsoft.DirectX.DirectSound.SecondaryBuffer 'output
    Private CwDsb As Microsoft.DirectX.DirectSound.SecondaryBuffer
    ''' <summary>
    ''' An Integer matches SecondaryBuffer.Volume, which DirectSound measures in hundredths of a
    ''' decibel, from -10000 (silent) to 0 (full level).
    ''' </summary>
    Public CWDsbVolume As Integer
    ''' <summary>
    ''' A Shared Boolean starts as False until something sets it.
    ''' </summary>
    Public Shared EqInTx As Boolean
    Private dsbd As Microsoft.DirectX.DirectSound.BufferDescription
    Dim FxFormat As Microsoft.DirectX.DirectSound.WaveFormat
    ''' <summary>
    ''' Each BufferPositionNotify pairs a byte offset in a capture buffer with an event handle, and
    ''' DirectSound signals that event when the capture position passes the offset.
    ''' </summary>
    Private EvntLine() As BufferPositionNotify
    Private EvntMic() As BufferPositionNotify
    ''' <summary>
    ''' The compressor, echo and reverb objects come in three sets, the plain, Vac and Wave names,
    ''' so each audio path can hold its own effect instance.
    ''' </summary>
    Private CompObject As CompressorEffect
    Private VacCompObject As CompressorEffect
    Private WaveCompObject As CompressorEffect
    Private EchoObject As EchoEffect
    Private VacEchoObject As EchoEffect
    Private WaveEchoObject As EchoEffect
    Private ReverbObject As WavesReverbEffect
    Private VACReverbObject As WavesReverbEffect
    Private WaveReverbObject As WavesReverbEffect
    ''' <summary>
    ''' Only the reverb and compressor have both a plain and a Wave parameter field; echo has one.
    ''' </summary>
    Private ReverbEffects As Microsoft.DirectX.DirectSound.EffectsWavesReverb
    Private EchoEffects As Microsoft.DirectX.DirectSound.EffectsEcho
    Private CompressorEffects As Microsoft.DirectX.DirectSound.EffectsCompressor
    Private WaveReverbEffects As Microsoft.DirectX.DirectSound.EffectsWavesReverb
    Private WaveCompressorEffects As Microsoft.DirectX.DirectSound.EffectsCompressor


    Private MaxOutPtr As Integer
    ''' <summary>
    ''' These arrays suit WaitHandle.WaitAny, which returns the index of the handle that was
    ''' signaled. That index can then be matched to the position in the notify array with the same
    ''' index. WaitAny accepts at most 64 handles.
    ''' </summary>
    Private WaitHndleLine() As Threading.WaitHandle
    Private WaitHndleMic() As Threading.WaitHandle
    Private NotifyThread As Threading.Thread
    Private NotifyThreadMic As Threading.Thread
    Private DxNotifyLine As Notify
    Private DxNotifyMic As Notify
    Private TxRxThread As Thread
    Private PollCatPortThread As Threading.Thread
    Private CatIsPolling As Boolean
    Public SpaceBarPressed As Boolean
    ''' <summary>
    ''' Public Const, so it can be read as frmMain.NFFT. With CAPTURESIZE at 8192, two frames of
    ''' 4096 samples fit in one capture size (8192 / 4096 = 2).
    ''' </summary>
    Public Const NFFT As Integer = 4096            ' should be less than or equal to CAPTURESIZE 
    Public Const CAPTURESIZE As Integer = 8192
    ''' <summary>
    ''' Each Short is one signed 16-bit sample, from -32768 to 32767. These arrays are Nothing until
    ''' something allocates them.
    ''' </summary>
    Dim outbuffer() As Short    ' audio buffer used by socket
    Dim inbuffer() As Short     ' audio buffer used by socket
    Dim VacBuffer() As Short    'audio VAC buffer Used by RX
    Dim Firstpass As Boolean
    Dim WritePtr As Integer
    Dim pass As Integer
    ''' <summary>
    ''' Shared, so all instances of the form use one wave output mixer control, and the same holds
    ''' for VACMixer and RxMixer.
    ''' </summary>
    Public Shared WaveMixer As MSSMixer100.MSSMixerCtrl   'Main Wave Output Mixer
    Dim OrgWaveSettings As String   'used to record users settings before switching everything over to PC
    Public Shared VACMixer As MSSMixer100.MSSMixerCtrl   'VAC Output Mixer
    Dim OrgVacSettings As String   'used to record users settings before switching everything over to PC
    Public Shared RxMixer As MSSMixer100.MSSMixerCtrl   'Main Rx Input Mixer
    Dim OrgRXMixerSettings As String  'used to record users settings before switching everything over to PC
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, not the UI thread. Handlers for
    ''' these three timers must marshal to the UI thread before they touch controls.
    ''' </summary>
    Private NoisegateTimer As System.Timers.Timer
    Private IdTimer As System.Timers.Timer
    Public CwMonitor As System.Timers.Timer   'used to sense idle TX
    Public OutputDeviceDescription As String
    Public RxOutputDeviceDescription As String
    Public InputDeviceDescription As String
    Public MicInputDeviceDescription As String
    Public Shared OutputGuid As Guid
    Public Shared RxOutputGuid As Guid
    Public LineInputGuid As Guid
    Public MicInputGuid As Guid
    Public VacDescription As String
    Dim OrignalSoundCardSettings As String
    Dim RxOrignalSoundCardSettings As String
    ''' <summary>
    ''' The operating system's major and minor version numbers are kept as separate integers.
    ''' </summary>
    Private MajorOS As Integer
    Private MinorOs As Integer
    ''' <summary>
    ''' Shared, so every instance of the form reads and writes the same equalizer mode.
    ''' </summary>
    Public Shared EqMode As Integer
    Dim CwIdMode As Integer
    Public Shared MuteOutputDevice As Boolean
    Public SmallSpaceBarActive As Boolean
    ''' <summary>
    ''' Long gives room for a large countdown value.
    ''' </summary>
    Dim TimeLeftToId As Long
    Public Shared IsRecording As Boolean
    Public TestingTx As Boolean
    Public CivInTransmit As Boolean
    Private CatDidSwitch As Boolean
    Private RadioDidSwitch As Boolean
    Public Shared RemoteMonitor As Boolean
    Private HandShake As Boolean
    ''' <summary>
    ''' These lock objects are Nothing until assigned. SyncLock on Nothing throws
    ''' ArgumentNullException, so each must be given a new Object before any code locks on it.
    ''' _serialLock below follows the same rule.
    ''' </summary>
    Private SerialPortLock As Object
    Private CatPortLock As Object
    Private AudioLock As Object
    Private Latency As Integer
    Private VacInOut As Integer
    Private CwKeyMode As Integer
    Private IdAfter As Boolean
    Private CommPortDisabled As Boolean
    Private SignalFromRadio As String
    Private SignalToRadio As String
    Private UseCatCommands As Boolean
    ''' <summary>
    ''' A Byte holds an address from 0 to 255. The radio address and the CAT address are kept apart,
    ''' so each port can use its own.
    ''' </summary>
    Private IcomCivAddress As Byte
    Private IcomCatCivAddress As Byte
    Private UseCatKeying As Boolean
    ''' <summary>
    ''' The PTT delay and hang settings are plain integers. Nothing in the declaration fixes their
    ''' unit or range.
    ''' </summary>
    Private PttDelay As Integer
    Private PttHang As Integer
    Private UseSecondPort As Boolean
    Private SecondSignalTo As String
    Private SecondSignalFrom As String
    Private PttDelayAllModes As Boolean
    Private RecordKeyRadio As Boolean
    Private SpaceBarHoldDown As Boolean
    Private SpaceBarToggle As Boolean
    Private SpaceBarKeyToUse As Integer
    Private CatWaitTime As Integer
    Private CatSignalFrom As String
    Private WaitUntilUnkey As Boolean
    Private CtsSameTime As Boolean
    Private RadioIsPolling As Boolean
    Private TxRxThreadisRunning As Boolean
    Private TXBeforeId As Boolean
    Private AudioIsRunning As Boolean
    ''' <summary>
    ''' These counters start at zero. They are held apart from the InOverLoad and OutOverLoad
    ''' picture boxes declared below.
    ''' </summary>
    Private _outOverLoadCount As Integer
    Private _inOverLoadCount As Integer
    Private isClosing As Boolean
    ''' <summary>
    ''' A Boolean that records whether a pin-change handler is attached. Keeping it lets code avoid
    ''' attaching the handler twice or removing one that was never attached.
    ''' </summary>
    Private PinChangedAttatched As Boolean
    Private currentDomain As AppDomain
    ''' <summary>
    ''' DateTime fields start at DateTime.MinValue until assigned. Code that compares times with
    ''' them must treat that value as "never set".
    ''' </summary>
    Private TimeIDOver As DateTime
    Private _lastPinActivity As DateTime
    ''' <summary>
    ''' A separate thread field for pin monitoring, held apart from the notify, transmit/receive and
    ''' CAT polling threads above.
    ''' </summary>
    Private PinChangeMonitor As Threading.Thread
    Private _AutoInfo As Boolean
    Private _dontPollHrd As Boolean
    Private _serialLock As Object
    Private _lastTX As Boolean
    ''' <summary>
    ''' _lastTX and _TxOnTime together can hold the last transmit state and when transmit began.
    ''' </summary>
    Private _TxOnTime As DateTime
    Private MonitorOn As Boolean

    Private NewVersion As String
    Private NewVersionUrl As String

    Private memoryTag As String

    '------End of Api Declarations---------------

#End Region

    ''' <summary>
    ''' Shared with no access word, so it is Private and one thread reference serves all instances
    ''' of the form.
    ''' </summary>
    Shared _onDebug As Threading.Thread

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' SerialPort raises DataReceived and PinChanged on a secondary thread. Any handler wired
    ''' through WithEvents that updates controls must marshal to the UI thread.
    ''' </summary>
    Friend WithEvents PttPort As System.IO.Ports.SerialPort
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' WithEvents makes each control field a property, so assigning a different control moves the
    ''' Handles-clause handlers to the new one.
    ''' </summary>
    Friend WithEvents EqGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ten equalizer sliders, sldEq0 to sldEq9, pair by number with the ten dB labels, lblDb0
    ''' to lbldb9.
    ''' </summary>
    Friend WithEvents sldEq9 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq8 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq7 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq6 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq5 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq4 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq3 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq2 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq1 As System.Windows.Forms.TrackBar
    Friend WithEvents sldEq0 As System.Windows.Forms.TrackBar
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSoundCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetLevelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDevicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The low-pass and high-pass sliders are separate TrackBars. Each keeps its Value within its
    ''' own Minimum and Maximum.
    ''' </summary>
    Friend WithEvents sldLowPass As System.Windows.Forms.TrackBar
    Friend WithEvents sldHighPass As System.Windows.Forms.TrackBar
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMicGain As System.Windows.Forms.Label
    ''' <summary>
    ''' A TrackBar throws ArgumentOutOfRangeException if Value is set outside Minimum to Maximum.
    ''' Code that sets the mic gain from saved settings must clamp the value first.
    ''' </summary>
    Friend WithEvents sldMicrophoneGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents sldTreble As System.Windows.Forms.TrackBar
    Friend WithEvents sldBass As System.Windows.Forms.TrackBar
    Friend WithEvents lbldb9 As System.Windows.Forms.Label
    Friend WithEvents lbldb8 As System.Windows.Forms.Label
    Friend WithEvents lbldb7 As System.Windows.Forms.Label
    Friend WithEvents lbldb6 As System.Windows.Forms.Label
    Friend WithEvents lbldb5 As System.Windows.Forms.Label
    Friend WithEvents lbldb4 As System.Windows.Forms.Label
    Friend WithEvents lbldb3 As System.Windows.Forms.Label
    Friend WithEvents lbldb2 As System.Windows.Forms.Label
    Friend WithEvents lbldb1 As System.Windows.Forms.Label
    Friend WithEvents lblDb0 As System.Windows.Forms.Label
    Friend WithEvents lblTrebledb As System.Windows.Forms.Label
    Friend WithEvents lblBasedb As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbNotchWidth offers set choices, while txtNotchFreq just below is free text. Anything read
    ''' from the text box must be parsed and checked before use.
    ''' </summary>
    Friend WithEvents cmbNotchWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' The notch depth slider pairs with lblNotchDepth, declared below, to show its value.
    ''' </summary>
    Friend WithEvents sldNotchDepth As System.Windows.Forms.TrackBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNotchFreq As System.Windows.Forms.TextBox
    Friend WithEvents lblNotchDepth As System.Windows.Forms.Label
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' StatusTxRX, ModeStatus and the other ToolStripStatusLabel fields are status-strip text
    ''' cells. They are updated from the UI thread, like any control.
    ''' </summary>
    Friend WithEvents StatusTxRX As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' The drop-down items StatusReceiveOnly, StatusSpaceBar, StatusNoiseGate and StatusXmitOnly
    ''' are separate menu items. Nothing here makes them exclusive, so any check marks are set by
    ''' code.
    ''' </summary>
    Friend WithEvents StatusModeButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents StatusReceiveOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusSpaceBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusNoiseGate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusXmitOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusReceiveSettings As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusNR As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusClock As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    ''' <summary>
    ''' The CW ID options (reset, on time, next transmit, every transmit, disable, after transmit,
    ''' on tens) are separate ToolStripMenuItems. None of them is tied to another by the control
    ''' type.
    ''' </summary>
    Friend WithEvents StatusResetID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusOnTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusNextXmit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusEveryXmit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusDisableCwID As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The compressor slider pairs with lblComp to show its setting.
    ''' </summary>
    Friend WithEvents sldCompressor As System.Windows.Forms.TrackBar
    Friend WithEvents lblComp As System.Windows.Forms.Label
    Friend WithEvents lblCompTitle As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ProgressBar throws ArgumentOutOfRangeException when Value leaves Minimum to Maximum. Input
    ''' and output levels must be clamped before they are assigned to prgDspIn or prgDspOut.
    ''' </summary>
    Friend WithEvents prgDspIn As System.Windows.Forms.ProgressBar
    Friend WithEvents prgDspOut As System.Windows.Forms.ProgressBar
    Friend WithEvents grpNoiseGate As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The noise gate level and delay sliders are grouped inside grpNoiseGate. Disabling the group
    ''' box disables both sliders with it.
    ''' </summary>
    Friend WithEvents sldNoiseGateLevel As System.Windows.Forms.TrackBar
    Friend WithEvents lblNoiseGateDelay As System.Windows.Forms.Label
    Friend WithEvents lblNoiseGateLevel As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents sldNoiseGateDelay As System.Windows.Forms.TrackBar
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CwIdentifierSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CwIdentifierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatSerialPortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EffectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVACLevels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadPresetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SavePresetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripComboBox wraps an ordinary ComboBox, whose Items collection lists the presets.
    ''' TrayPreset is a second, separate list for the tray menu.
    ''' </summary>
    Friend WithEvents cmbPresetList As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetToFactoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusNotch As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SetEqualizerFlatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents MiscToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusIdAfterTransmit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReceiveSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RunTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The tray context menu is separate from MainMenu and belongs to NotifyIcon1's right-click.
    ''' </summary>
    Friend WithEvents mnuTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseEqualizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusAGC As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' SignalPort, PttPort and CatPort are three independent SerialPort objects. Each can be opened
    ''' on a different COM port, and each must be closed on its own.
    ''' </summary>
    Friend WithEvents SignalPort As System.IO.Ports.SerialPort
    Friend WithEvents StatusTune As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Picture boxes used as indicators carry no value. What they show comes from their image or
    ''' colour.
    ''' </summary>
    Friend WithEvents InOverLoad As System.Windows.Forms.PictureBox
    Friend WithEvents OutOverLoad As System.Windows.Forms.PictureBox
    Friend WithEvents EmailRenriRexSoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PurchaseLicenseKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadPresetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayPreset As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CheckForUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' On a BackgroundWorker, DoWork runs on a thread-pool thread and RunWorkerCompleted is raised
    ''' back on the thread that started it. Calling RunWorkerAsync while the worker is busy throws
    ''' InvalidOperationException, and the same holds for AutoUpdate below.
    ''' </summary>
    Friend WithEvents VerifyThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents AudioGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RevesionHIstoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusOnTens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatPort As System.IO.Ports.SerialPort
    Friend WithEvents AutoUpdate As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Radio buttons placed in the same container are mutually exclusive by themselves, so checking
    ''' one preset button unchecks the others.
    ''' </summary>
    Friend WithEvents btnPreset4 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreset3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreset2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreset1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The memory context menu holds the clear and rename items declared just below it.
    ''' </summary>
    Friend WithEvents ContextMemoryMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClearMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is the last control field.
    ''' </summary>
    Friend WithEvents NewVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
