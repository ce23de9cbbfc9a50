' Lets the user pick DirectSound playback, receive-playback, microphone, line-in and virtual-cable
' devices, plus sample rate, buffer size, priority, effects and pseudo-stereo options. These are
' stored under the "Devices" section of the settings keyed by CurrentPreset. InitForm enumerates
' devices into the shared OutputDevices and InputDevices collections, fills the combos and
' restores saved choices, while the change handlers raise the Dirty flag and refresh the latency
' label. Save validates and writes every choice, then asks frmMain to restart and refreshes the
' DSP variables. A disabled Cancel button marks the first run, and during it the form cannot close
' until Save succeeds.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports WindowsApplication1.frmMain


Public Class frmSoundDevices

    ''' <summary>
    ''' Set by user edits and cleared at the end of InitForm and after a successful Save; outside
    ''' the first run, the closing handler prompts to save only while it is True.
    ''' </summary>
    Dim Dirty As Boolean

    ''' <summary>
    ''' On first run (Cancel disabled), closing is allowed only if Save succeeds, and enabling
    ''' Cancel afterwards sends later closes down the normal path. Otherwise unsaved edits prompt
    ''' once: answering No closes and discards them, while a failed Save keeps the form open.
    ''' </summary>
    Private Sub frmSoundDevices_FormClosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If controls as first run
        If cmdCancel.Enabled = False Then
            ' Save changes
            If Save() Then

                ' allow close app for the first startup or restart
                e.Cancel = False
                cmdCancel.Enabled = True

            Else

                ' We cannot close app unless first run
                e.Cancel = True

            End If
        Else
            If Dirty Then
                If MsgBox("Save Changes ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
                    ' Save changes
                    If Not Save() Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If
        ' save form position
        Windows.SaveWindowPos(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds every control from the current devices and stored settings; it is called on load,
    ''' from Button1, and when Save hits an error and the user asks to refresh. Combos are cleared
    ''' first so repeated calls do not duplicate entries. Setting controls here raises the change
    ''' handlers, which set Dirty, so Dirty is cleared only at the very end.
    ''' </summary>
    Private Sub InitForm()

        Dim i As Int32 = 0
        Dim SampleRate As String = ""
        Dim Error1 As Boolean
        Dim LineIn As String
        ' get and set window position
        Windows.GetWindowPos(Me)

        ' clear all controls
        cmbPlayback.Items.Clear()
        cmbMicrophone.Items.Clear()
        cmbLine.Items.Clear()
        cmbVac.Items.Clear()
        cmbRxPlayback.Items.Clear()

        ' if there is an error with the devices Error = true dipslay message 
        ' and end app
        Error1 = False


        ' Failing to enumerate either device list is fatal; both are tried so each missing kind
        ' gets its own message before the process ends.
        Try
            OutputDevices = New DevicesCollection
        Catch ex As Exception
            MsgBox("Unable to find any Playback sound devices.", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical, Application.ProductName)
            Error1 = True
        End Try

        Try
            InputDevices = New CaptureDevicesCollection
        Catch ex As Exception
            MsgBox("Unable to find any Record sound devices.", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical, Application.ProductName)
            Error1 = True
        End Try

        ' if error return
        If Error1 Then
            ' Application.Exit only asks open forms to close, so End follows to stop at once from
            ' inside Load.
            Try
                Application.Exit()
            Catch ex As Exception
            End Try
            End
        End If

        Dim TxOutput As String = ""
        Dim RxOutput As String = ""

        ' DEVICES for Output Device -----------------------------------------

        If Not (OutputDevices Is Nothing) Then

            ' Device index 0 is never listed, so combo position k maps to device k+1; that is why
            ' selections use i - 1 here and Save adds 1 back. For a preset with no stored value,
            ' the default is device 1, so the first listed entry gets selected.
            TxOutput = GetSetting(CurrentPreset, "Devices", "Output", OutputDevices(1).Description)

            cmbPlayback.SelectedIndex = -1
            Try
                For i = 1 To OutputDevices.Count - 1
                    cmbPlayback.Items.Add(OutputDevices(i).Description)
                    ' Matching is exact on the description; if the saved device is gone, the
                    ' selection stays at -1 and Save will refuse until the user picks one.
                    If OutputDevices(i).Description.Equals(TxOutput) Then
                        cmbPlayback.SelectedIndex = i - 1
                    End If
                Next i
            Catch ex As Exception
                cmbPlayback.SelectedIndex = -1
            End Try

            ' RxOutput

            RxOutput = GetSetting(CurrentPreset, "Devices", "RxOutput", "")
            ' An empty receive-output setting falls back to the transmit device, so presets
            ' without this key start with both combos on the same device.
            If RxOutput = "" Then RxOutput = TxOutput

            cmbRxPlayback.SelectedIndex = -1
            Try
                For i = 1 To OutputDevices.Count - 1
                    cmbRxPlayback.Items.Add(OutputDevices(i).Description)
                    If OutputDevices(i).Description.Equals(RxOutput) Then
                        cmbRxPlayback.SelectedIndex = i - 1
                    End If
                Next i
            Catch ex As Exception
                cmbRxPlayback.SelectedIndex = -1
            End Try

            Dim VacDevice As String
            VacDevice = GetSetting(CurrentPreset, "Devices", "VACdevice", "")

            ' Only output devices whose description contains "Virtual" (case-sensitive) are
            ' offered as virtual cables.
            For i = 1 To OutputDevices.Count - 1
                If OutputDevices(i).Description.Contains("Virtual") Then
                    cmbVac.Items.Add(OutputDevices(i).Description)
                End If
            Next
            Try
                cmbVac.SelectedIndex = -1
                ' A stored VAC name that matches no listed device leaves the selection at -1,
                ' which the block below treats as not chosen. An empty name writes the empty value
                ' back and turns off the VAC levels menu on the main form.
                If Not VacDevice = "" Then
                    For i = 1 To OutputDevices.Count - 1
                        If OutputDevices(i).Description.Equals(VacDevice) Then
                            cmbVac.SelectedItem = OutputDevices(i).Description
                        End If
                    Next i
                Else
                    cmbVac.SelectedIndex = -1
                    chkDisableVac.Checked = True
                    SaveSetting(CurrentPreset, "Devices", "VACdevice", "")
                    frmMain.mnuVACLevels.Enabled = False
                End If
            Catch ex As Exception
                cmbVac.SelectedIndex = -1
                chkDisableVac.Checked = True
                SaveSetting(CurrentPreset, "Devices", "VACdevice", "")
                frmMain.mnuVACLevels.Enabled = False
            End Try

        End If

        ' Three states: no virtual devices disables the whole VAC group; devices but no selection
        ' leaves the disable box ticked and editable; a valid selection enables the group and
        ' restores pre/post placement.
        If cmbVac.Items.Count = 0 Then
            cmbVac.Enabled = False
            chkDisableVac.Enabled = False
            chkDisableVac.Checked = True
            PanelVac.Enabled = False
        Else
            If cmbVac.SelectedIndex = -1 AndAlso cmbVac.Items.Count > 0 Then
                chkDisableVac.Checked = True
                chkDisableVac.Enabled = True
                PanelVac.Enabled = True
                cmbVac.Enabled = False

            Else
                cmbVac.Enabled = True
                chkDisableVac.Enabled = True
                ' Unticking raises chkDisableVac_CheckedChanged, which forces post placement, so
                ' the stored VacInOut is applied after this line; 0 means pre and any other value
                ' post, with 1 as the default.
                chkDisableVac.Checked = False
                PanelVac.Enabled = True
                i = GetSetting(CurrentPreset, "Devices", "VacInOut", 1)
                If i = 0 Then
                    btnPreVac.Checked = True
                Else
                    btnPostVac.Checked = True

                End If
            End If
        End If


        cmbMicrophone.SelectedIndex = -1
        cmbLine.SelectedIndex = -1

        ' Set Rx Sound Devices
        If Not (InputDevices Is Nothing) Then
            ' Both inputs default to device 1 and are filled from one loop, so the microphone and
            ' line-in combos always hold the same entries in the same order.
            LineIn = GetSetting(CurrentPreset, "Devices", "LineInput", InputDevices(1).Description)
            Dim MicIn As String = GetSetting(CurrentPreset, "Devices", "MicInput", InputDevices(1).Description)
            Try
                For i = 1 To InputDevices.Count - 1
                    cmbMicrophone.Items.Add(InputDevices(i).Description)
                    cmbLine.Items.Add(InputDevices(i).Description)
                    If InputDevices(i).Description.Equals(MicIn) Then
                        cmbMicrophone.SelectedIndex = i - 1
                    End If
                    If InputDevices(i).Description.Equals(LineIn) Then
                        cmbLine.SelectedIndex = i - 1
                    End If
                Next i
            Catch ex As Exception
                cmbMicrophone.SelectedIndex = -1
                cmbLine.SelectedIndex = -1
            End Try
        End If

        ' Get Initial Settings for Sample Rate etc.
        SampleRate = GetSetting(CurrentPreset, "Devices", "SampleRate", 32000)

        ' Get Sample Rate
        For i = 0 To cmbSampleRate.Items.Count - 1
            ' The stored rate is compared as text with each combo entry; if none matches, the
            ' previous selection is kept, so a rate absent from the list is not restored.
            If SampleRate = cmbSampleRate.Items(i) Then
                cmbSampleRate.SelectedIndex = i
            End If
        Next

        ' Get Buffer Size
        Dim BufferSize As Int32 = GetSetting(CurrentPreset, "Devices", "BufferSize", 24)
        ' Stored values map 32 to large, 24 to standard and anything else, including the 16 that
        ' Save writes for small, to small.
        If BufferSize = 32 Then
            btnLarge.Checked = True
        ElseIf BufferSize = 24 Then
            btnStandard.Checked = True
        Else
            btnSmall.Checked = True
        End If

        ' Get Priority
        cmbPriority.SelectedIndex = GetSetting(CurrentPreset, "Devices", "Priorty", 2)

        ' Adjust Form to hide End Program button on First Load
        If cmdCancel.Enabled Then
            ' not run for first time, disable End Program and (wrong wenu message) else enable
            cmdEnd.Visible = False
            ' Label8 belongs with the End Program button and is shown and hidden together with it.
            Label8.Visible = False
        Else
            cmdEnd.Visible = True
            Label8.Visible = True
        End If

        ' enable effects
        chkReverbEnabled.Checked = CBool(GetSetting(CurrentPreset, "Devices", "ReverbEnabled", False))
        ' Ticking reverb on the line above raises chkReverbEnabled_CheckedChanged, which ticks
        ' this box; reading the stored value afterwards lets that value win.
        chkEnableEffectsMessages.Checked = CBool(GetSetting(CurrentPreset, "Devices", "Show Messages", True))

        ' enable messages flag
        If chkReverbEnabled.Checked Then
            chkEnableEffectsMessages.Enabled = True
        Else
            ' With effects off, the messages option is forced off and locked, whatever was stored.
            chkEnableEffectsMessages.Enabled = False
            chkEnableEffectsMessages.Checked = False
        End If

        ' Pseudo-stereo codes: 0 normal, 1 left, any other value right.
        Dim intPseudo As Int32 = GetSetting(CurrentPreset, "Devices", "Pseudo", "0")
        If intPseudo = 0 Then
            btnNormal.Checked = True
        ElseIf intPseudo = 1 Then
            btnLeft.Checked = True
        Else
            btnRight.Checked = True
        End If

        ' Form data is fresh
        Dirty = False

    End Sub

    Private Sub frmSoundDevices_Load( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles Me.Load

        InitForm()

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shared change handler for the device, rate, priority and buffer controls: it marks the form
    ''' dirty and recomputes latency. Picking 96000 forces the large buffer and locks the other two
    ''' sizes, and any other rate unlocks them. The sample-rate branch reads sender late-bound
    ''' through Name and SelectedItem.
    ''' </summary>
    Private Sub cmbPlayback_SelectedIndexChanged( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles cmbPlayback.SelectedIndexChanged, _
    cmbMicrophone.SelectedIndexChanged, _
    cmbLine.SelectedIndexChanged, _
    cmbSampleRate.SelectedIndexChanged, _
    cmbPriority.SelectedIndexChanged, _
    btnStandard.CheckedChanged, _
    btnLarge.CheckedChanged, _
    cmbPriority.SelectedIndexChanged, _
    cmbRxPlayback.SelectedIndexChanged

        ' Form data is changed
        Dirty = True

        ' if samplerate 96000 only large buffer can be used
        If sender.name = cmbSampleRate.Name Then
            If sender.selecteditem = "96000" Then
                ' Checking Large raises this handler again for btnLarge, which only sets Dirty and
                ' recomputes latency.
                btnLarge.Checked = True
                btnSmall.Enabled = False
                btnStandard.Enabled = False
            Else
                btnSmall.Enabled = True
                btnStandard.Enabled = True

            End If
        End If
        GetLatency()


    End Sub

    Private Sub cmdCancel_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Closing goes through the FormClosing handler, which still offers to save pending edits.
        Me.Close()

    End Sub

    Private Sub cmdOkay_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdOkay.Click

        ' The form closes only when Save succeeds; on failure it stays open with its edits, and
        ' Save has already shown the reason.
        Cursor = Cursors.WaitCursor

        ' Save changes
        If Save() Then

            ' Form data is processed
            Dirty = False

            ' close form if okay
            Cursor = Cursors.Default
            Me.Close()

        End If
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Stops playback first, then writes settings in order and returns False at the first missing
    ''' choice or error; settings written before that point stay saved. On success it clears Dirty,
    ''' asks frmMain to restart with the new devices (returning False if that fails), refreshes an
    ''' open settings form, stores pseudo-stereo and calls SetDspVariables.
    ''' </summary>
    Private Function Save() As Boolean

        ' stop playback
        frmMain.StopLooping()

        Dim ibuffer As Int32 = 0
        Dim strPath As String
        Try

            ' Save playback device 
            If cmbPlayback.SelectedIndex <> -1 Then
                ' Adding 1 turns the combo position back into the device index skipped in
                ' InitForm. If the device list changed since it was built, a lookup that throws
                ' lands in the Catch below.
                SaveSetting(CurrentPreset, "Devices", "Output", OutputDevices(cmbPlayback.SelectedIndex + 1).Description)
            Else
                MsgBox("Playback Device is not Selected", MsgBoxStyle.Information, Application.ProductName)
                Return False
            End If

            ' Save RxPlayback device 
            If cmbRxPlayback.SelectedIndex <> -1 Then
                SaveSetting(CurrentPreset, "Devices", "RxOutput", OutputDevices(cmbRxPlayback.SelectedIndex + 1).Description)
            Else
                MsgBox("Rx Playback Device is not Selected", MsgBoxStyle.Information, Application.ProductName)
                Return False
            End If

            ' Save microphone 
            If cmbMicrophone.SelectedIndex <> -1 Then
                SaveSetting(CurrentPreset, "Devices", "MicInput", InputDevices(cmbMicrophone.SelectedIndex + 1).Description)
            Else
                MsgBox("Microphone Device is not Selected.", MsgBoxStyle.Information, Application.ProductName)
                Return False
            End If

            ' Save linein Device
            If cmbLine.SelectedIndex <> -1 Then
                SaveSetting(CurrentPreset, "Devices", "LineInput", InputDevices(cmbLine.SelectedIndex + 1).Description)
            Else
                MsgBox("Line In Device is not Selected.", MsgBoxStyle.Information, Application.ProductName)
                Return False
            End If


        Catch ex As Exception
            ' Yes rebuilds the lists from the current devices so the user can pick again; either
            ' way nothing further is saved on this attempt.
            If MsgBox("Unexpected error: " & ex.Message & vbCr & vbCr & _
            "Did you remove a sound device from system?" & vbCr & vbCr & _
            "Refresh sound devices?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Application.ProductName) = MsgBoxResult.Yes Then
                InitForm()
            End If
            Return False

        End Try

        ' SampleRate
        If cmbSampleRate.SelectedIndex < 0 Then
            MsgBox("Sample Rate is not Selected.", MsgBoxStyle.Information, Application.ProductName)
            Return False
        Else
            SaveSetting(CurrentPreset, "Devices", "SampleRate", cmbSampleRate.Items(cmbSampleRate.SelectedIndex))
        End If


        ' BufferSize
        If btnSmall.Checked Then
            ' Buffer codes 16, 24 and 32 match the values InitForm reads back.
            ibuffer = 16
        ElseIf btnStandard.Checked Then
            ibuffer = 24
        Else
            ibuffer = 32
        End If
        SaveSetting(CurrentPreset, "Devices", "BufferSize", ibuffer)

        ' Priority
        SaveSetting(CurrentPreset, "Devices", "Priorty", cmbPriority.SelectedIndex)


        ' Virtual Audio Cable

        ' No VAC selected (VAC may not be present on web test system)
        If chkDisableVac.Checked Or cmbVac.SelectedIndex = -1 Or cmbVac.Items.Count = 0 Then
            ' Each of the three no-VAC conditions clears the stored device and turns output muting
            ' off, both in the settings and on the main form.
            SaveSetting(CurrentPreset, "Devices", "VACdevice", "")
            SaveSetting(CurrentPreset, "Devices", "MuteOutputDevice", False)
            frmMain.MuteOutputDevice = False
        Else
            Try
                Dim bFound As Boolean = False
                Dim i As Int32
                ' Exit For leaves i at the matching index, which the save below relies on. If no
                ' device matches, VacInOut is still stored but the device name is cleared.
                For i = 1 To OutputDevices.Count - 1
                    If cmbVac.SelectedItem.ToString = OutputDevices(i).Description Then
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound Then
                    SaveSetting(CurrentPreset, "Devices", "VACdevice", OutputDevices(i).Description)
                    If btnPreVac.Checked Then
                        SaveSetting(CurrentPreset, "Devices", "VacInOut", 0)
                    Else
                        SaveSetting(CurrentPreset, "Devices", "VacInOut", 1)
                    End If
                Else
                    SaveSetting(CurrentPreset, "Devices", "VACdevice", "")
                    If btnPreVac.Checked Then
                        SaveSetting(CurrentPreset, "Devices", "VacInOut", 0)
                    Else
                        SaveSetting(CurrentPreset, "Devices", "VacInOut", 1)
                    End If
                End If
            Catch ex As Exception

                If MsgBox("Unexpected error saving VAC: " & ex.Message & vbCr & vbCr & _
                    "Refresh sound devices?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Application.ProductName) = MsgBoxResult.Yes Then
                    InitForm()
                End If
                Return False
            End Try
        End If

        ' Enable Effects 
        SaveSetting(CurrentPreset, "Devices", "ReverbEnabled", chkReverbEnabled.Checked)

        ' enable effects messages
        SaveSetting(CurrentPreset, "Devices", "Show Messages", chkEnableEffectsMessages.Checked)

        ' delete files
        strPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\"
        ' Leftover report files on the desktop are removed after each successful device save.
        If FileIO.FileSystem.FileExists(strPath & "RenriRex DirectX Test.txt") Then FileIO.FileSystem.DeleteFile(strPath & "RenriRex DirectX Test.txt")
        If FileIO.FileSystem.FileExists(strPath & "RenriRexError.txt") Then FileIO.FileSystem.DeleteFile(strPath & "RenriRexError.txt")
        If FileIO.FileSystem.FileExists(strPath & "RenriRexReg.txt") Then FileIO.FileSystem.DeleteFile(strPath & "RenriRexReg.txt")

        ' Form data is processed
        Dirty = False
        ' Need to re-initialize if Sound Devices change
        If Not frmMain.Restart() Then Return False
        ' alter new samplerate to settings form
        If frmSettings.Created Then frmSettings.InitSettingForm()

        ' pseudo stereo
        If btnNormal.Checked Then
            ' Pseudo-stereo is written only after frmMain.Restart succeeds, so a failed restart
            ' leaves the old value stored.
            SaveSetting(CurrentPreset, "Devices", "Pseudo", "0")
        ElseIf btnLeft.Checked Then
            SaveSetting(CurrentPreset, "Devices", "Pseudo", "1")
        Else
            SaveSetting(CurrentPreset, "Devices", "Pseudo", "2")
        End If


        SetDspVariables()

        Return True

    End Function

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click


        ' End stops the process at once without running the FormClosing handler, so nothing on
        ' this form is saved.
        If MsgBox("Any Settings will be lost. Continue ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Application.ProductName) = MsgBoxResult.Yes Then
            End
        End If

    End Sub

    ''' <summary>
    ''' Ticking clears the VAC choice and both placement buttons. Unticking re-enables the group and
    ''' selects post placement, plus the first virtual device if there is one. Both directions mark
    ''' the form dirty.
    ''' </summary>
    Private Sub chkDisableVac_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisableVac.CheckedChanged


        Dirty = True
        If sender.checked = True Then
            PanelVac.Enabled = False

            cmbVac.SelectedIndex = -1
            cmbVac.Enabled = False
            btnPostVac.Checked = False
            btnPreVac.Checked = False
        Else
            PanelVac.Enabled = True
            cmbVac.Enabled = True
            btnPostVac.Checked = True
            If cmbVac.Items.Count > 0 Then cmbVac.SelectedIndex = 0

        End If

    End Sub

    Private Sub btnPostVac_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostVac.CheckedChanged, btnPreVac.CheckedChanged
        Dirty = True
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' Opens the help file beside the executable at a fixed topic id.
        Help.ShowHelp(HelpParent, Application.StartupPath & "\equalizer_net.chm", HelpNavigator.TopicId, "75")
    End Sub


    ''' <summary>
    ''' Latency in ms is ibuffer*2048 divided by (rate*4/1000). For 32000 Hz with the standard 24:
    ''' 49152 / 128 = 384 ms. For 96000 Hz with large 32: 65536 / 384, shown as 171 ms. If
    ''' conversion throws, the label is blanked.
    ''' </summary>
    Private Sub GetLatency()

        Dim iCrossFadeBuffer As Int32 = 4
        Dim ibuffer As Int32

        Try
            Dim iSamplerate As Int32 = Convert.ToInt32(cmbSampleRate.SelectedItem)
            Dim iOPBufferSize As Int32 = iSamplerate * iCrossFadeBuffer

            ' bufferSize
            If btnSmall.Checked Then
                ibuffer = 16
            ElseIf btnStandard.Checked Then
                ibuffer = 24
            Else
                ibuffer = 32
            End If

            Dim dblLatency As Double = ((ibuffer * 2048) / (iOPBufferSize / 1000))
            lblLatency.Text = Format(dblLatency, "###") & " ms"
        Catch ex As Exception
            lblLatency.Text = ""

        End Try


    End Sub

    Private Sub chkReverbEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReverbEnabled.CheckedChanged
        ' Turning reverb on also ticks the messages box; turning it off clears and locks it.
        If chkReverbEnabled.Checked Then
            chkEnableEffectsMessages.Enabled = True
            chkEnableEffectsMessages.Checked = True
        Else
            chkEnableEffectsMessages.Enabled = False
            chkEnableEffectsMessages.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Re-scans sound devices and reloads stored settings, which discards unsaved edits and clears
    ''' Dirty.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        InitForm()
    End Sub
End Class
