' Serial-port and keying options of the settings form are handled here, and each handler writes
' its control's value straight into the current preset with SaveSetting under the "SerialPort",
' "Misc" or "CW" section. Most handlers then set Dirty and enable cmdApply so the change can be
' applied. PortConflicts is consulted before several port choices are stored. cmdFindPairedPorts
' probes every local port pair to fill lstPorts with "COMx - COMy" entries, which SetPairedLabel
' and lstPorts_SelectedIndexChanged split at the dash. Timer1 mirrors transmit or modem-line state
' into the CTS/DSR indicator buttons.
#Region "Imports"
Imports System.IO.Ports
Imports System.Management
#End Region

Partial Public Class frmSettings
    Inherits Form

    Private Sub txtIcomCiv_KeyUp(ByVal sender As Object, ByVal e As EventArgs) Handles txtIcomCiv.KeyUp
        Dirty = True
        cmdApply.Enabled = True
        ' VB converts a "&H" string to Byte as hex, so "7C" gives 124 and passes, while "1FF"
        ' (511) overflows Byte and "G1" is not hex; both throw and land in the Catch.
        Try
            Dim Val As Byte = "&H" & txtIcomCiv.Text
        Catch ex As Exception
            ' TextLength is converted to Boolean, so only non-empty bad input is rejected; an
            ' empty box skips the message and falls through to save an empty value.
            If txtIcomCiv.TextLength Then
                MsgBox("Invalid Charactor for a CIV Address." & vbCr & vbCr & "Please Enter as Hex Number", MsgBoxStyle.Critical, Application.ProductName)
                txtIcomCiv.Text = "0"
                Exit Sub
            End If
        End Try

        ' Typed values go to "OtherIcomCiv", separate from the key the Leave handler writes under
        ' the control's own name.
        SaveSetting(CurrentPreset, "SerialPort", "OtherIcomCiv", sender.text.toupper)
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Signal choices past index 2 report transmit state through software rather than a PTT
            ' port, so DSR lights while transmitting and CTS otherwise, and the real line levels
            ' are never read.
            If cmbSignalTo.SelectedIndex > 2 Then
                If Not cmbSignalTo.SelectedItem.ToString.Contains("HRD") Then
                    If frmMain.CivInTransmit Then
                        btnDSR.Checked = True
                        btnCTS.Checked = False
                    Else
                        btnCTS.Checked = True
                        btnDSR.Checked = False
                    End If
                Else
                    ' Entries containing "HRD" take transmit state from HRD.GetHrdTx instead of
                    ' frmMain.CivInTransmit.
                    If HRD.GetHrdTx Then
                        btnDSR.Checked = True
                        btnCTS.Checked = False
                    Else
                        btnCTS.Checked = True
                        btnDSR.Checked = False
                    End If
                End If
                Exit Sub
            End If

            ' Without the main form or an open PttPort there are no lines to read, so the
            ' indicators keep their last state.
            If My.Forms.m_frmMain Is Nothing Then Exit Sub

            If frmMain.PttPort Is Nothing Then Exit Sub
            If Not frmMain.PttPort.IsOpen Then Exit Sub

            btnCTS.Checked = frmMain.PttPort.CtsHolding
            btnDSR.Checked = frmMain.PttPort.DsrHolding
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbCatPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCatPort.SelectedIndexChanged
        ' On a conflict the selection is neither saved nor marked dirty; PortConflicts has already
        ' shown the message.
        If PortConflicts() Then Exit Sub

        SaveSetting(CurrentPreset, "SerialPort", cmbCatPort.Name, Convert.ToString(sender.selecteditem))

        SetPairedLabel()
        Dirty = True

        cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Entries are matched by the text before the dash. For "COM5 - COM6", IndexOf("-") is 5,
    ''' Mid(s, 1, 5) gives "COM5 ", and Trim leaves "COM5". The part from position 7 onward is shown
    ''' as the partner. If several entries match, the last one wins.
    ''' </summary>
    Private Sub SetPairedLabel()
        If lstPorts.Items.Count = 0 Then
            lblCatport.Text = "Use 'Update' button to find Virtual Serial Ports"
            Exit Sub
        End If
        lblCatport.Text = ""
        Dim i As Integer
        For i = 0 To lstPorts.Items.Count - 1
            If Trim(Mid(lstPorts.Items(i), 1, lstPorts.Items(i).ToString.IndexOf("-"))) = cmbCatPort.SelectedItem Then
                lblCatport.Text = "CAT Software should use : " & Mid(lstPorts.Items(i).ToString, lstPorts.Items(i).ToString.IndexOf("-") + 2, lstPorts.Items(i).ToString.Length)
            End If

        Next i
        ' Still empty after the loop means no pair starts with the selected CAT port.
        If lblCatport.Text = "" Then
            lblCatport.Text = "Appears there is not a Virtual Serial Port with " & cmbCatPort.SelectedItem
        End If
        Dirty = True
        cmdApply.Enabled = True

    End Sub

    ''' <summary>
    ''' TransmitSignals is indexed by the selected signal. Column 0 holds its name and column 1 a
    ''' default CIV address.
    ''' </summary>
    Private Sub cmbCatTxSignal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCatTxSignal.SelectedIndexChanged
        Try
            SaveSetting(CurrentPreset, "SerialPort", cmbCatTxSignal.Name, Convert.ToString(sender.selecteditem))

            If TransmitSignals(sender.selectedindex, 0).Contains("Other") Then
                lblCatCivAddress.Enabled = True
                txtCatCivAddress.Enabled = True
            Else
                txtCatCivAddress.Enabled = False
            End If
            ' "Ic (Other)" restores the address the user last typed, defaulting to 0. Every other
            ' signal loads its table default. Either way the address is saved under the text box's
            ' name.
            If TransmitSignals(sender.selectedindex, 0).Contains("Ic (Other)") Then
                txtCatCivAddress.Text = GetSetting(CurrentPreset, "SerialPort", "OtherCatCivAddress", 0).ToUpper
                SaveSetting(CurrentPreset, "SerialPort", txtCatCivAddress.Name, txtCatCivAddress.Text)
            Else
                txtCatCivAddress.Text = TransmitSignals(sender.selectedindex, 1).ToUpper
                SaveSetting(CurrentPreset, "SerialPort", txtCatCivAddress.Name, txtCatCivAddress.Text)
            End If


            Dirty = True
            cmdApply.Enabled = True

        Catch ex As Exception
            ' Any failure, such as an index outside TransmitSignals, is reported and the preset is
            ' left as far as it got.
            MsgBox("Unexpected Error:" & ex.Message, MsgBoxStyle.OkOnly, Application.ProductName)
        End Try

    End Sub
    ''' <summary>
    ''' This handler serves both CIV boxes through sender. Val returns 0 for text that does not
    ''' start with a hex digit, so "", "00" and "ZZ" are all rejected. Focus returns to the box, and
    ''' nothing is saved until a nonzero value is entered.
    ''' </summary>
    Private Sub txtCatCivAddress_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtIcomCiv.Leave, txtCatCivAddress.Leave
        sender.text = UCase(sender.text)

        If sender.textlength = 0 Or Val("&H" & sender.text) = 0 Then
            MsgBox("CIV Addresss may not be Blank or Zero.", MsgBoxStyle.Critical, Application.ProductName)
            sender.focus()
            Exit Sub
        End If

        SaveSetting(CurrentPreset, "SerialPort", sender.name, sender.text.toupper)
    End Sub

    ''' <summary>
    ''' This mirrors txtIcomCiv_KeyUp: overflowing or non-hex text is replaced with "0" and not
    ''' saved.
    ''' </summary>
    Private Sub txtCatCivAddress_KeyUp(ByVal sender As Object, ByVal e As EventArgs) Handles txtCatCivAddress.KeyUp
        Dirty = True
        cmdApply.Enabled = True
        Try
            Dim Val As Byte = "&H" & txtCatCivAddress.Text
        Catch ex As Exception
            If txtCatCivAddress.TextLength Then
                MsgBox("Invalid Charactor for a CIV Address." & vbCr & vbCr & "Please Enter as Hex Number", MsgBoxStyle.Critical, Application.ProductName)
                txtCatCivAddress.Text = "0"
                Exit Sub
            End If
        End Try

        ' The same name as the "OtherCatCivAddress" key read when the signal changes: Mono's
        ' registry value names keep their case.
        SaveSetting(CurrentPreset, "SerialPort", "OtherCatCivAddress", sender.text.toupper)
    End Sub

    Private Sub chkUseCatKeying_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseCatKeying.CheckedChanged
        SaveSetting(CurrentPreset, "SerialPort", "chkUseCatKeying", chkUseCatKeying.Checked)
        ' The address box follows the CAT-keying checkbox.
        txtCatCivAddress.Enabled = sender.Checked
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    Private Sub chkListenDtr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkListenDtr.CheckedChanged
        SaveSetting(CurrentPreset, "SerialPort", "ListenDtr", sender.Checked)
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' The main form's PTT and CAT ports are closed so they can be probed too, and only those that
    ''' were open are reopened at the end.
    ''' </summary>
    Private Sub cmdFindPairedPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindPairedPorts.Click
        Dim openedport As Boolean
        If frmMain.PttPort.IsOpen Then
            openedport = True
            frmMain.PttPort.Close()
        End If
        Dim openedcatport As Boolean
        If frmMain.CatPort.IsOpen Then
            frmMain.CatPort.Close()
            openedcatport = True
        End If
        ' From here on, failures do not throw. Each Open is preceded by Err.Clear and followed by
        ' a test of Err.Number, which is how unopenable ports are detected.
        On Error Resume Next
        ' Earlier pair results are wiped so only this scan's pairs remain in the "SerialPairs"
        ' section.
        DeleteSetting(Application.ProductName, "SerialPairs")
        Dim Pairport As New SerialPort
        Dim port As New SerialPort

        Err.Clear()
        lstPorts.Items.Clear()
        lblError.Visible = False
        cmdFindPairedPorts.Enabled = False
        lblPairPorts.Text = "Virtual Ports Found :"

        Dim i As Integer
        Dim k As Integer
        ' Get an array with the names of all the ports on the current computer.
        Dim PortNames() As String = SerialPort.GetPortNames

        ' For each port that opens, RTS is raised. Every other port is then opened, and any that
        ' reports CtsHolding is recorded as its partner. Application.DoEvents keeps the form
        ' responsive during the nested scan.
        For i = 0 To PortNames.GetUpperBound(0)
            Pairport.PortName = PortNames(i)
            Err.Clear()
            Pairport.Open()
            Application.DoEvents()
            If Err.Number = 0 Then
                Pairport.RtsEnable = True
                For k = 0 To PortNames.GetUpperBound(0)

                    Application.DoEvents()
                    If k <> i Then
                        port.PortName = PortNames(k)
                        Err.Clear()
                        port.Open()
                        If Err.Number = 0 Then
                            If port.CtsHolding Then
                                lstPorts.Items.Add(Pairport.PortName & " - " & port.PortName)
                                ' Saved entries are keyed by the partner's index k.
                                SaveSetting(Application.ProductName, "SerialPairs", "SerialPairs" & k, Pairport.PortName & " - " & port.PortName)
                            End If
                            port.Close()
                        Else
                            ' A port that cannot be opened, often because another program holds
                            ' it, is flagged with "*" and lblError, and the scan continues.
                            lblPairPorts.Text = "* Virtual Ports Found :"
                            lblError.Visible = True
                        End If
                    End If
                Next k
            Else
                lblPairPorts.Text = "* Virtual Ports Found :"
                lblError.Visible = True
            End If
            ' Closing the port drops the raised RTS before the next port is tried.
            Pairport.Close()
        Next i
        Pairport.Dispose()
        port.Dispose()
        cmdFindPairedPorts.Enabled = True

        If openedport Then frmMain.PttPort.Open()
        If openedcatport Then frmMain.CatPort.Open()

        ' The label is refreshed against the newly found pairs.
        SetPairedLabel()
    End Sub
    Private Sub lstPorts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPorts.SelectedIndexChanged
        ' Setting cmbCatPort raises its SelectedIndexChanged handler, which checks conflicts,
        ' saves the port and updates the label.
        cmbCatPort.SelectedItem = Trim(Mid(lstPorts.SelectedItem, 1, lstPorts.SelectedItem.ToString.IndexOf("-")))

    End Sub

    Private Sub cmbDefaultList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDefaultList.SelectedIndexChanged
        Dim sel As String = cmbDefaultList.SelectedItem
        ' Select Case True takes the first matching Case, so a name containing "Ic" gets the
        ' 19200-baud values even if it also contains another family's text. This handler itself
        ' saves nothing and leaves Dirty unchanged.
        Select Case True
            Case sel.Contains("Ic")
                cmbBaudrate.SelectedItem = "19200"
                cmbDataBits.SelectedItem = "8"
                cmbFlow.SelectedItem = "None"
                cmbDataBits.SelectedItem = "8"
                cmbStopBits.SelectedItem = "1"
                cmbParity.SelectedItem = "None"
            Case sel.Contains("FT")
                cmbBaudrate.SelectedItem = "4800"
                cmbDataBits.SelectedItem = "8"
                cmbFlow.SelectedItem = "None"
                cmbStopBits.SelectedItem = "2"
                cmbParity.SelectedItem = "None"
            ' Kenwood and Flex share 9600 8N1 and differ only in flow control.
            Case sel.Contains("Kenwood"), sel.Contains("Flex")
                cmbBaudrate.SelectedItem = "9600"
                cmbDataBits.SelectedItem = "8"
                cmbStopBits.SelectedItem = "1"
                cmbParity.SelectedItem = "None"
                If sel.Contains("Kenwood") Then
                    cmbFlow.SelectedItem = "RTS/CTS"
                Else
                    cmbFlow.SelectedItem = "None"
                End If
            Case sel.Contains("Elecraft")
                cmbBaudrate.SelectedItem = "4800"
                cmbDataBits.SelectedItem = "8"
                cmbFlow.SelectedItem = "None"
                cmbStopBits.SelectedItem = "1"
                cmbParity.SelectedItem = "None"
        End Select
    End Sub

    Private Sub cmbCatPolling_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCatPolling.SelectedIndexChanged
        SaveSetting(CurrentPreset, "SerialPort", sender.name, sender.selectedItem)
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    Private Sub chkGateLevelRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGateLevelRange.CheckedChanged
        SaveSetting(CurrentPreset, Section:="Misc", Key:=sender.name, Setting:=sender.checked)
        Dirty = True
        cmdApply.Enabled = True
    End Sub
    Private Sub chkSecondPort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecondPort.CheckedChanged
        ' The checkbox is saved and the groups rearranged before the conflict check, so a conflict
        ' only skips marking the form dirty.
        SaveSetting(CurrentPreset, "SerialPort", sender.name, sender.checked)
        SetSerialPortGroups()
        If PortConflicts() Then Exit Sub
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    Private Sub cmbSecondPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSecondPort.SelectedIndexChanged
        ' On a conflict the new port is not stored, but the form is still marked dirty.
        If Not PortConflicts() Then
            SaveSetting(CurrentPreset, "SerialPort", sender.name, sender.selecteditem)
        End If
        Dirty = True
        cmdApply.Enabled = True
    End Sub
    ''' <summary>
    ''' True means a conflict was found and already reported, and the caller skips saving. Because
    ''' AndAlso binds tighter than Or, the first test reads "comm disabled, or an HRD signal is
    ''' selected". In either case ports are not compared at all.
    ''' </summary>
    Private Function PortConflicts() As Boolean
        Try
            If chkDisableComm.Checked Or cmbSignalTo.SelectedItem IsNot Nothing AndAlso cmbSignalTo.SelectedItem.ToString.Contains("HRD") Then
                Return False
            End If
            ' Port names are compared only when all four combos have a selection. Each comparison
            ' applies only if the relevant port is enabled.
            If cmbPrimaryPort.SelectedItem IsNot Nothing AndAlso _
                     cmbSecondPort.SelectedItem IsNot Nothing AndAlso _
                     cmbCatPort.SelectedItem IsNot Nothing AndAlso _
                     cmbSignalTo.SelectedItem IsNot Nothing AndAlso _
                     Not cmbSignalTo.SelectedItem.ToString.Contains("HRD") Then
                If chkSecondPort.Checked AndAlso cmbPrimaryPort.SelectedItem.ToString = cmbSecondPort.SelectedItem.ToString Then
                    MsgBox("Aux/PTT Serial Port can not be the same as Primary Port", vbInformation + vbMsgBoxSetForeground, Application.ProductName)
                    Return True
                End If
                If chkUseCATPort.Checked AndAlso cmbPrimaryPort.SelectedItem.ToString = cmbCatPort.SelectedItem.ToString Then
                    MsgBox("CAT Port can not be the same as Primary Port", vbInformation + vbMsgBoxSetForeground, Application.ProductName)
                    Return True
                End If
                If chkSecondPort.Checked AndAlso chkUseCATPort.Checked AndAlso cmbSecondPort.SelectedItem.ToString = cmbCatPort.SelectedItem.ToString Then
                    MsgBox("Aux/PTT Port can not be the same as CAT Port", vbInformation + vbMsgBoxSetForeground, Application.ProductName)
                    Return True
                End If
            End If
            ' This check runs regardless of the port tests. RTS/CTS flow is refused whenever an
            ' interface-power option other than "None" is chosen.
            If cmbFlow.SelectedItem IsNot Nothing AndAlso _
                cmbFlow.SelectedItem.ToString.Contains("RTS") AndAlso _
                cmbInterfacePower.SelectedItem IsNot Nothing AndAlso _
                Not cmbInterfacePower.SelectedItem.ToString.Contains("None") Then
                MsgBox("May not use RTS/CTS flow while using RTS and/or DTR for Interface power.", vbInformation + vbMsgBoxSetForeground, Application.ProductName)
                Return True
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    Private Sub chkUseCATPort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseCATPort.CheckedChanged
        If Not PortConflicts() Then
            SaveSetting(CurrentPreset, "SerialPort", sender.name, sender.checked)
        End If
        Dirty = True
        SetSerialPortGroups()
        cmdApply.Enabled = True
    End Sub

    Private Sub cmbSecondPortFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSecondPortFrom.SelectedIndexChanged
        SaveSetting(CurrentPreset, "SerialPort", sender.name, sender.selecteditem)
        Dirty = True
        cmdApply.Enabled = True
    End Sub


    Private Sub chkTuneKeyRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTuneKeyRadio.CheckedChanged
        SaveSetting(CurrentPreset, "CW", sender.name, sender.checked)
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    ''' <summary>
    ''' This handles the same event as chkGateLevelRange_CheckedChanged and writes the same "Misc"
    ''' key.
    ''' </summary>
    Private Sub chkGateLevelRange_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles chkGateLevelRange.CheckedChanged
        SaveSetting(CurrentPreset, "Misc", sender.name, sender.checked)
        Dirty = True
        cmdApply.Enabled = True
    End Sub


    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        Dim HelpMsg As String = ""
        ' Each tab index 0–4 maps to a topic ID in equalizer_net.chm opened from the program
        ' folder.
        Select Case TabControl1.SelectedIndex
            Case 0
                HelpMsg = "15"
            Case 1
                HelpMsg = "20"

            Case 2
                HelpMsg = "25"

            Case 3
                HelpMsg = "35"

            Case 4
                HelpMsg = "40"
        End Select

        Help.ShowHelp(HelpParent, Application.StartupPath & "\equalizer_net.chm", HelpNavigator.TopicId, HelpMsg)
    End Sub

    Private Sub txtCallSign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCallSign.TextChanged
        cmdApply.Enabled = True
        Dirty = True
    End Sub


    Private Sub cmbCATPriority_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCATPriority.SelectedIndexChanged
        ' The index is stored rather than the text, unlike most combos here.
        SaveSetting(CurrentPreset, "SerialPort", sender.Name, sender.selectedindex)
        Dirty = True
        cmdApply.Enabled = True
    End Sub


    Private Sub chkApplyDelay_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkApplyDelay.CheckedChanged
        ' The key "DelayAllModes" differs from the control's name.
        SaveSetting(CurrentPreset, "Misc", "DelayAllModes", sender.checked)
        Dirty = True
        cmdApply.Enabled = True
    End Sub

    Private Sub chkWaitUntilUnkey_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkWaitUntilUnkey.CheckedChanged
        SaveSetting(CurrentPreset, "CW", "chkWaitUntilUnkey", sender.Checked)
        Dirty = True
        cmdApply.Enabled = True
    End Sub

End Class
