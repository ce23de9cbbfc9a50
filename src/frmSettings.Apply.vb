Option Strict Off

' Okay, Cancel and Apply, and the handlers that save each control's setting as it changes.
Partial Public Class frmSettings

    ''' <summary>
    ''' Enables the port groups as the settings allow: nothing while serial ports are disabled, the
    ''' second port's group when it is used, the speed controls for the CAT rows, the CI-V address
    ''' for the Icom rows, and no serial port for HRD.
    ''' </summary>
    Public Sub SetSerialPortGroups()
        ' While serial ports are disabled, every control set here ends up disabled.
        Dim ports = Not chkDisableComm.Checked
        Dim signal = If(cmbSignalTo.SelectedItem, "").ToString
        Dim hrd = signal.Contains("HRD")
        ' These controls are off as well whenever an HRD signal is chosen.
        For Each c As Control In {cmbPrimaryPort, cmbSignalFrom, lblSignalFrom, Panel1, chkSecondPort, chkUseCATPort}
            c.Enabled = ports AndAlso Not hrd
        Next
        cmbSignalTo.Enabled = ports
        cmdTestTx.Enabled = ports
        grpSecondPort.Enabled = ports AndAlso Not hrd AndAlso chkSecondPort.Checked
        ' Rows above index 2 are the ones the combo handler stores as CatCommands = True.
        grpSpeedControls.Enabled = ports AndAlso Not hrd AndAlso cmbSignalTo.SelectedIndex > 2
        ' Any signal name containing "Ic" enables the CI-V address, HRD or not.
        txtIcomCiv.Enabled = ports AndAlso signal.Contains("Ic")
        lblIcomCiv.Enabled = txtIcomCiv.Enabled
        grpboxCATSerialPort.Enabled = ports AndAlso Not hrd AndAlso chkUseCATPort.Checked
    End Sub

#Region "Okay, Cancel, Apply"
    Private Sub frmSettings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only Dirty prompts; CwChanged always sets Dirty too, so a CW change is covered.
        If Dirty Then
            If MsgBox("Save Changes ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
                ' Apply is enabled whenever Dirty has been set by Changed or the combo handler, so
                ' this click takes effect.
                cmdApply.PerformClick()
            Else
                RollBack()
            End If
        End If
        ' Stops a running test transmission so the radio is not left keyed after the dialog
        ' closes.
        If TestingTx() Then cmdTestTx.PerformClick()
        SaveWindowPos(Me)
    End Sub

    Private Sub cmdOkay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOkay.Click
        If Dirty Or CwDirty Then cmdApply.PerformClick()
        Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        RollBack()
        Close()
    End Sub

    ' Puts the sections back as the last Apply (or the opening) left them.
    Private Sub RollBack()
        ' Sections and originals pair up by index and must match KeepOriginals; registry key names
        ' ignore case, so "CW" here also covers the "Cw" writes.
        Dim sections = {"SerialPort", "CW", "Reverb", "Misc"}
        Dim originals = {OriginalSerialPortSettings, OriginalCwIdentiferSettings, OriginalReverbSettings, OriginalMiscSettings}
        For i = 0 To sections.Length - 1
            Try
                ' DeleteSetting throws ArgumentException when the section does not exist, which is
                ' ignored here.
                DeleteSetting(CurrentPreset, sections(i))
            Catch ex As ArgumentException
            End Try
            ' A section that was empty at the snapshot stays deleted.
            If originals(i) Is Nothing Then Continue For
            For j = 0 To originals(i).GetUpperBound(0)
                ' Each row of the GetAllSettings array is a key in column 0 and its value in
                ' column 1.
                SaveSetting(CurrentPreset, sections(i), originals(i)(j, 0), originals(i)(j, 1))
            Next
        Next
        Dirty = False
        CwDirty = False
        ' Effects and DSP values are reread so the restored settings take effect at once.
        frmMain.SetEffects()
        SetDspVariables()
    End Sub

    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApply.Click
        SaveSetting(CurrentPreset, "Cw", txtCallSign.Name, txtCallSign.Text)
        ' The test transmission is stopped before OpenPorts reopens the ports with the new
        ' settings.
        If TestingTx() Then cmdTestTx.PerformClick()
        frmMain.OpenPorts()
        frmMain.SetStatusBarMenus()
        frmMain.InitiateControls()
        ' CW is reinitialised only when a CW setting changed since the last Apply or rollback.
        If CwDirty Then CwHelper.InitCw(True)
        ' The settings just applied become the point a later Cancel or RollBack returns to.
        KeepOriginals()
        Dirty = False
        CwDirty = False
        cmdApply.Enabled = False
    End Sub

    ' What RollBack puts back.
    Private Sub KeepOriginals()
        OriginalSerialPortSettings = GetAllSettings(CurrentPreset, "SerialPort")
        OriginalCwIdentiferSettings = GetAllSettings(CurrentPreset, "CW")
        OriginalReverbSettings = GetAllSettings(CurrentPreset, "Reverb")
        OriginalMiscSettings = GetAllSettings(CurrentPreset, "Misc")
    End Sub

    Private Function TestingTx() As Boolean
        ' Reads the m_frmMain field so that checking does not create the main form through its
        ' default instance.
        Return My.Forms.m_frmMain IsNot Nothing AndAlso frmMain.TestingTx
    End Function

    ' Keys the radio with the applied port settings, and unkeys it on the next click.
    Private Sub cmdTestTx_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTestTx.Click
        frmMain.TestingTx = Not frmMain.TestingTx
        frmMain.SetXcvrTxRx(frmMain.TestingTx)
        cmdTestTx.Text = If(frmMain.TestingTx, "Stop Tx", "Test Tx")
    End Sub

    Private Sub btnTestCW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTestCW.Click
        SaveSetting(CurrentPreset, "Cw", txtCallSign.Name, txtCallSign.Text)
        If CwHelper.IsSending() Then Exit Sub
        CwHelper.InitCw(False)
        CwHelper.cwtx(True)
    End Sub

    ' A radio found by Find Radio: "Port,Baud,DataBits,Parity,StopBits,Handshake,Rts,Dtr".
    Private Sub DetectRadio_EvntFoundRadio(ByVal _found As Boolean, ByVal parms As String) Handles DetectRadio.EvntFoundRadio
        If InvokeRequired Then
            ' The event may come from another thread, so it is posted to the UI thread and handled
            ' again there.
            BeginInvoke(New Action(Of Boolean, String)(AddressOf DetectRadio_EvntFoundRadio), _found, parms)
            Exit Sub
        End If
        If Not _found Then Exit Sub
        Dim p = parms.Split(","c)
        cmbPrimaryPort.SelectedItem = p(0)
        cmbBaudrate.SelectedItem = p(1)
        cmbDataBits.SelectedItem = p(2)
        cmbParity.SelectedItem = p(3)
        ' Maps StopBits names to the combo texts, e.g. "OnePointFive" is index 2 and so "1.5".
        cmbStopBits.SelectedItem = {"1", "2", "1.5"}(Array.IndexOf({"One", "Two", "OnePointFive"}, p(4)))
        ' Any handshake other than "None" selects index 1.
        cmbFlow.SelectedIndex = If(p(5) = "None", 0, 1)
        ' Rts adds 1 and Dtr adds 2: Rts True with Dtr False gives index 1, and both True give 3.
        cmbInterfacePower.SelectedIndex = If(CBool(p(6)), 1, 0) + If(CBool(p(7)), 2, 0)
    End Sub
#End Region

#Region "Controls"
    Private Sub Changed()
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    Private Sub CwChanged()
        ' CwDirty makes the next Apply call InitCw(True).
        CwDirty = True
        Changed()
    End Sub

    Private Sub btnCwMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btnOnTime.CheckedChanged, btnEveryTransmit.CheckedChanged, btnNextTransmit.CheckedChanged, btnOnTens.CheckedChanged, btnDisabled.CheckedChanged
        ' CheckedChanged also fires on the button losing its check; only the newly checked one
        ' saves its Tag.
        If Not sender.Checked Then Exit Sub
        SaveSetting(CurrentPreset, "Cw", "CwMode", sender.Tag)
        ' Tag is the mode number 0 to 4; the interval applies only to modes 0 to 2.
        sldInterval.Enabled = CInt(sender.Tag) <= 2
        lblInterval.Enabled = sldInterval.Enabled
        Label4.Enabled = sldInterval.Enabled
        CwChanged()
    End Sub

    Private Sub btnSpaceBar_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btnHoldDown.CheckedChanged, btnToggle.CheckedChanged
        ' Both buttons raise this when one changes, so each stores its own state under its Name.
        SaveSetting(CurrentPreset, "Misc", sender.Name, sender.Checked)
        Changed()
    End Sub

    Private Sub chkBallonTips_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkBallonTips.CheckedChanged
        ' A product-wide setting that does not mark the form dirty, so RollBack does not restore
        ' it.
        SaveSetting(Application.ProductName, "Windows", "NoBalloonTips", chkBallonTips.Checked)
    End Sub

    Private Sub chkCw_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCWAfterTransmit.CheckedChanged, chkTunePulse.CheckedChanged, chkTuneUseTwoTone.CheckedChanged
        SaveSetting(CurrentPreset, "Cw", sender.Name, sender.Checked)
        CwChanged()
    End Sub

    Private Sub chkDisableComm_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDisableComm.CheckedChanged
        SaveSetting(CurrentPreset, "SerialPort", chkDisableComm.Name, chkDisableComm.Checked)
        SetSerialPortGroups()
        Changed()
    End Sub

    Private Sub chkDisplaySmallSpaceBar_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDisplaySmallSpaceBar.CheckedChanged
        SaveSetting(CurrentPreset, "Misc", chkDisplaySmallSpaceBar.Name, chkDisplaySmallSpaceBar.Checked)
        Changed()
    End Sub

    ''' <summary>
    ''' Handles Click, so setting Checked while loading does not save or reapply effects.
    ''' </summary>
    Private Sub chkReverbEnabled_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkReverbEnabled.Click
        SaveSetting(CurrentPreset, "Reverb", chkReverbEnabled.Name, chkReverbEnabled.Checked)
        frmMain.SetEffects()
        Changed()
    End Sub

    ' Saved by index, when the ports do not conflict.
    Private Sub cmbByIndex_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbFlow.SelectedIndexChanged, cmbParity.SelectedIndexChanged, cmbInterfacePower.SelectedIndexChanged
        ' On a conflict nothing is saved and the form is not marked dirty.
        If PortConflicts() Then Exit Sub
        SaveSetting(CurrentPreset, "SerialPort", sender.Name, sender.SelectedIndex)
        Changed()
    End Sub

    Private Sub cmbSecondPortTo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSecondPortTo.SelectedIndexChanged
        ' Stored as the item text, unlike the combos saved by index.
        SaveSetting(CurrentPreset, "SerialPort", cmbSecondPortTo.Name, cmbSecondPortTo.SelectedItem)
        Changed()
    End Sub

    ' Space Bar, Ctrl Key or Disabled; KeyToUse keeps the Keys value.
    Private Sub cmbSpaceBarKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSpaceBarKey.SelectedIndexChanged
        SaveSetting(CurrentPreset, "Misc", cmbSpaceBarKey.Name, cmbSpaceBarKey.SelectedIndex)
        ' Index 0, 1 or 2 picks the Keys value; Math.Max turns -1, no selection, into Space.
        SaveSetting(CurrentPreset, "Misc", "KeyToUse", CInt({Keys.Space, Keys.ControlKey, Keys.None}(Math.Max(0, cmbSpaceBarKey.SelectedIndex))))
        Changed()
    End Sub

    Private Sub sldCw_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldAudioLevel.Scroll, sldSpeed.Scroll, sldInterval.Scroll, sldTone.Scroll
        ' Every label is refreshed whichever slider moved, so all stay in step.
        SaveSetting(CurrentPreset, "Cw", sender.Name, sender.Value)
        lblAudioLevel.Text = CStr(sldAudioLevel.Value)
        lblSpeed.Text = CStr(sldSpeed.Value) & " WPM"
        lblInterval.Text = CStr(sldInterval.Value) & " Minutes"
        lblTone.Text = CStr(sldTone.Value) & " Hz"
        CwChanged()
    End Sub

    Private Sub sldEffects_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldMix.Scroll, sldTime.Scroll, sldInputGain.Scroll, sldEchoDelay.Scroll, sldEchoFeedback.Scroll, sldEchoWetDry.Scroll
        SaveSetting(CurrentPreset, "Reverb", sender.Name, sender.Value)
        lblReverbMix.Text = CStr(sldMix.Value) & " db"
        lblReverbTime.Text = CStr(sldTime.Value) & " ms"
        lblReverbInGain.Text = CStr(sldInputGain.Value) & " dB"
        lblEchoDelay.Text = CStr(sldEchoDelay.Value) & " ms"
        lblEchoFeedback.Text = CStr(sldEchoFeedback.Value) & " %"
        lblEchoWetDry.Text = CStr(sldEchoWetDry.Value) & " %"
        ' Effects follow the sliders live, before Apply.
        frmMain.SetEffects()
        Changed()
    End Sub

    Private Sub sldMisc_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldInputGate.Scroll, sldPttDelay.Scroll, sldPttHang.Scroll
        SaveSetting(CurrentPreset, "Misc", sender.Name, sender.Value)
        lblInputGate.Text = CStr(sldInputGate.Value)
        lblPttDelay.Text = CStr(sldPttDelay.Value) & " ms"
        lblPttHang.Text = CStr(sldPttHang.Value) & " ms"
        ' The gate level takes effect immediately, not only at Apply.
        InputGateLevel = sldInputGate.Value
        Changed()
    End Sub
#End Region
End Class
