' The start and the end of the program, presets, memories, the tray and the licence check,
' through frmMain as the program joins it.
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Each test runs on a new instance, so every test starts from settings reset to a finished
    ''' first run with only the Default preset.
    ''' </summary>
    Public Sub New()
        FirstRunDone()
    End Sub

    ''' <summary>
    ''' DisposeMain ends frmMain and the windows it opened without their closing questions, and
    ''' clears the default instance so the next StartMain builds a new window.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeMain()
    End Sub

    <Fact>
    Public Sub StartsWithTheDevicesAndTheSoundFlowing()
        ' Four seconds of a 1000 Hz tone at amplitude 3000 are written on both channels for the
        ' Microphone device before the window opens.
        WriteTones(Microphone, 3000, 1000)
        Dim main = StartMain()
        Assert.True(main.Visible)
        Assert.Equal(Speakers, main.OutputDeviceDescription)
        Assert.Equal(Microphone, main.MicInputDeviceDescription)
        ' Pump allows five seconds for the input meter to pass 2500, which the 3000 tone should
        ' reach.
        Assert.True(Pump(Function() main.prgDspIn.Value > 2500))
        Pump(Function() False, 1500)
        ' The last half second is 16000 left-channel samples holding exactly 500 cycles of 1000
        ' Hz, so Amplitude returns the tone's peak; the range allows about 7% around the 3000
        ' written.
        Assert.InRange(Amplitude(Played(Speakers, 0.5), 1000), 2800, 3200)
    End Sub

    <Fact>
    Public Sub LicenceCheckLeavesTheProgramUnlicensed()
        Dim main = StartMain()
        ' The check runs on VerifyThread; the extra 200 ms of messages lets what it posts back to
        ' the window be handled before the title is read.
        Assert.True(Pump(Function() Not main.VerifyThread.IsBusy))
        Pump(Function() False, 200)
        Assert.False(LicenseGood)
        Assert.Contains("Unlicensed", main.Text)

        ' The licence manager: empty fields are refused by the window, a login by the server,
        ' also when the window connects on opening with the remembered login.
        Dim manager = My.MyProject.Forms.frmLicenseManager
        manager.Show()
        Assert.Contains("Refresh List", manager.Label3.Text)
        ' Answer's timer clicks OK on the next dialog that shows, here the refusal of the empty
        ' email and password, and told reports one click.
        Dim told = Answer("OK")
        manager.cmdConnect.PerformClick()
        Assert.Equal(1, told())
        manager.txtEmail.Text = "ham@example.org"
        manager.txtPassword.Text = "secret"
        Raise(manager.txtPassword, "OnLeave", EventArgs.Empty)
        told = Answer("OK")
        manager.cmdConnect.PerformClick()
        Assert.Equal(1, told())
        Assert.Equal("Unable to Connect to License Server", manager.lblLicenseStatus.Text)
        manager.Close()
        told = Answer("OK")
        ' The closed form's default instance is replaced by a new one, which connects on opening
        ' with the remembered login, so one more refusal is answered.
        My.MyProject.Forms.frmLicenseManager.Show()
        Assert.True(Pump(Function() told() = 1))
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Assert.False(LicenseGood)
        Assert.Contains("Unlicensed", main.Text)
    End Sub

    <Fact>
    Public Sub ClosingShowsTheNagOnceAndTheNextStartComesBackAsLeft()
        Dim main = StartMain()
        main.btnPreset2.PerformClick()
        main.Location = New Point(120, 90)
        ' Closing asks once, in a dialog with a Close button; nags counts the dialogs answered.
        Dim nags = Answer("Close")
        main.Close()
        Assert.Equal(1, nags())
        Assert.True(main.IsDisposed)
        ' Clearing the default instance makes the next StartMain build the window again from the
        ' saved settings alone.
        My.MyProject.Forms.frmMain = Nothing

        main = StartMain()
        Assert.Equal(New Point(120, 90), main.Location)
        Assert.Equal("Controls2", ControlGroup)
        Assert.True(main.btnPreset2.Checked)
    End Sub

    <Fact>
    Public Sub ChoosingAPresetLoadsIt()
        ' Contest is listed in PresetList and given the Default preset's devices, so choosing it
        ' changes only its controls, here sldEq4 at 60.
        SaveSetting(ProductName, "PresetList", "Contest", "Contest")
        SaveSetting(ProductName & "\Contest", "Controls", "sldEq4", "60")
        For Each key In {"Output", "RxOutput", "MicInput", "LineInput", "SampleRate", "BufferSize"}
            SaveSetting(ProductName & "\Contest", "Devices", key, GetSetting(Preset, "Devices", key))
        Next
        Dim main = StartMain()
        Assert.Equal(0, main.sldEq4.Value)
        main.cmbPresetList.SelectedItem = "Contest"
        Assert.Equal(ProductName & "\Contest", CurrentPreset)
        Assert.Equal("Contest", GetSetting(ProductName, "LastPreset", "LastPreset"))
        Assert.Equal("Contest", main.TrayPreset.SelectedItem)
        Assert.Equal(60, main.sldEq4.Value)
        ' Slider values are tenths of a decibel: 60 shows as 6.0 dB.
        Assert.Equal("6.0 dB", main.lbldb4.Text)
    End Sub

    <Fact>
    Public Sub MemoriesKeepTheirOwnSliders()
        Dim main = StartMain()
        main.btnPreset3.PerformClick()
        ' The 50 set in memory 3 must not show after choosing memory 1, and comes back from memory
        ' 3's own Controls3 section.
        Scroll(main.sldEq0, 50)
        main.btnPreset1.PerformClick()
        Assert.Equal(0, main.sldEq0.Value)
        ' Chosen from the keyboard.
        main.btnPreset3.Focus()
        Raise(main.btnPreset3, "OnKeyDown", New KeyEventArgs(Keys.Space))
        Raise(main.btnPreset3, "OnKeyUp", New KeyEventArgs(Keys.Space))
        Assert.Equal(50, main.sldEq0.Value)
        Assert.Equal("50", GetSetting(Preset, "Controls3", "sldEq0"))

        ' A right mouse release on the memory button comes before Rename; WhenShown's timer fills
        ' in Net and closes frmMemoryName.
        MouseUp(main.btnPreset3, MouseButtons.Right)
        WhenShown(Of frmMemoryName)(Sub(f)
                                        f.txtName.Text = "Net"
                                        f.Close()
                                    End Sub)
        main.RenameMemoryToolStripMenuItem.PerformClick()
        Assert.Equal("Net", main.btnPreset3.Text)
        main.ClearMemoryToolStripMenuItem.PerformClick()
        Assert.Equal("Memory 3", main.btnPreset3.Text)
        Assert.Equal(0, main.sldEq0.Value)
    End Sub

    <Fact>
    Public Sub NewPresetCopiesTheCurrentOne()
        Dim main = StartMain()
        Scroll(main.sldEq9, -30)
        ' The name dialog gets Portable in its first text box before OK is clicked; the new preset
        ' must keep the -30 of sldEq9 from the current one.
        Answer("OK", Sub(f) f.Controls.OfType(Of TextBox)().First().Text = "Portable")
        main.LoadToolStripMenuItem.PerformClick()
        Assert.Equal(ProductName & "\Portable", CurrentPreset)
        Assert.Contains("Portable", main.cmbPresetList.Items.Cast(Of String)())
        Assert.Equal("-30", GetSetting(CurrentPreset, "Controls", "sldEq9"))
        Assert.Equal(-30, main.sldEq9.Value)
    End Sub

    <Fact>
    Public Sub ResetToFactoryMakesTheNextStartAFirstRun()
        Dim main = StartMain()
        ' Two Answer timers wait at once, each for its own button: Yes confirms the reset and OK
        ' dismisses the notice that follows.
        Dim asked = Answer("Yes")
        Dim told = Answer("OK")
        main.ResetToFactoryToolStripMenuItem.PerformClick()
        Assert.Equal(1, asked())
        Assert.Equal(1, told())
        ' The default True makes a deleted FirstRun key read as a first run too; GetAllSettings
        ' returns Nothing for the removed PresetList section.
        Assert.Equal("True", GetSetting(ProductName, "FirstRun", "FirstRun", "True"))
        Assert.Null(GetAllSettings(ProductName, "PresetList"))
        ' Manage Presets opens on the empty list.
        Dim listed = -1
        WhenShown(Of frmManagePresets)(Sub(f)
                                           listed = f.lstBox.Items.Count
                                           f.Close()
                                       End Sub)
        main.SavePresetToolStripMenuItem.PerformClick()
        Assert.Equal(0, listed)
    End Sub

    <Fact>
    Public Sub TrayHidesTheWindowAndRestoresIt()
        Dim main = StartMain()
        main.RunTrayToolStripMenuItem.PerformClick()
        Assert.Equal("True", GetSetting(ProductName, "Windows", "RunInTray"))
        Assert.True(main.NotifyIcon1.Visible)
        Dim warning = ""
        ' The warning's label text is kept before Okay is clicked, so the test can check that it
        ' names Restore.
        Dim warned = Answer("Okay", Sub(f) warning = CType(f, frmTrayWarning).Label1.Text)
        ' With the tray on, closing hides the window without disposing it, so the tray menu can
        ' show it again.
        main.Close()
        Assert.Contains("Restore", warning)
        Assert.False(main.Visible)
        Assert.False(main.IsDisposed)
        main.RestoreToolStripMenuItem.PerformClick()
        Assert.True(main.Visible)
    End Sub
End Class
