Imports System.Diagnostics

' The HRD stand-in, started once for the keying tests; it prints each change of the transmit.
Public Class HrdStandIn
    Implements IDisposable
    Private ReadOnly Hrd As Process
    Private ReadOnly Lines As New List(Of String)
    ''' <summary>
    ''' The count of Lines at the last Mark; Said looks only at lines after it.
    ''' </summary>
    Private Seen As Integer

    Public Sub New()
        ' Four levels up from TestsFolder is the folder that holds stubs.
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(TestsFolder, "..", "..", "..", ".."))
        Hrd = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(root, "stubs", "Hrd", "bin", "Release", "net48", "Hrd.exe") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The event comes on another thread, hence the lock. A null Data marks the end of the
        ' stream and is skipped.
        AddHandler Hrd.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Lines : Lines.Add(e.Data) : End SyncLock
        Hrd.BeginOutputReadLine()
        Pump(Function() Lines.Count > 0)
    End Sub

    ' From here on, Said counts anew.
    Public Sub Mark()
        SyncLock Lines
            Seen = Lines.Count
        End SyncLock
    End Sub

    Public Function Said(ByVal text As String) As Integer
        SyncLock Lines
            ' Lines are matched on their endings, so anything printed before the text is ignored.
            Return Lines.Skip(Seen).Where(Function(l) l.EndsWith(text)).Count()
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the fixture once the class's tests are done, which ends the process.
        Hrd.Kill()
    End Sub
End Class

' Keying the radio (through the HRD stand-in), the CW identifier and the Settings window, through
' frmMain and frmSettings as the program joins them.
Public Class KeyingTests
    Implements IDisposable, IClassFixture(Of HrdStandIn)
    ''' <summary>
    ''' One process is shared by every test in the class. That is why the constructor calls Mark, so
    ''' each test counts its own lines from zero.
    ''' </summary>
    Private ReadOnly Hrd As HrdStandIn

    ''' <summary>
    ''' Runs before each test and writes the keying settings: comms on, signal to HRD, CAT commands,
    ''' call sign TE, CwMode 4, and no PTT delay or hang.
    ''' </summary>
    Public Sub New(ByVal hrd As HrdStandIn)
        FirstRunDone()
        SaveSetting(Preset, "SerialPort", "chkDisableComm", "False")
        SaveSetting(Preset, "SerialPort", "cmbSignalTo", "HRD")
        SaveSetting(Preset, "SerialPort", "CatCommands", "True")
        SaveSetting(Preset, "Cw", "txtCallSign", "TE")
        SaveSetting(Preset, "Cw", "CwMode", "4")
        SaveSetting(Preset, "Misc", "sldPttDelay", "0")
        SaveSetting(Preset, "Misc", "sldPttHang", "0")
        ' File.Delete raises no error when the file is missing.
        IO.File.Delete(IO.Path.Combine(SoundFolder, Microphone & ".wav"))
        Me.Hrd = hrd
        hrd.Mark()
    End Sub

    ''' <summary>
    ''' Runs after each test, so every test starts with StartMain on a fresh main form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeMain()
    End Sub

    Private Function Said(ByVal text As String) As Integer
        Return Hrd.Said(text)
    End Function

    <Fact>
    Public Sub TestTxKeysAndUnkeysThroughHrd()
        Dim main = StartMain()
        Dim settings = My.MyProject.Forms.frmSettings
        settings.Show()
        settings.cmdTestTx.PerformClick()
        ' The first click keys the radio, with one "TX transmit" and the button reading Stop Tx;
        ' the second unkeys it.
        Assert.True(Pump(Function() Said("TX transmit") = 1))
        Assert.True(RadioInTx)
        Assert.Equal("Stop Tx", settings.cmdTestTx.Text)
        settings.cmdTestTx.PerformClick()
        Assert.True(Pump(Function() Said("TX receive") = 1))
        Assert.False(RadioInTx)
        Assert.Equal("Test Tx", settings.cmdTestTx.Text)
    End Sub

    <Fact>
    Public Sub SendIdKeysPlaysTheCallSignAndUnkeys()
        Dim main = StartMain()
        main.SendIDToolStripMenuItem.PerformClick()
        Assert.True(Pump(Function() Said("TX transmit") = 1))
        ' Sending the ID takes a while, hence the longer wait before the unkey.
        Assert.True(Pump(Function() Said("TX receive") = 1, 5000))
        Assert.False(IdBeingSent)
        ' A short wait before Played reads back the last 2.5 s.
        Pump(Function() False, 300)
        ' "TE": a dash, then a dot, at 20 words a minute (a dot is 55 ms).
        Dim samples = Played(Speakers, 2.5)
        Dim runs As New List(Of Integer), keyed = False, run = 0
        ' Each step is 160 samples, which the code counts as 5 ms, so runs are in milliseconds.
        For start = 0 To samples.Length - 160 Step 160
            ' A block counts as keyed when its 750 Hz amplitude is over 1000. A run is recorded
            ' only when keying ends, and the trailing silence closes the dot.
            Dim isOn = Amplitude(samples.Skip(start).Take(160).ToArray(), 750) > 1000
            If isOn = keyed Then
                run += 5
            Else
                If keyed Then runs.Add(run)
                keyed = isOn
                run = 5
            End If
        Next
        ' The dash should be about 165 ms, three dots of 55 ms, and the dot about 55 ms.
        Assert.Equal(2, runs.Count)
        Assert.InRange(runs(0), 150, 185)
        Assert.InRange(runs(1), 45, 70)
    End Sub

    <Fact>
    Public Sub TunePlaysItsToneUntilClickedAgain()
        Dim main = StartMain()
        ' TuneSignal is set at once. The HRD key follows, and so does a 1000 Hz tone above 2000
        ' that lasts until the second click.
        main.StatusTune.PerformClick()
        Assert.True(TuneSignal)
        Assert.True(Pump(Function() Said("TX transmit") = 1))
        Pump(Function() False, 700)
        Assert.True(Amplitude(Played(Speakers, 0.2), 1000) > 2000)
        Pump(Function() False, 700)
        Assert.True(CwHelper.IsSending())
        main.StatusTune.PerformClick()
        Assert.False(TuneSignal)
        Assert.True(Pump(Function() Said("TX receive") = 1))
        Pump(Function() False, 600)
        ' 600 ms after the unkey, the tone must be gone from what was played.
        Assert.True(Amplitude(Played(Speakers, 0.2), 1000) < 5)
    End Sub

    <Fact>
    Public Sub IdentifierCountsDownAndSendsByItsMode()
        ' CwMode 0 with a 2-minute interval makes the clock count down, so it reads "1:5x" within
        ' seconds.
        SaveSetting(Preset, "Cw", "CwMode", "0")
        SaveSetting(Preset, "Cw", "sldInterval", "2")
        Dim main = StartMain()
        Assert.True(main.StatusOnTime.Checked)
        Assert.True(Pump(Function() main.StatusClock.Text.StartsWith("1:5")))
        ' Moving IdTime a second ahead fires the ID: one key and unkey, after which the countdown
        ' starts over.
        CwHelper.IdTime = Now.AddSeconds(1)
        Assert.True(Pump(Function() Said("TX transmit") = 1, 4000))
        Assert.True(Pump(Function() Said("TX receive") = 1, 5000))
        Assert.True(Pump(Function() main.StatusClock.Text.StartsWith("1:5")))

        ' Disabling the ID stores CwMode 4, as the constructor does, and the clock shows ID Off.
        main.StatusDisableCwID.PerformClick()
        Assert.Equal("4", GetSetting(Preset, "Cw", "CwMode"))
        Assert.True(Pump(Function() main.StatusClock.Text = "ID Off"))

        ' Every transmit: the identifier follows the end of a transmission.
        main.StatusEveryXmit.PerformClick()
        main.SetXcvrTxRx(True)
        main.SetXcvrTxRx(False)
        ' The counts reach 3: one from the earlier ID, one from the manual key, and one from the
        ' ID after it.
        Assert.True(Pump(Function() Said("TX transmit") = 3, 3000))
        Assert.True(Pump(Function() Said("TX receive") = 3, 5000))
    End Sub

    <Fact>
    Public Sub SmallWindowKeysInTxOnlyAndTxRx()
        SaveSetting(Preset, "Misc", "chkDisplaySmallSpaceBar", "True")
        Dim main = StartMain()
        ' For each of the two modes, the small window must appear and its button must key and then
        ' unkey. Mark restarts the count for each mode.
        For Each mode In {main.StatusXmitOnly, main.StatusSpaceBar}
            mode.PerformClick()
            Dim small = My.MyProject.Forms.frmSmallSpaceBar
            Assert.True(Pump(Function() small.Visible))
            ' Without this, the second mode would also see the first mode's lines.
            Hrd.Mark()
            small.Button1.PerformClick()
            Assert.True(Pump(Function() Said("TX transmit") = 1))
            small.Button1.PerformClick()
            Assert.True(Pump(Function() Said("TX receive") = 1))
        Next
        main.StatusNoiseGate.PerformClick()
        Assert.False(My.MyProject.Forms.frmSmallSpaceBar.Visible)

        ' Unticked in the Settings dialog, it goes at Apply.
        main.StatusXmitOnly.PerformClick()
        ' It starts True, so the assert fails if the dialog's handler never ran.
        Dim shownAfterApply As Boolean = True
        ' Runs inside the Settings dialog when the menu item below opens it: the small window must
        ' be gone by the time Apply returns.
        WhenShown(Of frmSettings)(Sub(f)
                                      f.chkDisplaySmallSpaceBar.Checked = False
                                      f.cmdApply.PerformClick()
                                      shownAfterApply = My.MyProject.Forms.frmSmallSpaceBar.Visible
                                      f.Close()
                                  End Sub)
        main.MiscToolStripMenuItem.PerformClick()
        Assert.False(shownAfterApply)
    End Sub

    <Fact>
    Public Sub SettingsSurviveApplyAndRestartAndCancelRollsBack()
        StartMain()
        Dim settings = My.MyProject.Forms.frmSettings
        settings.Show()
        ' The label follows the slider at once: 30 reads "30 WPM".
        Scroll(settings.sldSpeed, 30)
        Assert.Equal("30 WPM", settings.lblSpeed.Text)
        ' Index 1 is stored as the integer of Keys.ControlKey under KeyToUse.
        settings.cmbSpaceBarKey.SelectedIndex = 1
        settings.chkTunePulse.Checked = True
        settings.txtCallSign.Text = "W1AW"
        settings.cmdApply.PerformClick()
        ' After Apply nothing is pending, so the button disables.
        Assert.False(settings.cmdApply.Enabled)
        Assert.Equal("W1AW", GetSetting(Preset, "Cw", "txtCallSign"))
        Assert.Equal(CStr(CInt(Keys.ControlKey)), GetSetting(Preset, "Misc", "KeyToUse"))

        Scroll(settings.sldSpeed, 12)
        settings.chkTunePulse.Checked = False
        ' The input gate takes effect before Apply (50 at once). Cancel restores it to 0 and
        ' leaves the applied speed and TunePulse as stored.
        Scroll(settings.sldInputGate, 50)
        Assert.Equal(50, InputGateLevel)
        settings.cmdCancel.PerformClick()
        Assert.Equal("30", GetSetting(Preset, "Cw", "sldSpeed"))
        Assert.Equal("True", GetSetting(Preset, "Cw", "chkTunePulse"))
        Assert.Equal(0, InputGateLevel)

        ' After a restart, the form must load the stored values back.
        DisposeMain()
        StartMain()
        settings = My.MyProject.Forms.frmSettings
        settings.Show()
        Assert.Equal(30, settings.sldSpeed.Value)
        Assert.Equal(1, settings.cmbSpaceBarKey.SelectedIndex)
        Assert.True(settings.chkTunePulse.Checked)
        Assert.Equal("W1AW", settings.txtCallSign.Text)
        ' Calling InitSettingForm again must not add cmbSignalTo items a second time.
        Assert.Equal(TransmitSignals.GetLength(0), settings.cmbSignalTo.Items.Count)
        settings.InitSettingForm()
        Assert.Equal(TransmitSignals.GetLength(0), settings.cmbSignalTo.Items.Count)

        ' CAT use is turned off without a port clash, though the CAT port names the primary port.
        Dim port = My.MyProject.Forms.frmMain.GetOrderedPortNames().FirstOrDefault()
        ' The rest needs a serial port, so it is skipped on a machine without one.
        If port Is Nothing Then Return
        settings.cmbSignalTo.SelectedItem = "RTS"
        settings.chkDisableComm.Checked = False
        settings.chkUseCATPort.Checked = True
        ' told counts the message boxes answered with OK. Picking the primary port as the CAT port
        ' must raise exactly one, and unticking CAT must still store False.
        Dim told = Answer("OK")
        settings.cmbCatPort.SelectedItem = port
        Assert.Equal(1, told())
        settings.chkUseCATPort.Checked = False
        Assert.Equal("False", GetSetting(Preset, "SerialPort", "chkUseCATPort"))
    End Sub

    ' The keying rules.
    <Fact>
    Public Sub CatCommandsKeyEachRadioFamily()
        Dim main As New frmMain
        ' Icom frames carry the address passed in and end in 1 to key or 0 to unkey. The Yaesu
        ' forms are five bytes each, and the others are ASCII text.
        Assert.Equal(New Byte() {&HFE, &HFE, &H94, &HE0, &H1C, 0, 1, &HFD}, main.CatKeyCommand("Icom IC-7300", &H94, True))
        Assert.Equal(New Byte() {&HFE, &HFE, &H70, &HE0, &H1C, 0, 0, &HFD}, main.CatKeyCommand("Ic (Other)", &H70, False))
        Assert.Equal(New Byte() {0, 0, 0, 0, 8}, main.CatKeyCommand("Yaesu FT-857/897", 0, True))
        Assert.Equal(New Byte() {0, 0, 0, 0, &H88}, main.CatKeyCommand("Yaesu FT-857/897", 0, False))
        Assert.Equal(New Byte() {0, 0, 0, 1, &HF}, main.CatKeyCommand("Yaesu FT-1000", 0, True))
        Assert.Equal("TX1;", Text.Encoding.ASCII.GetString(main.CatKeyCommand("Yaesu FT-991 (CAT)", 0, True)))
        Assert.Equal("ZZTX0;", Text.Encoding.ASCII.GetString(main.CatKeyCommand("Flex PowerSDR", 0, False)))
        Assert.Equal("TX;", Text.Encoding.ASCII.GetString(main.CatKeyCommand("Flex SmartSDR", 0, True)))
        Assert.Equal("RX;", Text.Encoding.ASCII.GetString(main.CatKeyCommand("Kenwood", 0, False)))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub DelayComesBeforeTheTransmitAudioAndHangBeforeTheUnkey()
        ' A 300 ms delay and a 200 ms hang. SetXcvrTxRx blocks for the delay before returning, by
        ' which point the transmit EQ is on and HRD has keyed; the unkey blocks for the hang.
        SaveSetting(Preset, "Misc", "sldPttDelay", "300")
        SaveSetting(Preset, "Misc", "sldPttHang", "200")
        SaveSetting(Preset, "EqMode", "EqMode", "1")
        Dim main = StartMain()
        Dim clock = Stopwatch.StartNew()
        main.SetXcvrTxRx(True)
        Assert.InRange(clock.ElapsedMilliseconds, 300, 1000)
        Assert.True(frmMain.EqInTx)
        Assert.Equal(1, Said("TX transmit"))
        clock.Restart()
        main.SetXcvrTxRx(False)
        Assert.InRange(clock.ElapsedMilliseconds, 200, 1000)
        Assert.False(frmMain.EqInTx)

        ' In Tx Only the audio is already the transmit's, unless the delay is for all modes.
        main.StatusXmitOnly.PerformClick()
        clock.Restart()
        ' In Tx Only the key returns in under 250 ms.
        main.SetXcvrTxRx(True)
        Assert.True(clock.ElapsedMilliseconds < 250)
        main.SetXcvrTxRx(False)
        SaveSetting(Preset, "Misc", "DelayAllModes", "True")
        ' Reopening the ports reloads DelayAllModes, after which Tx Only waits for the 300 ms
        ' delay again.
        main.OpenPorts()
        clock.Restart()
        main.SetXcvrTxRx(True)
        Assert.InRange(clock.ElapsedMilliseconds, 300, 1000)
        main.SetXcvrTxRx(False)
    End Sub
End Class
