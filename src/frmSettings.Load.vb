' Loads the current preset's stored settings into the settings form's tabs and, on the first run,
' applies them straight away. The load event positions the window, calls InitSettingForm, then
' presses Apply once if the FirstRun flag is still set. InitSettingForm fills the port and signal
' lists, reads each control's value with GetSetting and finally resets the Dirty flags. A shared
' change handler saves serial choices as they are picked and updates the controls that depend on
' them. Because setting control values during load fires that handler, the flags must be cleared
' after all values are loaded.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Color
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region " INITIALISATION "

    Sub InitSettingForm()

        Dim Count As Integer
        Dim gSettings As String() = {"Cw Identifier", "Serial Port", "Cat Port", "Effects", "Misc"}

        ' KeepOriginals runs before On Error GoTo, so an error inside it is not caught by
        ' ErrorHandler.
        KeepOriginals()

        ' Count indexes gSettings so the error message names the tab whose controls were being
        ' loaded when a read failed.
        On Error GoTo ErrorHandler

        Count = 1

        chkDisableComm.Text = "Disable All Serial Port(s)" + ControlChars.Cr & "Note: Disables CW Identifier, TX / RX and Noise Gate Modes"

        Dim osPortEnum = frmMain.GetOrderedPortNames()

        ' Fill Port Settings

        chkDisableComm.Checked = GetSetting(CurrentPreset, "SerialPort", chkDisableComm.Name, False)
        ' With no ports, serial use is forced off and cannot be changed, and the port combo lists
        ' are left as they were rather than cleared.
        If osPortEnum.Length = 0 Then
            chkDisableComm.Checked = True
            chkDisableComm.Enabled = False
            cmdApply.Enabled = False
            Dirty = False
        Else
            ' Fill the Combo Boxes...
            cmbPrimaryPort.Items.Clear()
            cmbSecondPort.Items.Clear()
            cmbCatPort.Items.Clear()
            cmbPrimaryPort.Items.AddRange(osPortEnum)
            cmbCatPort.Items.AddRange(osPortEnum)
            cmbSecondPort.Items.AddRange(osPortEnum)

            ' A missing setting defaults to the first ordered port name. Setting SelectedItem can
            ' fire cmbPrimaryPort_SelectedIndexChanged, which saves the value and marks the form
            ' dirty during load.
            cmbPrimaryPort.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbPrimaryPort.Name, osPortEnum(0))
            cmbSecondPort.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbSecondPort.Name, osPortEnum(0))
            chkSecondPort.Checked = GetSetting(CurrentPreset, "SerialPort", chkSecondPort.Name, False)
            cmbBaudrate.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbBaudrate.Name, "9600")
        End If

        ' Fill Signal Combo's.....
        Dim i As Integer
        ' UBound on this two-dimensional array gives the last row index. Column 0 holds the
        ' display name and column 1 the value that the change handler copies into txtIcomCiv.
        Dim TxSignalCount = UBound(TransmitSignals)
        cmbSignalTo.Items.Clear()
        cmbCatTxSignal.Items.Clear()
        cmbDefaultList.Items.Clear()
        For i = 0 To TxSignalCount
            cmbSignalTo.Items.Add(TransmitSignals(i, 0))
            cmbCatTxSignal.Items.Add(TransmitSignals(i, 0))
            ' Rows 0 to 2 are left out of the default list. For example, with five rows (UBound
            ' 4), cmbDefaultList gets only rows 3 and 4.
            If i > 2 Then cmbDefaultList.Items.Add(TransmitSignals(i, 0))
        Next

        cmbSignalTo.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbSignalTo.Name, "RTS")
        cmbCatTxSignal.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbCatTxSignal.Name, "RTS")
        txtCatCivAddress.Text = GetSetting(CurrentPreset, "SerialPort", txtCatCivAddress.Name, 0)
        chkUseCatKeying.Checked = GetSetting(CurrentPreset, "SerialPort", chkUseCatKeying.Name, False)

        ' Add Serial Port Settings For CAT, as Follow-Me

        Dim sKeys(,) As String
        ' GetAllSettings returns Nothing when the section has no values; otherwise it returns
        ' key/value rows, and only the values (column 1) are listed.
        sKeys = GetAllSettings(Application.ProductName, "SerialPairs")
        lstPorts.Items.Clear()
        If Not sKeys Is Nothing Then
            Dim iCount As Integer = sKeys.GetUpperBound(0)
            For i = 0 To iCount
                lstPorts.Items.Add(sKeys(i, 1))
            Next i
        End If
        cmbCatPort.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbCatPort.Name, "")

        cmbSignalFrom.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbSignalFrom.Name, "CTS")
        cmbDataBits.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbDataBits.Name, "8")
        ' Index-based combos store the position number, not the text, so reordering their items
        ' would change what a saved value selects.
        cmbFlow.SelectedIndex = GetSetting(CurrentPreset, "SerialPort", cmbFlow.Name, 0)
        cmbParity.SelectedIndex = GetSetting(CurrentPreset, "SerialPort", cmbParity.Name, 0)
        cmbStopBits.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbStopBits.Name, 1)
        cmbPollingTime.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbPollingTime.Name, "100")
        chkUseCATPort.Checked = GetSetting(CurrentPreset, "SerialPort", chkUseCATPort.Name, False)
        cmbInterfacePower.SelectedIndex = GetSetting(CurrentPreset, "SerialPort", cmbInterfacePower.Name, 0)
        cmbCatPolling.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbCatPolling.Name, 50)

        cmbSecondPortTo.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbSecondPortTo.Name, "RTS")
        cmbSecondPortFrom.SelectedItem = GetSetting(CurrentPreset, "SerialPort", cmbSecondPortFrom.Name, "CTS")

        cmbCATPriority.SelectedIndex = GetSetting(CurrentPreset, "SerialPort", cmbCATPriority.Name, 2)
        chkListenDtr.Checked = CBool(GetSetting(CurrentPreset, "SerialPort", "ListenDtr", False))

        ' Fill Identifier Tab ...........................................................

        Count = 0

        txtCallSign.Text = GetSetting(CurrentPreset, "Cw", txtCallSign.Name, "Your Callsign")
        sldAudioLevel.Value = GetSetting(CurrentPreset, "Cw", sldAudioLevel.Name, 20)
        lblAudioLevel.Text = CStr(sldAudioLevel.Value)
        sldSpeed.Value = GetSetting(CurrentPreset, "Cw", sldSpeed.Name, 20)
        lblSpeed.Text = CStr(sldSpeed.Value) & " WPM"
        sldInterval.Value = GetSetting(CurrentPreset, "Cw", sldInterval.Name, 10)
        lblInterval.Text = CStr(sldInterval.Value) & " Minutes"
        sldTone.Value = GetSetting(CurrentPreset, "Cw", sldTone.Name, 750)
        lblTone.Text = CStr(sldTone.Value) & " Hz"

        ' The stored mode is compared as text. The default 3 selects btnOnTens and disables the
        ' interval slider and its labels. A value outside 0 to 4 leaves every mode button
        ' unchecked.
        Select Case GetSetting(CurrentPreset, "Cw", "CwMode", 3)
            Case "0"
                btnOnTime.Checked = True
            Case "1"
                btnEveryTransmit.Checked = True
            Case "2"
                btnNextTransmit.Checked = True
            Case "3"
                btnOnTens.Checked = True
                sldInterval.Enabled = False
                lblInterval.Enabled = False
                Label4.Enabled = False
            Case "4"
                btnDisabled.Checked = True
        End Select


        ' Under Option Strict Off, the Boolean is turned into "True" or "False" and converted back
        ' to Boolean when assigned to Checked.
        chkCWAfterTransmit.Checked = CStr(GetSetting(CurrentPreset, "Cw", chkCWAfterTransmit.Name, True))

        ' "CW" and "Cw" reach the same section, because registry key names are not case sensitive.
        chkTuneKeyRadio.Checked = CStr(GetSetting(CurrentPreset, "CW", chkTuneKeyRadio.Name, True))
        chkTunePulse.Checked = CStr(GetSetting(CurrentPreset, "CW", chkTunePulse.Name, False))
        chkTuneUseTwoTone.Checked = CStr(GetSetting(CurrentPreset, "CW", chkTuneUseTwoTone.Name, False))

        chkWaitUntilUnkey.Checked = CStr(GetSetting(CurrentPreset, "CW", chkWaitUntilUnkey.Name, False))

        ' Fill Effects Tab  ............................................................

        Count = 3

        ' Only the enabled state of the effects groups depends on this flag. The reverb and echo
        ' slider values below are loaded either way.
        If CBool(GetSetting(CurrentPreset, "Devices", "ReverbEnabled", False)) Then
            grpEffects.Enabled = True
            grpEcho.Enabled = True
            lblEffectsStatus.Text = ""
        Else
            grpEffects.Enabled = False
            grpEcho.Enabled = False
            lblEffectsStatus.Text = "To Enable Effects Processor, select 'Effects Processor' in the 'Select Sound Devices' Dialog"
        End If


        ' Assigning a slider a value outside its Minimum to Maximum range raises an error.
        ' ErrorHandler shows it against the "Effects" section and resumes at the label line.
        sldMix.Value = GetSetting(CurrentPreset, "Reverb", sldMix.Name, -18)
        lblReverbMix.Text = CStr(sldMix.Value) & " db"
        sldTime.Value = GetSetting(CurrentPreset, "Reverb", sldTime.Name, 12)
        lblReverbTime.Text = CStr(sldTime.Value) & " ms"
        sldInputGain.Value = GetSetting(CurrentPreset, "Reverb", sldInputGain.Name, 0)
        lblReverbInGain.Text = CStr(sldInputGain.Value) & " dB"
        chkReverbEnabled.Checked = CStr(GetSetting(CurrentPreset, "Reverb", chkReverbEnabled.Name, False))

        CheckBoxEcho.Checked = CStr(GetSetting(CurrentPreset, "Reverb", "CheckBoxEcho", False))
        sldEchoDelay.Value = GetSetting(CurrentPreset, "Reverb", sldEchoDelay.Name, 1)
        lblEchoDelay.Text = CStr(sldEchoDelay.Value) & " ms"
        sldEchoFeedback.Value = GetSetting(CurrentPreset, "Reverb", sldEchoFeedback.Name, 0)
        lblEchoFeedback.Text = CStr(sldEchoFeedback.Value) & " %"
        sldEchoWetDry.Value = GetSetting(CurrentPreset, "Reverb", sldEchoWetDry.Name, 0)
        lblEchoWetDry.Text = CStr(sldEchoWetDry.Value) & " %"

        ' Fill Misc Tab  ............................................................

        Count = 4

        sldInputGate.Value = GetSetting(CurrentPreset, "Misc", sldInputGate.Name, 0)
        lblInputGate.Text = CStr(sldInputGate.Value)

        sldPttDelay.Value = GetSetting(CurrentPreset, "Misc", sldPttDelay.Name, 25)
        lblPttDelay.Text = CStr(sldPttDelay.Value) & " ms"
        sldPttHang.Value = GetSetting(CurrentPreset, "Misc", sldPttHang.Name, 75)
        lblPttHang.Text = CStr(sldPttHang.Value) & " ms"
        cmbSpaceBarKey.SelectedIndex = GetSetting(CurrentPreset, "Misc", cmbSpaceBarKey.Name, 0)

        btnToggle.Checked = CStr(GetSetting(CurrentPreset, "Misc", btnToggle.Name, True))
        btnHoldDown.Checked = CStr(GetSetting(CurrentPreset, "Misc", btnHoldDown.Name, False))

        cmdApply.Enabled = False


        ' This value is read from the application-level section, not the preset, so it is shared
        ' across all presets.
        chkBallonTips.Checked = CBool(GetSetting(Application.ProductName, "Windows", "NoBalloonTips", False))

        chkDisplaySmallSpaceBar.Checked = CBool(GetSetting(CurrentPreset, "Misc", chkDisplaySmallSpaceBar.Name, "False"))

        chkGateLevelRange.Checked = GetSetting(CurrentPreset, "Misc", chkGateLevelRange.Name, False)

        chkApplyDelay.Checked = GetSetting(CurrentPreset, "Misc", "DelayAllModes", False)

        chkCTSRTSsame.Checked = GetSetting(CurrentPreset, "Misc", "RTSCTSame", False)

        ' SetSerialPortGroups runs only after every serial value is loaded, so it sees the final
        ' selections.
        SetSerialPortGroups()

        ' Assigning control values above fires change handlers that set Dirty, so the flags are
        ' cleared here to show a freshly loaded form as unchanged.
        Dirty = False
        CwDirty = False
        cmdApply.Enabled = False
        Exit Sub

ErrorHandler:
        ' Resume Next continues with the statement after the failing one, so each failing read
        ' shows its own message and loading carries on.
        MsgBox("Registry Errror." + vbCr + vbCr + "One or more Controls may not be set Correctly in '" & gSettings(Count) & "' Section", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
        Resume Next
    End Sub

#End Region

#Region " EVENTS "

    Private Sub TabControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabControl1.KeyDown
        ' F1 pressed while the tab control has focus acts like clicking the help button.
        If e.KeyCode = Keys.F1 Then btnHelp.PerformClick()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetWindowPos(Me)

        Cursor = Cursors.WaitCursor

        InitSettingForm()
        Dirty = False

        ' Display and Save the settings in Firstrun

        If CBool(GetSetting(Application.ProductName, "FirstRun", "FirstRun", True)) Then
            ' PerformClick does nothing on a disabled button, so Apply is enabled just for this
            ' click. A missing FirstRun value defaults to True, which counts as a first run.
            cmdApply.Enabled = True
            cmdApply.PerformClick()
            cmdApply.Enabled = False
        End If
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' One handler serves seven combos. With Option Strict Off, sender's name and selection are
    ''' read through late binding.
    ''' </summary>
    Private Sub cmbPrimaryPort_SelectedIndexChanged( _
   ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles cmbPrimaryPort.SelectedIndexChanged, _
   cmbBaudrate.SelectedIndexChanged, _
   cmbDataBits.SelectedIndexChanged, cmbStopBits.SelectedIndexChanged, _
   cmbPollingTime.SelectedIndexChanged, _
   cmbSignalTo.SelectedIndexChanged, cmbSignalFrom.SelectedIndexChanged

        ' Verify Ports are not in conflict..............
        Try

            ' The value is saved only when PortConflicts reports none. The group refresh, the
            ' Button1 state and the Dirty flag below are updated either way.
            If Not PortConflicts() Then
                SaveSetting(CurrentPreset, "SerialPort", sender.name, sender.selecteditem)

                If sender.name = cmbSignalTo.Name Then
                    ' An "Other" entry takes its CI-V text from the stored OtherIcomCiv value. Any
                    ' other entry takes column 1 of the TransmitSignals row at the same index,
                    ' since the combo was filled row by row in order.
                    If cmbSignalTo.SelectedItem.Contains("Other") Then
                        txtIcomCiv.Text = CStr(GetSetting(CurrentPreset, "SerialPort", "OtherIcomCiv", 0)).ToUpper()
                        SaveSetting(CurrentPreset, "SerialPort", txtIcomCiv.Name, txtIcomCiv.Text)
                    Else
                        txtIcomCiv.Text = TransmitSignals(sender.selectedindex, 1).ToUpper()
                        SaveSetting(CurrentPreset, "SerialPort", txtIcomCiv.Name, txtIcomCiv.Text)

                    End If
                    ' Indices above 2 mark CAT command entries. For example, selecting index 4
                    ' saves row 4's column 1 and sets CatCommands to True.
                    If sender.selectedIndex > 2 Then
                        SaveSetting(CurrentPreset, "SerialPort", "CatCommands", True)
                    Else
                        SaveSetting(CurrentPreset, "SerialPort", "CatCommands", False)
                    End If
                End If

                If sender.name = cmbPrimaryPort.Name Then
                    chkUseCATPort.Text = "I will be using an External CAT program sharing " & cmbPrimaryPort.SelectedItem & " via a Virtual Serial Port"
                End If

            End If

            ' Set the Port Groups
            SetSerialPortGroups()

            If Not cmbSignalTo.SelectedItem Is Nothing Then
                Dim r = cmbSignalTo.SelectedItem.ToString().ToLower()
                ' The check is case-insensitive after ToLower. For example, "RTS" becomes "rts",
                ' which matches, so Button1 is disabled.
                If r.Contains("rts") Or r.Contains("dtr") Or r.Contains("hrd") Then
                    Button1.Enabled = False

                Else

                    Button1.Enabled = True
                End If
            End If

        Catch ex As Exception
            ' Any exception in the handler is reported, and control still falls through to mark
            ' the form dirty.
            MsgBox("Unexpected error." + Chr(13) + Chr(10) + Chr(13) & " Exception message: " + ex.Message)
        End Try
        ' Even a conflicting or failed change marks the form dirty and enables Apply.
        Dirty = True
        cmdApply.Enabled = True
    End Sub


#End Region

End Class
