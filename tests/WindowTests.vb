' The main window's modes, controls, windows and menus, through frmMain as the program joins it.
Public Class WindowTests
    Implements IDisposable

    Public Sub New()
        FirstRunDone()
        ' Serial ports on, but none named: keying sets the state without a line.
        SaveSetting(Preset, "SerialPort", "chkDisableComm", "False")
        ' The key tests read RadioInTx straight after each key event, so the keying delay and hang
        ' are set to zero.
        SaveSetting(Preset, "Misc", "sldPttDelay", "0")
        SaveSetting(Preset, "Misc", "sldPttHang", "0")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeMain()
    End Sub

    <Fact>
    Public Sub ModesSwitchTheProcessingAndComeBack()
        Dim main = StartMain()
        ' The default mode processes the transmit path; Rx Only clears EqInTx, and the noise gate
        ' mode sets it again.
        Assert.True(frmMain.EqInTx)
        main.StatusReceiveOnly.PerformClick()
        Assert.False(frmMain.EqInTx)
        Assert.True(main.StatusReceiveOnly.Checked)
        Assert.Equal("Mode - Rx Only  ]", main.ModeStatus.Text)
        main.StatusNoiseGate.PerformClick()
        Assert.True(frmMain.EqInTx)
        ' The window is ended and started again, so the mode must come back from the settings: the
        ' noise gate is EqMode 2.
        DisposeMain()
        main = StartMain()
        Assert.Equal(2, frmMain.EqMode)
        Assert.True(main.StatusNoiseGate.Checked)

        ' With serial ports disabled in the settings, SetStatusBarMenus greys out both the space
        ' bar and noise gate modes.
        SaveSetting(Preset, "SerialPort", "chkDisableComm", "True")
        main.SetStatusBarMenus()
        Assert.False(main.StatusSpaceBar.Enabled)
        Assert.False(main.StatusNoiseGate.Enabled)
    End Sub

    <Fact>
    Public Sub SpaceBarTogglesOrHoldsTheTransmit()
        WriteTones(Microphone, 1000, 1000)
        Dim main = StartMain()
        ' In the space bar mode first used here, one press and release toggles transmit on, and
        ' the next toggles it off.
        main.StatusSpaceBar.PerformClick()
        Dim press = New KeyEventArgs(Keys.Space)
        Raise(main, "OnKeyDown", press)
        Raise(main, "OnKeyUp", New KeyEventArgs(Keys.Space))
        ' SuppressKeyPress set on the KeyDown arguments shows that the window takes the space for
        ' itself.
        Assert.True(press.SuppressKeyPress)
        Assert.True(RadioInTx)
        Assert.True(frmMain.EqInTx)
        Pump(Function() False, 700)
        ' While transmitting, the 1000 Hz tone of amplitude 1000 passes at about its own level,
        ' 900 to 1100; after unkeying it must fall below 5.
        Assert.InRange(Amplitude(Played(Speakers, 0.3), 1000), 900, 1100)
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.Space))
        Raise(main, "OnKeyUp", New KeyEventArgs(Keys.Space))
        Assert.False(RadioInTx)
        Assert.False(frmMain.EqInTx)
        Pump(Function() False, 600)
        Assert.True(Amplitude(Played(Speakers, 0.3), 1000) < 5)

        ' Hold-down mode is saved, and the test relies on OpenPorts to take it up: transmit lasts
        ' only while space is down, and releasing another key leaves it off.
        SaveSetting(Preset, "Misc", "btnHoldDown", "True")
        SaveSetting(Preset, "Misc", "btnToggle", "False")
        main.OpenPorts()
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.Space))
        Assert.True(RadioInTx)
        Raise(main, "OnKeyUp", New KeyEventArgs(Keys.Space))
        Assert.False(RadioInTx)
        Raise(main, "OnKeyUp", New KeyEventArgs(Keys.A))
        Assert.False(RadioInTx)
    End Sub

    <Fact>
    Public Sub NoiseGateKeysTheRadioWhileItIsOpen()
        ' A tone of amplitude 500 lies above a gate level of 10, so in EqMode 2 the gate keys the
        ' radio soon after start.
        WriteTones(Microphone, 500, 1000)
        SaveSetting(Preset, "Controls", "sldNoiseGateLevel", "10")
        SaveSetting(Preset, "Controls", "sldNoiseGateDelay", "1")
        SaveSetting(Preset, "EqMode", "EqMode", "2")
        Dim main = StartMain()
        Assert.True(Pump(Function() RadioInTx))
        ' Even a gate that closes within a block passes the loud blocks whole.
        Pump(Function() False, 700)
        ' Output must stay within 450 to 550 around the 500 written, although the gate works block
        ' by block.
        Assert.InRange(Amplitude(Played(Speakers, 0.3), 1000), 450, 550)
        ' At level 100 the same tone no longer holds the gate open, so within four seconds it must
        ' unkey, switch off NoiseGateOn and silence the output.
        Scroll(main.sldNoiseGateLevel, 100)
        Assert.Equal("100", main.lblNoiseGateLevel.Text)
        Assert.True(Pump(Function() Not RadioInTx, 4000))
        Assert.False(NoiseGateOn)
        Pump(Function() False, 600)
        Assert.True(Amplitude(Played(Speakers, 0.3), 1000) < 5)
        Scroll(main.sldNoiseGateDelay, 50)
        ' The delay label shows ten times the slider value: 50 reads 500.
        Assert.Equal("500", main.lblNoiseGateDelay.Text)
    End Sub

    <Fact>
    Public Sub EqualizerControlsSaveAndShowTheirValues()
        Dim main = StartMain()
        Scroll(main.sldCompressor, 200)
        ' The compressor slider is in tenths of a decibel, so 200 shows 20.0 dB, while 90 reads
        ' Off.
        Assert.Equal("20.0 dB", main.lblComp.Text)
        Assert.Equal("200", GetSetting(Preset, "Controls", "sldCompressor"))
        Scroll(main.sldCompressor, 90)
        Assert.Equal("Off", main.lblComp.Text)

        Scroll(main.sldHighPass, 300)
        Scroll(main.sldLowPass, 2500)
        Assert.Equal("2500", GetSetting(Preset, "Controls", "sldLowPass"))
        ' Both ends of the pass band are saved and shown in the group box title as 300 - 2500 Hz.
        Assert.Contains("300 - 2500 Hz", main.EqGroupBox.Text)

        main.StatusAGC.PerformClick()
        Assert.Equal("True", GetSetting(Preset, "Controls", "StatusAGC"))
        ' AGC is lime green in the default mode; in Rx Only the button takes the system colour,
        ' and sliders save under Rx-prefixed keys, so sldEq3 goes to RxsldEq3.
        Assert.Equal(Color.LimeGreen, main.StatusAGC.BackColor)
        main.StatusReceiveOnly.PerformClick()
        Assert.Equal(SystemColors.Control, main.StatusAGC.BackColor)
        Scroll(main.sldEq3, 40)
        Assert.Equal("40", GetSetting(Preset, "Controls", "RxsldEq3"))
        ' Setting the equalizer flat returns the band to 0, both on the slider and in the receive
        ' key.
        main.SetEqualizerFlatToolStripMenuItem.PerformClick()
        Assert.Equal(0, main.sldEq3.Value)
        Assert.Equal("0", GetSetting(Preset, "Controls", "RxsldEq3"))
    End Sub

    <Fact>
    Public Sub NotchSettingsAreSavedAndAFrequencyOutsideThePassBandIsRefused()
        Dim main = StartMain()
        main.cmbNotchWidth.SelectedItem = "50 Hz"
        Assert.Equal("50 Hz", GetSetting(Preset, "Controls", "cmbNotchWidth"))
        Scroll(main.sldNotchDepth, 60)
        ' The notch depth slider is also in tenths: 60 shows as 6 dB.
        Assert.Equal("6 dB", main.lblNotchDepth.Text)
        main.txtNotchFreq.Text = "1400"
        Raise(main.txtNotchFreq, "OnLeave", EventArgs.Empty)
        Assert.Equal("1400", GetSetting(Preset, "Controls", "txtNotchFreq"))
        main.txtNotchFreq.Text = "5000"
        ' 5000 is refused with one OK message, and the box returns to the last accepted value,
        ' 1400.
        Dim refused = Answer("OK")
        Raise(main.txtNotchFreq, "OnLeave", EventArgs.Empty)
        Assert.Equal(1, refused())
        Assert.Equal("1400", main.txtNotchFreq.Text)
    End Sub

    <Fact>
    Public Sub ReceiveFilterSetsTheReceivePassBand()
        Dim main = StartMain()
        ' In Rx Only, the filter chosen from the receive list sets the receive pass band: CW 500
        ' Hz gives 450 to 950 Hz, 500 wide, saved with the filter's name.
        main.StatusReceiveOnly.PerformClick()
        main.ReceiveSettingsToolStripMenuItem.PerformClick()
        Dim receive = My.MyProject.Forms.frmReceive
        Assert.Contains("CW 500 Hz", receive.lstFilters.Items.Cast(Of String)())
        receive.lstFilters.SelectedItem = "CW 500 Hz"
        Assert.Equal(450, main.sldHighPass.Value)
        Assert.Equal(950, main.sldLowPass.Value)
        Assert.Equal("950", GetSetting(Preset, "Controls", "RxsldLowPass"))
        Assert.Equal("CW 500 Hz", GetSetting(Preset, "CurrentRxFilter", "Name"))
        receive.Close()
    End Sub

    <Fact>
    Public Sub RecordingPlaysBackThroughTheTransmitOutput()
        WriteTones(Microphone, 1000, 1200)
        ' Band 5 at 120 means 12 dB of gain during recording, so the 1200 Hz tone of amplitude
        ' 1000 is recorded at about 1000 × 10^(12/20) ≈ 3981.
        SaveSetting(Preset, "Controls", "sldEq5", "120")
        Dim main = StartMain()
        main.mnuRecord.PerformClick()
        Dim recorder = My.MyProject.Forms.frmRecord
        recorder.btnRecord.PerformClick()
        Pump(Function() False, 1500)
        recorder.btnStop.PerformClick()
        ' About one and a half seconds were recorded, so the status begins with Stopped, 1.
        Assert.StartsWith("Stopped, 1.", recorder.lblStatus.Text)
        ' Played back flat, the recording keeps the 12 dB that the band gave it.
        Scroll(main.sldEq5, 0)
        Pump(Function() False, 800)
        ' With the band flat, the live tone reads 900 to 1100, and the playback then shows the
        ' recorded gain, 3500 to 4500 around 3981.
        Assert.InRange(Amplitude(Played(Speakers, 0.3), 1200), 900, 1100)
        recorder.btnPlay.PerformClick()
        Pump(Function() False, 900)
        Assert.InRange(Amplitude(Played(Speakers, 0.3), 1200), 3500, 4500)
        ' Playback of the short recording must end within three seconds, clearing IsRecording.
        Assert.True(Pump(Function() Not frmMain.IsRecording, 3000))
        recorder.Close()
    End Sub

    <Fact>
    Public Sub SettingsMenusOpenTheirTabs()
        Dim main = StartMain()
        Dim tabs As New List(Of Integer)
        ' Each menu opens frmSettings on its own tab: serial port 0, CW identifier 1, misc 4;
        ' WhenShown records the index and closes the window before the next item is clicked.
        For Each item In {main.SerialPortToolStripMenuItem, main.CwIdentifierToolStripMenuItem, main.MiscToolStripMenuItem}
            WhenShown(Of frmSettings)(Sub(f)
                                          tabs.Add(f.TabControl1.SelectedIndex)
                                          f.Close()
                                      End Sub)
            item.PerformClick()
        Next
        Assert.Equal({0, 1, 4}, tabs.ToArray())
    End Sub

    <Fact>
    Public Sub UpdateCheckShowsTheNewVersion()
        Dim versionFile = IO.Path.Combine(SoundFolder, "version.txt")
        IO.File.WriteAllText(versionFile, "9.1.0" & vbCrLf & "http://localhost/eq-9.1.0.zip" & vbCrLf)
        ' The version file is read through its file URI; at start 9.1.0 must count as newer and
        ' show NewVersionToolStripMenuItem, while 0.9 later brings the up-to-date message answered
        ' with OK.
        SaveSetting(ProductName, "Update", "VersionUrl", New Uri(versionFile).AbsoluteUri)
        Dim main = StartMain()
        Assert.True(Pump(Function() main.NewVersionToolStripMenuItem.Visible))
        IO.File.WriteAllText(versionFile, "0.9" & vbCrLf & "http://localhost/old.zip" & vbCrLf)
        Dim upToDate = Answer("OK")
        main.CheckForUpdateToolStripMenuItem.PerformClick()
        Assert.True(Pump(Function() upToDate() = 1))
    End Sub

    <Fact>
    Public Sub AudioGraphPlotsTheOutput()
        WriteTones(Microphone, 3000, 1000)
        Dim main = StartMain()
        main.AudioGraphToolStripMenuItem.PerformClick()
        Assert.True(GraphShowing)
        Dim graph = My.MyProject.Forms.frmGraph
        Pump(Function() False, 1000)
        Dim plot = CType(graph.PictureBox1.Image, Bitmap)
        ' Columns 50 to 320, 271 in all, count when any pixel in rows 0 to 327 is white; more than
        ' 200 such columns means the trace covers most of the plot.
        Dim white = Enumerable.Range(50, 271).Count(Function(x) Enumerable.Range(0, 328).Any(Function(y) plot.GetPixel(x, y).ToArgb() = Color.White.ToArgb()))
        Assert.True(white > 200)
        graph.Close()
        Assert.False(GraphShowing)
    End Sub

    <Fact>
    Public Sub SoundCardLevelsAreKept()
        ' The second field of the stored levels sets the wave mute box; unchecking the box changes
        ' only that field in the mixer state.
        SaveSetting(Preset, "Devices", "WaveLevels", "65535,1,65535,0")
        Dim main = StartMain()
        main.SetLevelsToolStripMenuItem.PerformClick()
        Dim levels = My.MyProject.Forms.frmSound
        ' The stored mute is shown, and the box writes to the mute control alone.
        Assert.True(levels.chkWaveMute.Checked)
        levels.chkWaveMute.Checked = False
        Assert.Equal("65535,0,65535,0", frmMain.WaveMixer.GetMixerState(0S))
        ' The master slider at 40 is saved as the first field of SoundCardLevels and shows again
        ' when the window is opened anew.
        Scroll(levels.sldMaster, 40)
        levels.Close()
        Assert.StartsWith("40,", GetSetting(Preset, "Devices", "SoundCardLevels"))
        main.SetLevelsToolStripMenuItem.PerformClick()
        Assert.Equal(40, My.MyProject.Forms.frmSound.sldMaster.Value)
    End Sub

    <Fact>
    Public Sub VirtualCableGetsTheStreamAndItsLevels()
        Const Cable As String = "Line 1 (Virtual Audio Cable)"
        WriteTones(Microphone, 2000, 1000)
        SaveSetting(Preset, "Devices", "VACdevice", Cable)
        ' With VacInOut 0 the cable reads the 2000 tone unchanged, 1800 to 2200, while the
        ' speakers, after sldEq4's -12 dB setting, must read below 1200.
        SaveSetting(Preset, "Devices", "VacInOut", "0")
        SaveSetting(Preset, "Controls", "sldEq4", "-120")
        Dim main = StartMain()
        Assert.True(main.mnuVACLevels.Enabled)
        Pump(Function() False, 1500)
        Assert.InRange(Amplitude(Played(Cable, 0.5), 1000), 1800, 2200)
        Assert.True(Amplitude(Played(Speakers, 0.5), 1000) < 1200)

        ' The value 30 set on the mixer must show on the wave slider; checking the disable box
        ' then silences the speakers.
        frmMain.VACMixer.SetGenericVolume(1024, 31, 30, 30)
        WhenShown(Of frmVacLevels)(Sub(f)
                                       Assert.Equal(30, f.sldWave.Value)
                                       f.chkDisableAudioStream.Checked = True
                                       f.Close()
                                   End Sub)
        main.mnuVACLevels.PerformClick()
        Pump(Function() False, 1000)
        Assert.True(Amplitude(Played(Speakers, 0.5), 1000) < 5)

        ' Post: the cable gets the processed stream, as soon as Sound Devices is left with Okay.
        WhenShown(Of frmSoundDevices)(Sub(f)
                                          f.btnPostVac.Checked = True
                                          f.cmdOkay.PerformClick()
                                      End Sub)
        main.SetDevicesToolStripMenuItem.PerformClick()
        Pump(Function() False, 1500)
        ' Once Post is chosen, the cable carries the processed stream with the band's cut, so it
        ' too reads below 1200.
        Assert.True(Amplitude(Played(Cable, 0.5), 1000) < 1200)
    End Sub
End Class
