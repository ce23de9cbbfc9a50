''' <summary>
''' Finds which serial port and baud rate a configured radio model answers on by probing every port
''' and speed on a BackgroundWorker. The settings form holds the model string and the user's
''' checkbox and power choices, and SetControls turns these into the SetRTS, SetDTR and two disable
''' fields whenever a control changes. FindRadio_DoWork reads those fields, configures each port,
''' and calls ReadFrequency, which picks a query for the model and judges the reply. The result goes
''' out through EvntFoundRadio, and RunWorkerCompleted then closes the form, so a search always ends
''' the dialog.
''' </summary>
Public Class frmFindRadio
    Dim SetRTS As Boolean = False
    Dim SetDTR As Boolean = False
    Dim DisableKenwoodHandshake As Boolean = False
    Dim DisableYaesuRTS As Boolean = False

    ''' <summary>
    ''' On success parms is a comma-joined string of port name, baud, data bits, parity, stop bits,
    ''' handshake, RTS and DTR, for example "COM3,9600,8,None,One,None,True,False"; on failure it is
    ''' empty.
    ''' </summary>
    Public Event EvntFoundRadio(ByVal _found As Boolean, ByVal parms As String)
    Public RadioType As String = ""
    Public CivAddress As String = ""

    ''' <summary>
    ''' Closing while a search runs requests cancellation, then pumps messages and polls once a
    ''' second until the worker stops. The worker only checks for cancellation between ports and
    ''' between baud rates, so this can wait for a probe in progress to finish.
    ''' </summary>
    Private Sub frmFindRadio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If FindRadio.IsBusy Then
            If Not FindRadio.CancellationPending Then
                Try
                    FindRadio.CancelAsync()
                    While FindRadio.IsBusy
                        TextBox1.AppendText("Canceling..." & vbCrLf)
                        Application.DoEvents()
                        Threading.Thread.Sleep(1000)
                    End While
                Catch
                End Try
            End If
        End If
    End Sub

    Private Sub frmFindRadio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbPower.SelectedItem = "None"
        SetControls()
    End Sub

    Private Sub SetControls()

        ' Select Case True runs only the first branch whose test is true, so a name containing
        ' "ken" never reaches the later tests. The "FT" test is case-sensitive, unlike the others.
        Select Case (True)
            Case RadioType.ToLower.Contains("ken")
                chkDisableHandShake.Enabled = True
                chkDisableRTS.Enabled = False
                Panel1.Enabled = False
            Case RadioType.Contains("FT")
                chkDisableHandShake.Enabled = False
                chkDisableRTS.Enabled = True
                Panel1.Enabled = False
            Case RadioType.ToLower.Contains("flex"), RadioType.ToLower.Contains("sdr")
                chkDisableHandShake.Enabled = False
                chkDisableRTS.Enabled = False
                Panel1.Enabled = False
            Case Else
                chkDisableHandShake.Enabled = False
                chkDisableRTS.Enabled = False
                Panel1.Enabled = True
        End Select

        ' An option counts only while its checkbox is enabled, so a box left checked from another
        ' model is ignored. Checking an enabled override also enables Panel1.
        If chkDisableHandShake.Checked And chkDisableHandShake.Enabled Then
            Panel1.Enabled = True
            DisableKenwoodHandshake = chkDisableHandShake.Checked
        Else
            DisableKenwoodHandshake = False
        End If

        If chkDisableRTS.Checked And chkDisableRTS.Enabled Then
            Panel1.Enabled = True
            DisableYaesuRTS = chkDisableRTS.Checked
        Else
            DisableYaesuRTS = False
        End If

        ' Only the items "None", "RTS" and "DTR" are handled; any other selection leaves SetRTS
        ' and SetDTR as they were.
        If cmbPower.Enabled Then
            If cmbPower.SelectedItem = "None" Then
                SetRTS = False
                SetDTR = False
            ElseIf cmbPower.SelectedItem = "RTS" Then
                SetRTS = True
                SetDTR = False
            ElseIf cmbPower.SelectedItem = "DTR" Then
                SetRTS = False
                SetDTR = True
            End If
        Else
            SetRTS = False
            SetDTR = False
        End If

    End Sub

    ''' <summary>
    ''' Pumps pending messages on every text change so appended progress lines are painted during
    ''' the search.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Application.DoEvents()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FindRadio_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles FindRadio.DoWork
        Dim portNumber As Integer
        Dim Port As New System.IO.Ports.SerialPort
        Dim Rates As Integer() = New Integer() {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200}
        ' Sorts ports by the number after the first three characters, so "COM2" (key 2) comes
        ' before "COM10" (key 10) instead of after it as in plain string order. Names of three
        ' characters or fewer, or with a non-numeric suffix, get key 0 and sort first.
        Dim PortNames As String() = IO.Ports.SerialPort.GetPortNames.OrderBy(Function(g As String) IIf(g.Length > 3 AndAlso Integer.TryParse(g.Substring(3), portNumber), portNumber, 0)).ToArray
        Application.DoEvents()

        Try
            For p As Integer = 0 To PortNames.Length - 1
                ' Cancellation is checked before each port; the port left open from the previous
                ' pass is closed before leaving.
                If FindRadio.CancellationPending Then
                    Try
                        If Port IsNot Nothing Then
                            If Port.IsOpen Then
                                Port.Close()
                            End If
                        End If
                    Catch
                    End Try
                    Exit Sub
                End If

                With Port
                    .PortName = PortNames(p)
                    .ReadTimeout = 1000
                    .WriteTimeout = 1000
                    .Parity = IO.Ports.Parity.None
                    .StopBits = IO.Ports.StopBits.One
                    .Encoding = System.Text.Encoding.ASCII
                    .DiscardNull = False
                    .Handshake = IO.Ports.Handshake.None
                    .RtsEnable = False
                    .DtrEnable = False

                    ' Models containing "ken" use RequestToSend handshaking unless the user
                    ' disabled it; all others use none.
                    If RadioType.ToLower.Contains("ken") Then
                        If DisableKenwoodHandshake Then
                            .Handshake = IO.Ports.Handshake.None
                        Else
                            .Handshake = IO.Ports.Handshake.RequestToSend
                        End If
                    Else
                        .Handshake = IO.Ports.Handshake.None
                    End If

                    If RadioType.ToLower.Contains("ft-") Then
                        If DisableYaesuRTS Then
                            .RtsEnable = False
                        Else
                            .RtsEnable = True
                        End If
                    End If

                    ' SerialPort throws when RtsEnable is set while Handshake is RequestToSend,
                    ' and an RTS line already raised for an "ft-" model must not be lowered. The
                    ' power-line choice is therefore applied only when neither holds.
                    If .Handshake <> IO.Ports.Handshake.RequestToSend AndAlso Not .RtsEnable Then
                        .RtsEnable = SetRTS
                        .DtrEnable = SetDTR
                    End If

                End With

                ' A port that fails to open is reported and skipped, and the search moves on to
                ' the next port.
                Try
                    If Not Port.IsOpen Then Port.Open()
                Catch ex As Exception
                    SynchronizeInvoke.ChangeTextAppend(TextBox1, Port.PortName & " " & ex.Message & vbCrLf & "Probably in use by another program.")
                    Threading.Thread.Sleep(100)
                    Continue For
                End Try

                For i As Integer = 0 To Rates.Length - 1
                    If FindRadio.CancellationPending Then
                        If Port IsNot Nothing Then
                            If Port.IsOpen Then
                                Port.Close()
                            End If
                        End If
                        Exit Sub
                    End If
                    SynchronizeInvoke.ChangeTextAppend(TextBox1, "Searching for " & RadioType & " on " & Port.PortName & "  Baud Rate : " & Rates(i).ToString)
                    ' Each speed is tried in ascending order: after the rate changes, the code
                    ' waits, discards buffered input and waits again so stale bytes from the last
                    ' rate are not taken as a reply.
                    With Port
                        .BaudRate = Rates(i)
                        Threading.Thread.Sleep(100)
                        .ReadExisting()
                        Threading.Thread.Sleep(300)
                        If ReadFrequency(Port, RadioType) Then
                            SynchronizeInvoke.ChangeTextAppend(TextBox1, RadioType & " found on " & Port.PortName & " at " & .BaudRate.ToString & " baud")
                            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                            ' The port is closed before the event is raised; the event string is
                            ' then built from the property values the port still holds.
                            If Port IsNot Nothing Then
                                If Port.IsOpen Then
                                    Port.Close()
                                End If
                            End If
                            If FindRadio.CancellationPending Then
                                SynchronizeInvoke.ChangeTextAppend(TextBox1, "Canceled")
                            Else
                                MsgBox(RadioType & " found on " & PortNames(p) & " at " & Rates(i).ToString & " Baud" & ControlChars.Cr & ControlChars.Cr & "Click 'Apply' to save and finalize settings.", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
                                RaiseEvent EvntFoundRadio(True, Port.PortName & "," & Port.BaudRate.ToString & "," & Port.DataBits.ToString & "," & Port.Parity.ToString & "," & Port.StopBits.ToString & "," & Port.Handshake.ToString & "," & Port.RtsEnable.ToString & "," & Port.DtrEnable.ToString)
                            End If
                            ' Returning here skips the failure message and the final
                            ' EvntFoundRadio(False) call. If cancellation arrived during the
                            ' probe, no event is raised at all.
                            Exit Sub
                        End If
                    End With

                Next
                If Port IsNot Nothing Then
                    If Port.IsOpen Then
                        Port.Close()
                    End If
                End If
            Next p
            ' Reached only after every port and rate has been tried without a match.
            SynchronizeInvoke.ChangeTextAppend(TextBox1, "Radio not found.")
            MsgBox("Unable to find radio. Check serial cable to radio." & ControlChars.Cr & ControlChars.Cr & "Kenwood radios not in Memory mode.", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, Application.ProductName)
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
        Catch ex As Exception
            MsgBox("Unexpected error: " & ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
        If Port IsNot Nothing Then
            If Port.IsOpen Then
                Port.Close()
            End If
        End If
        ' The failure event is raised after a full search, after an unexpected error, and also
        ' after a cancel detected between ports or rates, since those paths return before this
        ' line.
        RaiseEvent EvntFoundRadio(False, "")
    End Sub

    ''' <summary>
    ''' Returns True only when the reply has the shape expected for the model family. Every write
    ''' error is swallowed, so a dead port shows up as a read timeout (ReadTimeout is 1000 ms) or a
    ''' short read, and either gives False.
    ''' </summary>
    Private Function ReadFrequency(ByRef Port As System.IO.Ports.SerialPort, ByVal RadioModel As String) As Boolean

        Select Case (True)
            Case RadioModel.ToLower.Contains("elecraft"),
                 RadioModel.ToLower.Contains("ft-101"),
                 RadioModel.ToLower.Contains("ft-10"),
                 RadioModel.ToLower.Contains("ft-450"),
                 RadioModel.ToLower.Contains("ft-710"),
                 RadioModel.ToLower.Contains("ft-950"),
                 RadioModel.ToLower.Contains("ft-891"),
                 RadioModel.ToLower.Contains("ft-991"),
                 RadioModel.ToLower.Contains("ft-2000"),
                 RadioModel.ToLower.Contains("ft-1200"),
                 RadioModel.ToLower.Contains("ft-3000"),
                 RadioModel.ToLower.Contains("ft-5000"),
                 RadioModel.ToLower.Contains("ft-9000"),
                 RadioModel.ToLower.Contains("elecraft"),
                 RadioModel.ToLower.Contains("ken"),
                 RadioModel.ToLower.Contains("smart")
                Dim reply As String = ""
                Try
                    ' Each command is sent twice and the answers are drained after short waits, so
                    ' the later ReadTo sees only the reply to the "FA;" query.
                    Port.Write("AI0;AI0;")
                    Threading.Thread.Sleep(200)
                    Port.ReadExisting()
                    Threading.Thread.Sleep(200)
                    Port.ReadExisting()
                    Port.Write("FA;FA;")
                Catch ex As Exception
                End Try
                Try
                    ' ReadTo returns the text before the first ";" without the ";" itself, or
                    ' throws on timeout. A reply such as "FA00014074000" passes; one containing
                    ' "?" or of two characters or fewer fails.
                    reply = Port.ReadTo(";")
                Catch ex As Exception
                    Return False
                End Try
                Return (reply.Contains("FA") And Not reply.Contains("?") And reply.Length > 2)
            Case RadioModel.ToLower.Contains("ic")
                Dim buf(5) As Byte
                buf(0) = &HFE
                buf(1) = &HFE
                buf(2) = &H6E ' radio civ address
                buf(3) = &HE0 'controllers civ address
                buf(4) = &H3
                buf(5) = &HFD
                ' CivAddress is parsed as hexadecimal, so "94" gives &H94 and replaces the default
                ' at index 2. This parse is outside any Try here, so an empty or non-hex address
                ' throws to the caller.
                buf(2) = Convert.ToByte(CivAddress, 16)
                Port.ReadExisting()
                Try
                    Port.Write(buf, 0, buf.Length)
                Catch ex As Exception

                End Try
                Threading.Thread.Sleep(1000)
                Try
                    ReDim buf(15)
                    ' After a one-second wait a single Read must return exactly 15 bytes; a
                    ' partial or longer reply still in transit counts as no radio.
                    Return (Port.Read(buf, 0, 15) = 15)
                Catch ex As Exception
                    Return False
                End Try
            Case RadioModel.ToLower.Contains("ft-857"), RadioModel.ToLower.Contains("ft-897")
                ' A five-byte command with only the last byte set. Success needs a five-byte reply
                ' whose first three bytes are non-zero, which rules out a line that only returns
                ' zeros.
                Dim buf(4) As Byte
                buf(4) = &H3
                Port.ReadExisting()
                Try
                    Port.Write(buf, 0, buf.Length)
                Catch ex As Exception
                End Try
                Threading.Thread.Sleep(1000)
                Try
                    ReDim buf(5)
                    Return (Port.Read(buf, 0, 5) = 5 AndAlso CInt(buf(0)) <> 0 AndAlso CInt(buf(1)) <> 0 AndAlso CInt(buf(2)) <> 0)
                Catch ex As Exception
                    Return False
                End Try
            ' Same check as the branch above, but the command's last byte differs.
            Case RadioModel.ToLower.Contains("ft-920"), RadioModel.ToLower.Contains("ft-1000")
                Port.ReadExisting()
                Dim buf(4) As Byte
                buf(4) = &HA
                Try
                    Port.Write(buf, 0, buf.Length)
                Catch ex As Exception
                End Try
                Threading.Thread.Sleep(1000)
                Try
                    ReDim buf(5)
                    Return (Port.Read(buf, 0, 5) = 5 AndAlso CInt(buf(0)) <> 0 AndAlso CInt(buf(1)) <> 0 AndAlso CInt(buf(2)) <> 0)
                Catch ex As Exception
                    Return False
                End Try
            Case RadioModel.ToLower.Contains("flex")
                Port.ReadExisting()
                Dim reply As String = ""
                Try
                    ' Success needs a reply before the first ";" that contains "ZZFA" and is
                    ' longer than four characters, so a bare echo of "ZZFA" fails.
                    Port.Write("ZZFA;ZZFA;")
                Catch ex As Exception
                End Try
                Try
                    reply = Port.ReadTo(";")
                Catch ex As Exception
                End Try
                ' Read errors leave reply empty, which fails the test.
                Return (reply.Contains("ZZFA") AndAlso reply.Length > 4)
            ' Model strings matching no branch are never found; the search tries every port and
            ' rate and then reports failure.
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Starts the search only when none is running, so repeated clicks do not start a second
    ''' worker.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            If Not FindRadio.IsBusy Then
                FindRadio.RunWorkerAsync()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkDisableHandShake_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisableHandShake.CheckedChanged
        SetControls()
    End Sub

    Private Sub chkDisableRTS_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisableRTS.CheckedChanged
        SetControls()
    End Sub

    ''' <summary>
    ''' Closes the form after every search outcome; if the form is already closing, FormClosing's
    ''' wait loop is what let the worker finish.
    ''' </summary>
    Private Sub FindRadio_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles FindRadio.RunWorkerCompleted
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-derives SetRTS and SetDTR from the new selection; the worker reads them for each port, so
    ''' a change during a search applies from the next port on.
    ''' </summary>
    Private Sub cmbPower_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPower.SelectedIndexChanged
        SetControls()
    End Sub
End Class
