Imports System.ComponentModel

' The modes, the equalizer's controls, and the windows and menus of the main window.
Partial Public Class frmMain

#Region "Modes and the space bar"
    ''' <summary>
    ''' The four mode items share this handler, and each Tag must equal the item's position in
    ''' ShowMode's list, since that list is indexed by EqMode. The space bar flag is cleared first
    ''' so TxRxPoll cannot key the radio again. The radio is unkeyed while EqMode still holds the
    ''' old mode, so that in Tx / Rx SetXcvrTxRx also returns the processing to receive.
    ''' </summary>
    Private Sub StatusMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusXmitOnly.Click, StatusSpaceBar.Click, StatusNoiseGate.Click, StatusReceiveOnly.Click
        SpaceBarPressed = False
        If RadioInTx Then SetXcvrTxRx(False)
        EqMode = CInt(sender.Tag)
        SaveSetting(CurrentPreset, "EqMode", "EqMode", EqMode)
        ShowMode()
        ' Modes 0 and 2 keep the transmit processing running all the time. Modes 1 and 3 start on
        ' receive, and in mode 1 keying then switches the processing through SwitchEq.
        If EqMode = 0 Or EqMode = 2 Then SetEqTx() Else SetEqRx()
    End Sub

    ' The chosen mode checked and named, and the small space bar shown in Tx Only and Tx / Rx when
    ' asked for; otherwise hidden, since under Mono a window that the Settings dialog disables
    ' ignores Close.
    Private Sub ShowMode()
        Dim items = {StatusXmitOnly, StatusSpaceBar, StatusNoiseGate, StatusReceiveOnly}
        For Each item In items
            item.Checked = (CInt(item.Tag) = EqMode)
        Next
        ' Indexing by EqMode needs it to lie between 0 and 3; any other value throws here.
        ModeStatus.Text = "Mode - " & items(EqMode).Text.Trim & "  ]"
        ' EqMode 0 or 1 means Tx Only or Tx / Rx. The hide branch checks IsHandleCreated so that a
        ' form never shown is not created just to be hidden.
        If EqMode <= 1 AndAlso CBool(GetSetting(CurrentPreset, "Misc", "chkDisplaySmallSpaceBar", "False")) Then
            frmSmallSpaceBar.Show()
        ElseIf frmSmallSpaceBar IsNot Nothing AndAlso frmSmallSpaceBar.IsHandleCreated Then
            frmSmallSpaceBar.Hide()
        End If
    End Sub

    ' In the space bar mode the chosen key keys the radio, held down or toggled; the key does
    ' not reach the focused control.
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' A SpaceBarKeyToUse of 0 turns the feature off. Auto-repeat raises KeyDown again and
        ' again while the key is held, but the SpaceBarPressed test keys the radio only on the
        ' first one. In toggle mode KeyDown only swallows the key, and the work happens on KeyUp.
        If EqMode <> 1 OrElse SpaceBarKeyToUse = 0 OrElse e.KeyCode <> SpaceBarKeyToUse Then Exit Sub
        e.Handled = True
        e.SuppressKeyPress = True
        If SpaceBarHoldDown AndAlso Not SpaceBarPressed Then
            SpaceBarPressed = True
            SetXcvrTxRx(True)
        End If
    End Sub

    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If EqMode <> 1 OrElse SpaceBarKeyToUse = 0 OrElse e.KeyCode <> SpaceBarKeyToUse Then Exit Sub
        e.Handled = True
        ' With hold-down on, this always yields False, so releasing the key unkeys the radio. In
        ' toggle mode it flips the flag: False becomes True and keys the radio, and True becomes
        ' False and unkeys it.
        SpaceBarPressed = Not SpaceBarHoldDown AndAlso Not SpaceBarPressed
        SetXcvrTxRx(SpaceBarPressed)
    End Sub
#End Region

#Region "Equalizer controls"
    ''' <summary>
    ''' The setting name carries Prefix(), unlike the compressor and noise gate sliders, which save
    ''' under the bare control name.
    ''' </summary>
    Private Sub SaveControl(ByVal control As Control, ByVal value As Object)
        SaveSetting(CurrentPreset, ControlGroup, Prefix() & control.Name, CStr(value))
    End Sub

    Private Sub SetCompressorCaption()
        ' The slider counts tenths of a dB, and 90 or below reads Off. For example, a value of 125
        ' shows "12.5 dB".
        lblComp.Text = If(sldCompressor.Value <= 90, "Off", Format(sldCompressor.Value / 10, "0.0") & " dB")
    End Sub

    Private Sub sldCompressor_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldCompressor.Scroll
        SaveSetting(CurrentPreset, ControlGroup, sldCompressor.Name, sldCompressor.Value)
        SetCompressorCaption()
        SetCompressor()
    End Sub

    ''' <summary>
    ''' Both pass band sliders share this handler through late binding on sender. After the save the
    ''' group caption and the filter are rebuilt from the new edges.
    ''' </summary>
    Private Sub sldPassBand_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldHighPass.Scroll, sldLowPass.Scroll
        SaveControl(sender, sender.Value)
        SetEqGroupText()
        CalcFilter()
    End Sub

    Private Sub sldNotchDepth_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldNotchDepth.Scroll
        SaveControl(sldNotchDepth, sldNotchDepth.Value)
        ' Tenths again: a value of 150 shows "15 dB".
        lblNotchDepth.Text = sldNotchDepth.Value / 10 & " dB"
        CalcFilter()
    End Sub

    Private Sub cmbNotchWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbNotchWidth.SelectedIndexChanged
        SaveControl(cmbNotchWidth, cmbNotchWidth.SelectedItem)
        CalcFilter()
    End Sub

    ' A notch frequency must lie within the pass band; otherwise the saved one comes back.
    Private Sub txtNotchFreq_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtNotchFreq.Leave
        Dim frequency As Integer
        ' The bounds are strict and exclusive. With a high pass of 300 and a low pass of 3000, 300
        ' is refused and 301 is accepted. An entry that is not a number is refused as well.
        If Integer.TryParse(txtNotchFreq.Text, frequency) AndAlso frequency > sldHighPass.Value AndAlso frequency < sldLowPass.Value Then
            SaveControl(txtNotchFreq, frequency)
            CalcFilter()
        Else
            MsgBox("The notch frequency must lie between " & sldHighPass.Value & " and " & sldLowPass.Value & " Hz.", MsgBoxStyle.Information, Application.ProductName)
            ' Puts back the last saved frequency, or 1000 if none was ever saved, so the box never
            ' keeps a refused value.
            txtNotchFreq.Text = GetSetting(CurrentPreset, ControlGroup, Prefix() & txtNotchFreq.Name, "1000")
        End If
    End Sub

    Private Sub sldNoiseGateLevel_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldNoiseGateLevel.Scroll
        SaveSetting(CurrentPreset, ControlGroup, sldNoiseGateLevel.Name, sldNoiseGateLevel.Value)
        SetDspVariables()
        SetGateLevelLabel()
    End Sub

    Private Sub sldNoiseGateDelay_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles sldNoiseGateDelay.Scroll
        SaveSetting(CurrentPreset, ControlGroup, sldNoiseGateDelay.Name, sldNoiseGateDelay.Value)
        ' The slider counts steps of 10 ms. A value of 25 shows 250 and sets the timer interval to
        ' 250 ms.
        lblNoiseGateDelay.Text = CStr(sldNoiseGateDelay.Value * 10)
        NoisegateTimer.Interval = sldNoiseGateDelay.Value * 10
    End Sub

    ' NR, Notch and AGC: each click flips the switch of the transmit or receive settings.
    Private Sub StatusSwitch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusNR.Click, StatusNotch.Click, StatusAGC.Click
        ' Stores the opposite of what Switch reports for this label's name. ShowSwitches then
        ' reads the switches back, so the colour follows the stored setting and not a separate
        ' flag.
        SaveSetting(CurrentPreset, ControlGroup, Prefix() & sender.Name, CStr(Not Switch(sender.Name)))
        ShowSwitches()
        SetDspVariables()
        CalcFilter()
    End Sub

    Private Sub ShowSwitches()
        For Each label In {StatusNR, StatusNotch, StatusAGC}
            label.BackColor = If(Switch(label.Name), Color.LimeGreen, SystemColors.Control)
        Next
    End Sub

    Private Sub SetEqualizerFlatToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetEqualizerFlatToolStripMenuItem.Click
        ' Writes 0 for the ten bands, bass and treble through SaveControl, so with the same
        ' prefixed names the band sliders use, before SetEqSliders runs.
        For Each slider In {sldEq0, sldEq1, sldEq2, sldEq3, sldEq4, sldEq5, sldEq6, sldEq7, sldEq8, sldEq9, sldBass, sldTreble}
            SaveControl(slider, 0)
        Next
        SetEqSliders()
    End Sub
#End Region

#Region "Windows and menus"
    Private Sub ReceiveSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReceiveSettingsToolStripMenuItem.Click, StatusReceiveSettings.Click
        frmReceive.Show()
        frmReceive.BringToFront()
    End Sub

    Private Sub mnuRecord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRecord.Click
        frmRecord.Show()
        frmRecord.BringToFront()
    End Sub

    Private Sub mnuVACLevels_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuVACLevels.Click
        frmVacLevels.ShowDialog()
    End Sub

    Private Sub SettingsMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SerialPortToolStripMenuItem.Click, CwIdentifierToolStripMenuItem.Click, CatSerialPortToolStripMenuItem.Click, EffectsToolStripMenuItem.Click, MiscToolStripMenuItem.Click, CwIdentifierSettingsToolStripMenuItem.Click
        ' CwIdentifierSettingsToolStripMenuItem is not in this list and gets -1. That maps to tab
        ' 1, the same tab as CwIdentifierToolStripMenuItem.
        Dim tab = Array.IndexOf({SerialPortToolStripMenuItem, CwIdentifierToolStripMenuItem, CatSerialPortToolStripMenuItem, EffectsToolStripMenuItem, MiscToolStripMenuItem}, sender)
        frmSettings.TabControl1.SelectTab(If(tab = -1, 1, tab))
        ' The dialog is modal, so the thread variables and status menus are refreshed only after
        ' it closes.
        frmSettings.ShowDialog(Me)
        GetThreadVars()
        SetStatusBarMenus()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpToolStripMenuItem.Click
        Help.ShowHelp(HelpParent, Application.StartupPath & "\equalizer_net.chm", HelpNavigator.TableOfContents)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox(Application.ProductName & vbCr & "Version " & Application.ProductVersion & vbCr & "Build Date: " & My.Settings.BuildDate & vbCr & vbCr & If(LicenseGood, "Licensed", "Unlicensed"), MsgBoxStyle.Information, Application.ProductName)
    End Sub

    Private Sub OpenAddress(ByVal address As String)
        Try
            ' Process.Start hands the address to the shell's default handler. A failure becomes a
            ' message box instead of an exception.
            Process.Start(address)
        Catch Err As Exception
            MsgBox("Unable to start default web browser." & ControlChars.Cr & ControlChars.Cr & "Error Message : " & Err.Message, vbInformation, Application.ProductName)
        End Try
    End Sub

    Private Sub RevesionHIstoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RevesionHIstoryToolStripMenuItem.Click
        OpenAddress("https://www.software.example/equalizer2012/RevisionHistory.aspx")
    End Sub

    Private Sub EmailRenriRexSoftwareToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EmailRenriRexSoftwareToolStripMenuItem.Click
        OpenAddress("mailto:support@software.example")
    End Sub

    ' AutoUpdate reads the newest version and its download address, a line each, from the
    ' address in (ProductName, "Update", "VersionUrl"). Only a check the user asked for says when
    ' the program is up to date or the site cannot be reached.
    Private UpdateAsked As Boolean

    Private Sub CheckForUpdateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        ' RunWorkerAsync throws if the worker is already running, so a second click during a check
        ' is ignored.
        If AutoUpdate.IsBusy Then Exit Sub
        UpdateAsked = True
        AutoUpdate.RunWorkerAsync()
    End Sub

    Private Sub AutoUpdate_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles AutoUpdate.DoWork
        Dim address = GetSetting(Application.ProductName, "Update", "VersionUrl", "https://www.software.example/equalizer2012/version.txt")
        Using client As New Net.WebClient
            ' Splitting on CR and LF with empty entries removed handles both CRLF and LF endings
            ' and skips blank lines. That leaves the version as the first entry and the download
            ' address as the second.
            e.Result = client.DownloadString(address).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Sub

    Private Sub AutoUpdate_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles AutoUpdate.RunWorkerCompleted
        ' Read and cleared at once, so that on every path, errors included, the next check starts
        ' as not asked for.
        Dim asked = UpdateAsked
        UpdateAsked = False
        If e.Error IsNot Nothing Then
            If asked Then MsgBox("Unable to reach the update site." & vbCr & vbCr & e.Error.Message, MsgBoxStyle.Information, Application.ProductName)
            Exit Sub
        End If
        Dim lines = CType(e.Result, String())
        If New Version(lines(0).Trim) > GetType(frmMain).Assembly.GetName().Version Then
            NewVersion = lines(0).Trim
            NewVersionUrl = lines(1).Trim
            ' Once shown, the menu item's click opens NewVersionUrl through OpenAddress.
            NewVersionToolStripMenuItem.Visible = True
            If asked Then MsgBox("Version " & NewVersion & " is available.", MsgBoxStyle.Information, Application.ProductName)
        ElseIf asked Then
            MsgBox("This is the newest version.", MsgBoxStyle.Information, Application.ProductName)
        End If
    End Sub

    Private Sub NewVersionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewVersionToolStripMenuItem.Click
        OpenAddress(NewVersionUrl)
    End Sub
#End Region
End Class
