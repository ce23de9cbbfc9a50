Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The DebuggerNonUserCode attribute on this method makes the debugger step over it while
        ' Just My Code is enabled, so stepping through a form close does not stop inside this
        ' cleanup.
        Try
            ' The disposing check leaves managed objects alone when called with disposing False,
            ' since those objects may already have been finalized. The components container stays
            ' Nothing when the designer adds no container-owned components, so it must be tested
            ' before use.
            If disposing AndAlso components IsNot Nothing Then
                ' The call goes through the IContainer interface, so what it releases depends on
                ' the container object stored in the field. Controls that sit in the form's
                ' control tree are disposed by the base call in Finally, not here.
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its window handle and child controls
            ' even if disposing the component container throws. Moving this call into the Try
            ' would skip it on that path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is compiled into a property. Assigning a control to it detaches any
    ''' Handles-clause handlers from the previous control and attaches them to the new one, and
    ''' while the field is Nothing no handler runs. Friend access lets other code in the same
    ''' assembly read and set these controls directly. This one is declared as a Panel, so unlike
    ''' the GroupBox fields it shows no caption text.
    ''' </summary>
    Friend WithEvents grpSecondPort As System.Windows.Forms.Panel
    Friend WithEvents cmbSecondPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbSecondPortFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSecondPortTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents grpTuneSignal As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckBox raises CheckedChanged when Checked is set from code as well as when the user
    ''' clicks it. Loading saved values into these boxes therefore runs the same handlers that a
    ''' user change would.
    ''' </summary>
    Friend WithEvents chkTunePulse As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuneUseTwoTone As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuneKeyRadio As System.Windows.Forms.CheckBox
    Friend WithEvents txtCallSign As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbCATPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing while no item is chosen. With
    ''' the DropDown style, Text can also hold a typed value that matches no item, so code reading a
    ''' selection has to allow for both cases.
    ''' </summary>
    Friend WithEvents cmbDefaultList As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkApplyDelay As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A RadioButton with AutoCheck set unchecks the other RadioButtons in the same parent
    ''' container. Which of these options exclude each other is decided by the parent each button is
    ''' placed in, not by this declaration.
    ''' </summary>
    Friend WithEvents btnOnTens As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkListenDtr As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaitUntilUnkey As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTSRTSsame As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both flags start False when the form is constructed.
    ''' </summary>
    Private Dirty As Boolean
    Private CwDirty As Boolean
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents grpEcho As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxEcho As System.Windows.Forms.CheckBox
    Friend WithEvents lblEffectsStatus As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TrackBar throws ArgumentOutOfRangeException when Value is set outside Minimum to Maximum.
    ''' For example, with Minimum 0 and Maximum 10, assigning 12 throws, so a stored value must be
    ''' clamped to the slider's range before it is assigned. ValueChanged also fires for assignments
    ''' made from code.
    ''' </summary>
    Friend WithEvents sldEchoWetDry As System.Windows.Forms.TrackBar
    Friend WithEvents sldEchoFeedback As System.Windows.Forms.TrackBar
    Friend WithEvents sldEchoDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblEchoWetDry As System.Windows.Forms.Label
    Friend WithEvents lblEchoFeedback As System.Windows.Forms.Label
    Friend WithEvents lblEchoDelay As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage appears only after it is added to a TabControl's TabPages collection. Controls on
    ''' a page that is not selected still keep their values, so settings can be read from every page
    ''' whichever tab is showing.
    ''' </summary>
    Friend WithEvents tabEffects As System.Windows.Forms.TabPage
    Friend WithEvents tabPrimaryPort As System.Windows.Forms.TabPage
    Friend WithEvents grpboxPrimarySerialPort As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisableComm As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPollingTime As System.Windows.Forms.ComboBox
    Friend WithEvents lblPollingTime As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDSR As System.Windows.Forms.RadioButton
    Friend WithEvents btnCTS As System.Windows.Forms.RadioButton
    Friend WithEvents cmdTestTx As System.Windows.Forms.Button
    Friend WithEvents txtIcomCiv As System.Windows.Forms.TextBox
    Friend WithEvents lblIcomCiv As System.Windows.Forms.Label
    Friend WithEvents cmbPrimaryPort As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFlow As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSignalFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSignalTo As System.Windows.Forms.ComboBox
    Friend WithEvents lblFlow As System.Windows.Forms.Label
    Friend WithEvents lblStopBits As System.Windows.Forms.Label
    Friend WithEvents lblDataBits As System.Windows.Forms.Label
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblSignalFrom As System.Windows.Forms.Label
    Friend WithEvents lblSignalTo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tabCwIdentifier As System.Windows.Forms.TabPage
    Friend WithEvents grpIdentifierKeyOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkCWAfterTransmit As System.Windows.Forms.CheckBox
    Friend WithEvents btnDisabled As System.Windows.Forms.RadioButton
    Friend WithEvents btnNextTransmit As System.Windows.Forms.RadioButton
    Friend WithEvents btnEveryTransmit As System.Windows.Forms.RadioButton
    Friend WithEvents btnOnTime As System.Windows.Forms.RadioButton
    Friend WithEvents grpboxIdentifier As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The range rule described for the echo sliders applies equally to these four sliders and to
    ''' the reverb, gate and PTT sliders further down.
    ''' </summary>
    Friend WithEvents sldTone As System.Windows.Forms.TrackBar
    Friend WithEvents sldInterval As System.Windows.Forms.TrackBar
    Friend WithEvents sldSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents sldAudioLevel As System.Windows.Forms.TrackBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Changing the selected tab only changes which page is visible. The values on every page stay
    ''' in their controls, so switching tabs neither saves nor discards anything by itself.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabCatPort As System.Windows.Forms.TabPage
    Friend WithEvents grpboxCATSerialPort As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseCATPort As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOkay As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents lblTone As System.Windows.Forms.Label
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents lblAudioLevel As System.Windows.Forms.Label
    Friend WithEvents btnTestCW As System.Windows.Forms.Button
    Friend WithEvents grpEffects As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents sldInputGain As System.Windows.Forms.TrackBar
    Friend WithEvents sldTime As System.Windows.Forms.TrackBar
    Friend WithEvents sldMix As System.Windows.Forms.TrackBar
    Friend WithEvents lblReverbInGain As System.Windows.Forms.Label
    Friend WithEvents lblReverbTime As System.Windows.Forms.Label
    Friend WithEvents lblReverbMix As System.Windows.Forms.Label
    Friend WithEvents chkReverbEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabMisc As System.Windows.Forms.TabPage
    Friend WithEvents grpPttDelayHang As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sldPttHang As System.Windows.Forms.TrackBar
    Friend WithEvents sldPttDelay As System.Windows.Forms.TrackBar
    Friend WithEvents sldInputGate As System.Windows.Forms.TrackBar
    Friend WithEvents lblPttHang As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblPttDelay As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblInputGate As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents grpSpaceBarOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnHoldDown As System.Windows.Forms.RadioButton
    Friend WithEvents btnToggle As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbSpaceBarKey As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInterfacePower As System.Windows.Forms.ComboBox
    Friend WithEvents lblInterfacePwr As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBallonTips As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplaySmallSpaceBar As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread through the message loop, so its
    ''' handler can touch these controls directly, but a slow handler freezes the form. It raises
    ''' nothing until Enabled is set to True or Start is called.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbCatPort As System.Windows.Forms.ComboBox
    Friend WithEvents txtCatCivAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblCatCivAddress As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbCatTxSignal As System.Windows.Forms.ComboBox
    Friend WithEvents lblPairPorts As System.Windows.Forms.Label
    Friend WithEvents cmdFindPairedPorts As System.Windows.Forms.Button
    Friend WithEvents chkUseCatKeying As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Like the combo boxes, a ListBox gives SelectedIndex -1 and SelectedItem Nothing while no
    ''' entry is chosen. That includes the moment right after Items is cleared and refilled, because
    ''' clearing Items also clears the selection.
    ''' </summary>
    Friend WithEvents lstPorts As System.Windows.Forms.ListBox
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lblCatport As System.Windows.Forms.Label
    Friend WithEvents grpSpeedControls As System.Windows.Forms.Panel
    Friend WithEvents cmbCatPolling As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkGateLevelRange As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecondPort As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These two-dimensional arrays are declared without bounds, so each is Nothing until code
    ''' allocates it. Reading an element or calling GetUpperBound before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private OriginalSerialPortSettings(,) As String
    ''' <summary>
    ''' Once allocated, GetUpperBound(0) and GetUpperBound(1) give the last row index and the last
    ''' column index. ReDim Preserve on a two-dimensional array may change only the last dimension,
    ''' so growing the row count while keeping the contents throws at run time.
    ''' </summary>
    Private OriginalCwIdentiferSettings(,) As String
    Private OriginalReverbSettings(,) As String
    ''' <summary>
    ''' Each array is its own field, so allocating one leaves the other three Nothing. Each must be
    ''' allocated, or tested for Nothing, on its own before its elements are used.
    ''' </summary>
    Private OriginalMiscSettings(,) As String

End Class
