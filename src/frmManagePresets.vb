''' <summary>
''' Lets the user browse, delete and rename the presets stored in the application's VB settings,
''' where the PresetList section names every preset and each preset keeps its values in its own key.
''' Deleting removes both the list entry and the preset's key, then reloads the main form's preset
''' combo and tray list. Renaming copies each known section of the old preset to the new name
''' through WriteKey and then deletes the old key. If the renamed preset is the one recorded as
''' LastPreset, CurrentPreset is repointed and the main form reloads its controls.
''' </summary>
Public Class frmManagePresets

    Private Sub frmManagePresets_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveWindowPos(Me)
    End Sub

    Private Sub frmManagePresets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GetWindowPos(Me)
        RefreshBox()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub

    Private Sub lstBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBox.SelectedIndexChanged
        ' The preset recorded as LastPreset (falling back to "Default") cannot be deleted, so its
        ' Delete button is disabled. Any new selection also turns off rename editing until Rename
        ' is pressed again.
        If lstBox.SelectedItem = GetSetting(Application.ProductName, "LastPreset", "LastPreset", "Default") Then
            cmdDelete.Enabled = False
        Else
            cmdDelete.Enabled = True
        End If
        txtRename.Text = lstBox.SelectedItem.ToString
        txtRename.Enabled = False
        cmdOkay.Enabled = False
        Label2.Enabled = False
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MsgBox("Delete '" & lstBox.SelectedItem & "' Preset ?", MsgBoxStyle.Information Or _
            MsgBoxStyle.YesNo Or _
            MsgBoxStyle.DefaultButton2, _
            Application.ProductName) = MsgBoxResult.No Then Exit Sub
        ' The first call removes only the name from PresetList. The second removes the preset's
        ' whole key, including all its subsections.
        DeleteSetting(Application.ProductName, "PresetList", lstBox.SelectedItem)
        DeleteSetting(Application.ProductName, lstBox.SelectedItem)
        RefreshBox()
        Dim Preset(,) As String = GetAllSettings(Application.ProductName, "PresetList")
        ' If no presets remain, the main form's lists are left untouched.
        If Preset Is Nothing Then Exit Sub
        frmMain.cmbPresetList.Items.Clear()
        frmMain.TrayPreset.Items.Clear()
        For i As Integer = 0 To Preset.GetUpperBound(0)
            frmMain.cmbPresetList.Items.Add(Preset(i, 1))
            frmMain.TrayPreset.Items.Add(Preset(i, 1))
        Next
        ' After the reload, the main form's selection is set back to the last used preset.
        frmMain.cmbPresetList.SelectedItem = GetSetting(Application.ProductName, "LastPreset", "LastPreset")
        frmMain.TrayPreset.SelectedItem = GetSetting(Application.ProductName, "LastPreset", "LastPreset")
    End Sub

    Private Sub RefreshBox()
        Dim Preset(,) As String = GetAllSettings(Application.ProductName, "PresetList")
        lstBox.Items.Clear()
        If Preset IsNot Nothing Then
            For i As Integer = 0 To Preset.GetUpperBound(0)
                lstBox.Items.Add(Preset(i, 1))
            Next
        End If
        ' The list is sorted, so this selects the alphabetically first preset and raises
        ' SelectedIndexChanged to reset the buttons. An empty list has nothing to select.
        If lstBox.Items.Count > 0 Then lstBox.SelectedIndex = 0
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Help.ShowHelp(HelpParent, Application.StartupPath & "\equalizer_net.chm", HelpNavigator.TopicId, "90")
    End Sub

    Private Sub cmdRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.Click
        ' Rename editing stays enabled until the list selection changes, because
        ' SelectedIndexChanged disables it again.
        txtRename.Enabled = True
        cmdOkay.Enabled = True
        Label2.Enabled = True
        txtRename.SelectAll()
        txtRename.Focus()
    End Sub

    Private Sub cmdOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOkay.Click
        Dim SelectedPreset As String = lstBox.SelectedItem.ToString
        Dim bLast As Boolean = False
        ' The new name becomes part of a settings key path in WriteKey. A backslash would split it
        ' into nested subkeys.
        If txtRename.Text.Contains("/") Or txtRename.Text.Contains("\") Then
            MsgBox("Name may not contain any slashes.", MsgBoxStyle.Exclamation, Application.ProductName)
            txtRename.SelectAll()
            txtRename.Focus()
            Exit Sub
        End If
        ' Settings key names ignore case, so "Voice" and "voice" count as the same name.
        If txtRename.Text.ToLower.Equals(SelectedPreset.ToLower) Then
            MsgBox("Destination Name is the same as Original Name.", MsgBoxStyle.Exclamation, Application.ProductName)
            txtRename.SelectAll()
            txtRename.Focus()
            Exit Sub
        End If
        ' CurrentPreset has the form ProductName\name, so the whole path is compared, ignoring
        ' case.
        If CurrentPreset.ToLower.Equals((Application.ProductName & "\" & txtRename.Text.ToString).ToLower) Then
            MsgBox("Destination Name is same as the Current Preset.", MsgBoxStyle.Exclamation, Application.ProductName)
            txtRename.SelectAll()
            txtRename.Focus()
            Exit Sub
        End If
        ' This must be checked before anything is written, while LastPreset still holds the old
        ' name.
        If lstBox.SelectedItem = GetSetting(Application.ProductName, "LastPreset", "LastPreset", "Default") Then
            bLast = True
        End If
        Dim Presets(,) As String = GetAllSettings(Application.ProductName, "PresetList")
        ' PresetList stores each name as both key and value, so matching the key column finds an
        ' existing preset. If the user confirms an overwrite, the target's whole key is deleted
        ' first, so its old values do not mix with the copied ones.
        For i = 0 To Presets.GetUpperBound(0)
            If Presets(i, 0).ToLower = txtRename.Text.ToString.ToLower Then
                If MsgBox("Destination Name Exists. Overwrite ?", MsgBoxStyle.Critical Or _
                    MsgBoxStyle.Question Or _
                    MsgBoxStyle.YesNo Or _
                    MsgBoxStyle.DefaultButton2, _
                    Application.ProductName) = MsgBoxResult.No Then
                    txtRename.SelectAll()
                    txtRename.Focus()
                    Exit Sub
                End If
                DeleteSetting(Application.ProductName, txtRename.Text.ToString)
                Exit For
            End If
        Next
        ' Only the sections listed here are copied to the new name; any other subsection of the
        ' old preset is lost when its key is deleted. For example, renaming "Voice" to "Night"
        ' copies ProductName\Voice\Controls to ProductName\Night\Controls, and so on for each
        ' section.
        WriteKey("Controls", GetAllSettings(Application.ProductName, SelectedPreset & "\Controls"))
        WriteKey("Controls2", GetAllSettings(Application.ProductName, SelectedPreset & "\Controls2"))
        WriteKey("Controls3", GetAllSettings(Application.ProductName, SelectedPreset & "\Controls3"))
        WriteKey("Controls4", GetAllSettings(Application.ProductName, SelectedPreset & "\Controls4"))
        WriteKey("CurrentRxFilter", GetAllSettings(Application.ProductName, SelectedPreset & "\CurrentRxFilter"))
        WriteKey("CW", GetAllSettings(Application.ProductName, SelectedPreset & "\CW"))
        WriteKey("Devices", GetAllSettings(Application.ProductName, SelectedPreset & "\Devices"))
        WriteKey("EqMode", GetAllSettings(Application.ProductName, SelectedPreset & "\EqMode"))
        WriteKey("Filters", GetAllSettings(Application.ProductName, SelectedPreset & "\Filters"))
        WriteKey("Misc", GetAllSettings(Application.ProductName, SelectedPreset & "\Misc"))
        WriteKey("QuickMem", GetAllSettings(Application.ProductName, SelectedPreset & "\QuickMem"))
        WriteKey("Reverb", GetAllSettings(Application.ProductName, SelectedPreset & "\Reverb"))
        WriteKey("SerialPort", GetAllSettings(Application.ProductName, SelectedPreset & "\SerialPort"))
        WriteKey("TxFilter", GetAllSettings(Application.ProductName, SelectedPreset & "\TxFilter"))
        ' The old key is removed only after every section has been copied.
        DeleteSetting(Application.ProductName, SelectedPreset)
        DeleteSetting(Application.ProductName, "PresetList", SelectedPreset)
        ' The name is saved as both key and value, which keeps the duplicate check above and the
        ' list display (column 1) in step.
        SaveSetting(Application.ProductName, "PresetList", txtRename.Text.ToString, txtRename.Text.ToString)
        If bLast Then
            ' The main form's loop is stopped before CurrentPreset points at the new key. The
            ' controls are then reloaded and restarted from that key, and CW is reinitialised.
            frmMain.StopLooping()
            CurrentPreset = Application.ProductName & "\" & txtRename.Text.ToString
            SaveSetting(Application.ProductName, "LastPreset", "LastPreset", txtRename.Text.ToString)
            frmMain.TrayPreset.SelectedItem = txtRename.Text.ToString
            frmMain.InitiateControls()
            frmMain.Restart()
            CwHelper.InitCw(True)
        End If
        RefreshBox()
    End Sub

    ''' <summary>
    ''' Writes each name/value pair of _data into the given section under the name currently typed
    ''' in txtRename. A Nothing array means the source section had no values, so nothing is written.
    ''' </summary>
    Private Sub WriteKey(ByVal _section As String, ByVal _data(,) As String)
        If _data Is Nothing Then Exit Sub
        For i = 0 To _data.GetUpperBound(0)
            SaveSetting(Application.ProductName, txtRename.Text.ToString & "\" & _section, _data(i, 0), _data(i, 1))
        Next
    End Sub

End Class
