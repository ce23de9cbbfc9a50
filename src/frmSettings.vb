Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing check leaves managed objects alone when called with disposing False,
            ' since those objects may already have been finalized. The components container stays
            ' Nothing when the designer adds no container-owned components, so it must be tested
            ' before use.
            If disposing AndAlso components IsNot Nothing Then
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

    Friend WithEvents grpSecondPort As System.Windows.Forms.Panel
    Friend WithEvents cmbSecondPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbSecondPortFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSecondPortTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents grpTuneSignal As System.Windows.Forms.GroupBox
    Friend WithEvents chkTunePulse As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuneUseTwoTone As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuneKeyRadio As System.Windows.Forms.CheckBox
    Friend WithEvents txtCallSign As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbCATPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultList As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkApplyDelay As System.Windows.Forms.CheckBox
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
    Friend WithEvents sldEchoWetDry As System.Windows.Forms.TrackBar
    Friend WithEvents sldEchoFeedback As System.Windows.Forms.TrackBar
    Friend WithEvents sldEchoDelay As System.Windows.Forms.TrackBar
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblEchoWetDry As System.Windows.Forms.Label
    Friend WithEvents lblEchoFeedback As System.Windows.Forms.Label
    Friend WithEvents lblEchoDelay As System.Windows.Forms.Label

    ''' <summary>
    ''' These two-dimensional arrays are declared without bounds, so each is Nothing until code
    ''' allocates it. Reading an element or calling GetUpperBound before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private OriginalSerialPortSettings(,) As String
    Private OriginalCwIdentiferSettings(,) As String
    Private OriginalReverbSettings(,) As String
    Private OriginalMiscSettings(,) As String

End Class
