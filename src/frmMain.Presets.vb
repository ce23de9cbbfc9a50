Imports Microsoft.Win32

' The start and the end, presets, memories, the tray and the licence check.
Partial Public Class frmMain

    ' The preset sections that a new preset copies, as frmManagePresets copies them.
    Private ReadOnly PresetSections() As String = {"Controls", "Controls2", "Controls3", "Controls4", "CurrentRxFilter", "CW", "Devices", "EqMode", "Filters", "Misc", "QuickMem", "Reverb", "SerialPort", "TxFilter"}
    ' Set while the preset lists are filled from code, so that their selection is no change.
    Private FillingPresets As Boolean

    ''' <summary>
    ''' Startup order matters here. The locks and sample buffers are created before any worker or
    ''' audio code can use them. FirstTimeRun runs before GetThreadVars and CreateDevices, so the
    ''' Devices and SerialPort keys it writes are read later in this method. Any FirstRun value
    ''' other than "False", including a missing key, counts as a first run.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AppStartTime = Now
        SerialPortLock = New Object
        CatPortLock = New Object
        AudioLock = New Object
        _serialLock = New Object
        MajorOS = Environment.OSVersion.Version.Major
        MinorOs = Environment.OSVersion.Version.Minor
        ' ReDim takes an upper bound, so each buffer holds CAPTURESIZE \ 2 elements. For example,
        ' if CAPTURESIZE were 8192, each buffer would hold 4096 elements, indexed 0 to 4095.
        ReDim inbuffer(CAPTURESIZE \ 2 - 1)
        ReDim outbuffer(CAPTURESIZE \ 2 - 1)
        ReDim VacBuffer(CAPTURESIZE \ 2 - 1)
        ' CurrentPreset is the application name passed to every per-preset GetSetting. The stored
        ' LastPreset "Default" gives ProductName\Default. ChangePreset compares against this same
        ' form.
        CurrentPreset = Application.ProductName & "\" & GetSetting(Application.ProductName, "LastPreset", "LastPreset", "Default")
        ControlGroup = GetSetting(CurrentPreset, "QuickMem", "ControlGroup", "Controls")
        If GetSetting(Application.ProductName, "FirstRun", "FirstRun", "True") <> "False" Then FirstTimeRun()
        GetWindowPos(Me)
        ' The licence check runs in the background. When it completes,
        ' VerifyThread_RunWorkerCompleted sets LicenseGood and calls InitiateControls again, which
        ' may redraw the caption set below.
        VerifyThread.RunWorkerAsync()
        AutoUpdate.RunWorkerAsync()

        EqMode = CInt(GetSetting(CurrentPreset, "EqMode", "EqMode", "0"))
        RunTrayToolStripMenuItem.Checked = CBool(GetSetting(Application.ProductName, "Windows", "RunInTray", "False"))
        GetThreadVars()
        SetStatusBarMenus()
        ' The slider counts tens of milliseconds, so slider 200 gives a 2000 ms one-shot timer.
        ' Elapsed fires off the UI thread, so BeginInvoke moves NoiseGateEvent onto the form's
        ' thread.
        NoisegateTimer = New System.Timers.Timer(sldNoiseGateDelay.Value * 10) With {.AutoReset = False}
        AddHandler NoisegateTimer.Elapsed, Sub() BeginInvoke(New MethodInvoker(AddressOf NoiseGateEvent))
        StartCwIdentifier()

        ' The device dialog keeps reopening, with its Cancel button disabled, until CreateDevices
        ' succeeds.
        While Not CreateDevices()
            frmSoundDevices.cmdCancel.Enabled = False
            frmSoundDevices.ShowDialog()
        End While
        SetEvents()
        StartLooping()
        InitiateControls()
        OpenPorts()
        ' EqMode 0 or 2 selects the transmit equalizer, and every other value selects the receive
        ' one. ChangePreset repeats this same test.
        If EqMode = 0 Or EqMode = 2 Then SetEqTx() Else SetEqRx()
        NotifyIcon1.Visible = RunTrayToolStripMenuItem.Checked
        ' SystemEvents.PowerModeChanged is a static event, so mysleep receives suspend and resume
        ' notices for the whole session.
        AddHandler SystemEvents.PowerModeChanged, AddressOf mysleep
    End Sub

    ''' <summary>
    ''' Reloads the window from the preset: sliders and captions, memory names, mode and CW check
    ''' marks, the preset lists, and the caption with the licence state.
    ''' </summary>
    Public Sub InitiateControls()
        SetEqSliders()
        LoadSlider(sldMicrophoneGain, sldMicrophoneGain.Name, 40)
        SetNumberCaption(sldMicrophoneGain.Value, lblMicGain)
        LoadSlider(sldCompressor, sldCompressor.Name, 90)
        SetCompressorCaption()
        LoadSlider(sldNoiseGateLevel, sldNoiseGateLevel.Name, 0)
        SetGateLevelLabel()
        LoadSlider(sldNoiseGateDelay, sldNoiseGateDelay.Name, 200)
        ' The label uses the same factor of 10 as the timer interval, so slider 200 shows "2000".
        lblNoiseGateDelay.Text = CStr(sldNoiseGateDelay.Value * 10)
        ' The guard skips the interval when NoisegateTimer has not been created yet.
        If NoisegateTimer IsNot Nothing Then NoisegateTimer.Interval = sldNoiseGateDelay.Value * 10
        For Each button In {btnPreset1, btnPreset2, btnPreset3, btnPreset4}
            ' Each button's Tag is its memory number. The caption comes from the QuickMem key
            ' "QuickMem" plus the tag, defaulting to "Memory " plus the tag. A button is checked
            ' when ControlGroup names its section.
            button.Text = GetSetting(CurrentPreset, "QuickMem", "QuickMem" & button.Tag, "Memory " & button.Tag)
            button.Checked = (ControlGroup = MemorySection(button.Tag))
        Next
        ShowMode()
        ShowSwitches()
        ShowCwMode()
        FillPresetLists()
        ' The caption reads the bare LastPreset name rather than CurrentPreset. While LicenseGood
        ' is False it appends "(Unlicensed)".
        Me.Text = Application.ProductName & " - " & GetSetting(Application.ProductName, "LastPreset", "LastPreset", "Default") & If(LicenseGood, "", "  (Unlicensed)")
    End Sub

    ''' <summary>Stops every thread that the program started.</summary>
    Private Sub KillThreads()
        ' Clearing the running flags lets each thread's loop end. Each live thread then gets up to
        ' 2000 ms to finish. The current thread is skipped because joining itself would block
        ' forever.
        StopLooping()
        TxRxThreadisRunning = False
        CatIsPolling = False
        MonitorOn = False
        For Each t In {TxRxThread, PollCatPortThread, PinChangeMonitor}
            If t IsNot Nothing AndAlso t.IsAlive AndAlso t IsNot Threading.Thread.CurrentThread Then t.Join(2000)
        Next
    End Sub

    ' Stops the audio and the ports on suspend, and starts them again on resume.
    Private Sub mysleep(ByVal sender As Object, ByVal e As PowerModeChangedEventArgs)
        ' Only Suspend and Resume are handled. Resume calls Restart before OpenPorts, the same
        ' order ChangePreset uses.
        If e.Mode = PowerModes.Suspend Then
            StopLooping()
            ClosePorts()
        ElseIf e.Mode = PowerModes.Resume Then
            Restart()
            OpenPorts()
        End If
    End Sub

#Region "Presets and memories"
    Private Sub FillPresetLists()
        ' FillingPresets makes PresetList_SelectedIndexChanged ignore the selections made while
        ' the lists are rebuilt.
        FillingPresets = True
        cmbPresetList.Items.Clear()
        TrayPreset.Items.Clear()
        ' GetAllSettings returns Nothing for a section with no keys. Otherwise it returns rows of
        ' key (column 0) and value (column 1). Both lists show the values.
        Dim presets(,) As String = GetAllSettings(Application.ProductName, "PresetList")
        If presets IsNot Nothing Then
            For i = 0 To presets.GetUpperBound(0)
                cmbPresetList.Items.Add(presets(i, 1))
                TrayPreset.Items.Add(presets(i, 1))
            Next
        End If
        cmbPresetList.SelectedItem = GetSetting(Application.ProductName, "LastPreset", "LastPreset", "Default")
        TrayPreset.SelectedItem = cmbPresetList.SelectedItem
        FillingPresets = False
    End Sub

    ''' <summary>
    ''' One handler serves the window's list and the tray list. sender is used late-bound, so either
    ''' list works.
    ''' </summary>
    Private Sub PresetList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPresetList.SelectedIndexChanged, TrayPreset.SelectedIndexChanged
        If FillingPresets OrElse sender.SelectedItem Is Nothing Then Exit Sub
        ChangePreset(sender.SelectedItem.ToString)
    End Sub

    ' Makes the named preset the current one, in the order frmManagePresets uses.
    Private Sub ChangePreset(ByVal name As String)
        ' Reselecting the current preset returns here, so the audio is not restarted.
        If Application.ProductName & "\" & name = CurrentPreset Then Exit Sub
        StopLooping()
        CurrentPreset = Application.ProductName & "\" & name
        ' LastPreset is saved before InitiateControls, because the caption and FillPresetLists
        ' both read it.
        SaveSetting(Application.ProductName, "LastPreset", "LastPreset", name)
        ControlGroup = GetSetting(CurrentPreset, "QuickMem", "ControlGroup", "Controls")
        EqMode = CInt(GetSetting(CurrentPreset, "EqMode", "EqMode", "0"))
        GetThreadVars()
        SetStatusBarMenus()
        InitiateControls()
        Restart()
        OpenPorts()
        If EqMode = 0 Or EqMode = 2 Then SetEqTx() Else SetEqRx()
        CwHelper.InitCw(True)
    End Sub

    Private Sub LoadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadToolStripMenuItem.Click
        ' InputBox returns "" on Cancel, so Cancel and a blank name both stop here.
        Dim name = Trim(InputBox("Name of the new preset:", Application.ProductName))
        If name = "" Then Exit Sub
        ' The name becomes part of the registry path ProductName\name, so a separator would split
        ' it into nested keys.
        If name.Contains("/") Or name.Contains("\") Then
            MsgBox("Preset names cannot contain '/' or '\'.", MsgBoxStyle.Information, Application.ProductName)
            Exit Sub
        End If
        If cmbPresetList.Items.Contains(name) Then
            MsgBox("A preset named '" & name & "' exists already.", MsgBoxStyle.Information, Application.ProductName)
            Exit Sub
        End If
        ' The name is registered in PresetList first. Then each listed section of the current
        ' preset is copied key by key, skipping sections with no keys. Finally the new preset
        ' becomes current.
        SaveSetting(Application.ProductName, "PresetList", name, name)
        For Each section In PresetSections
            Dim values(,) As String = GetAllSettings(CurrentPreset, section)
            If values Is Nothing Then Continue For
            For i = 0 To values.GetUpperBound(0)
                SaveSetting(Application.ProductName & "\" & name, section, values(i, 0), values(i, 1))
            Next
        Next
        ChangePreset(name)
    End Sub

    Private Sub SavePresetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SavePresetToolStripMenuItem.Click
        frmManagePresets.ShowDialog()
        ' The lists are refilled after the dialog closes, so they show the PresetList section as
        ' it now stands.
        FillPresetLists()
    End Sub

    Private Function MemorySection(ByVal tag As Object) As String
        ' Tag "1" maps to "Controls" and any other tag is appended, so tag 3 gives "Controls3".
        ' This matches the names in PresetSections.
        Return If(CStr(tag) = "1", "Controls", "Controls" & CStr(tag))
    End Function

    Private Sub btnPreset_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnPreset1.MouseUp, btnPreset2.MouseUp, btnPreset3.MouseUp, btnPreset4.MouseUp
        If e.Button = MouseButtons.Right Then
            ' memoryTag remembers which button was right-clicked. The Rename and Clear menu items
            ' act on it.
            memoryTag = CStr(sender.Tag)
            ContextMemoryMenu.Show(sender, e.Location)
        End If
    End Sub

    Private Sub btnPreset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreset1.Click, btnPreset2.Click, btnPreset3.Click, btnPreset4.Click
        ControlGroup = MemorySection(sender.Tag)
        ' Saving ControlGroup under QuickMem makes the chosen memory persist per preset. The
        ' startup and ChangePreset paths read it back from there.
        SaveSetting(CurrentPreset, "QuickMem", "ControlGroup", ControlGroup)
        InitiateControls()
        CalcFilter()
        SetCompressor()
    End Sub

    Private Sub RenameMemoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RenameMemoryToolStripMenuItem.Click
        ' The memory number travels to frmMemoryName in txtName.Tag. InitiateControls afterwards
        ' picks up whatever name was stored.
        frmMemoryName.txtName.Tag = memoryTag
        frmMemoryName.txtName.Text = GetSetting(CurrentPreset, "QuickMem", "QuickMem" & memoryTag, "Memory " & memoryTag)
        frmMemoryName.ShowDialog()
        InitiateControls()
    End Sub

    Private Sub ClearMemoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearMemoryToolStripMenuItem.Click
        Try
            ' DeleteSetting throws ArgumentException when the section or key is absent. Ignoring
            ' it lets an already empty memory be cleared without an error.
            DeleteSetting(CurrentPreset, MemorySection(memoryTag))
        Catch ex As ArgumentException
        End Try
        Try
            DeleteSetting(CurrentPreset, "QuickMem", "QuickMem" & memoryTag)
        Catch ex As ArgumentException
        End Try
        InitiateControls()
        CalcFilter()
    End Sub

    Private Sub ResetToFactoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetToFactoryToolStripMenuItem.Click
        ' DefaultButton2 makes No the default answer.
        If MsgBox("Delete all of the program's settings and presets ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Application.ProductName) = MsgBoxResult.No Then Exit Sub
        Try
            ' The FirstRun key lives under this same application name, so it goes too. The next
            ' start therefore runs FirstTimeRun, while this session keeps the values it has
            ' already loaded.
            DeleteSetting(Application.ProductName)
        Catch ex As ArgumentException
        End Try
        MsgBox("The settings are deleted. The next start will be a first run.", MsgBoxStyle.Information, Application.ProductName)
    End Sub
#End Region

#Region "Tray"
    Private Sub RunTrayToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunTrayToolStripMenuItem.Click
        ' The check state is stored application-wide, not per preset. frmMain_Load reads it back.
        SaveSetting(Application.ProductName, "Windows", "RunInTray", RunTrayToolStripMenuItem.Checked)
        NotifyIcon1.Visible = RunTrayToolStripMenuItem.Checked
    End Sub

    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RestoreToolStripMenuItem.Click
        Show()
        WindowState = FormWindowState.Normal
        Activate()
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' Only a left click restores the window, because a right click opens mnuTray.
        If e.Button = MouseButtons.Left Then RestoreToolStripMenuItem.PerformClick()
    End Sub

    Private Sub mnuTray_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuTray.Opening
        ' The tray menu is refreshed on every opening, so the preset list, Tune mark and Send ID
        ' state match the current state.
        FillPresetLists()
        TuneToolStripMenuItem.Checked = TuneSignal
        SendIDToolStripMenuItem.Enabled = CanSendId()
    End Sub

    Private Sub CloseEqualizerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseEqualizerToolStripMenuItem.Click
        ' Closing from the tray goes through the Exit menu item, so both use one shutdown path.
        ExitToolStripMenuItem.PerformClick()
    End Sub
#End Region

#Region "Licence"
    ' The key of this machine, checked against the one that registering it stored.
    Private Sub VerifyThread_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles VerifyThread.DoWork
        ' With no stored key, the result stays False and no machine key is computed. Any exception
        ' also leaves the result False.
        Dim stored = GetSetting(Application.ProductName, "License", "License", "")
        e.Result = False
        If stored = "" Then Exit Sub
        Try
            e.Result = (frmLicenseManager.MachineKey(MachineId.GetMachineId) = stored)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VerifyThread_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles VerifyThread.RunWorkerCompleted
        ' A worker error or a False result both leave the program unlicensed. The refresh is
        ' skipped until the form's handle exists.
        LicenseGood = e.Error Is Nothing AndAlso CBool(e.Result)
        If IsHandleCreated Then InitiateControls()
    End Sub

    Private Sub PurchaseLicenseKeyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PurchaseLicenseKeyToolStripMenuItem.Click
        frmLicenseManager.ShowDialog()
    End Sub
#End Region
End Class
