Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.DirectX.DirectSound

' Keying the radio, sensing its transmit, and the CW identifier.
Partial Public Class frmMain

#Region "Ports"
    ''' <summary>The serial port names, sorted by their number.</summary>
    Public Function GetOrderedPortNames() As String()
        Return SerialPort.GetPortNames().OrderBy(Function(p) Val(New String(p.Where(AddressOf Char.IsDigit).ToArray()))).ThenBy(Function(p) p).ToArray()
    End Function

    ''' <summary>
    ''' Opens the ports the settings name (or the link to HRD), unless serial ports are disabled,
    ''' and starts the thread that watches the space bar flag and polls the lines.
    ''' </summary>
    Public Sub OpenPorts()
        ClosePorts()
        GetThreadVars()
        If Not CommPortDisabled Then
            If SignalToRadio.Contains("HRD") Then
                HadHRDConection = OpenHRDport()
            Else
                OpenPort(PttPort, GetSetting(CurrentPreset, "SerialPort", "cmbPrimaryPort", ""), True)
            End If
            If UseSecondPort Then OpenPort(SignalPort, GetSetting(CurrentPreset, "SerialPort", "cmbSecondPort", ""), False)
            If CBool(GetSetting(CurrentPreset, "SerialPort", "chkUseCATPort", "False")) AndAlso OpenPort(CatPort, GetSetting(CurrentPreset, "SerialPort", "cmbCatPort", ""), True) Then
                AddHandler CatPort.PinChanged, AddressOf CatPort_PinChanged
                PinChangedAttatched = True
                CatIsPolling = True
                PollCatPortThread = New Thread(AddressOf PollCatPort) With {.IsBackground = True,
                    .Priority = CType(CInt(GetSetting(CurrentPreset, "SerialPort", "cmbCATPriority", "2")), ThreadPriority)}
                PollCatPortThread.Start()
            End If
        End If
        TxRxThreadisRunning = True
        TxRxThread = New Thread(AddressOf TxRxPoll) With {.IsBackground = True}
        TxRxThread.Start()
    End Sub

    ' Opens a port with the primary port's line settings; withRadio also holds the interface power
    ' lines high. False when it cannot be opened.
    Private Function OpenPort(ByVal port As SerialPort, ByVal name As String, ByVal withRadio As Boolean) As Boolean
        If name = "" Then Return False
        Try
            SyncLock SerialPortLock
                port.PortName = name
                port.BaudRate = CInt(GetSetting(CurrentPreset, "SerialPort", "cmbBaudrate", "9600"))
                port.DataBits = CInt(GetSetting(CurrentPreset, "SerialPort", "cmbDataBits", "8"))
                port.Parity = CType(CInt(GetSetting(CurrentPreset, "SerialPort", "cmbParity", "0")), Parity)
                port.StopBits = CType(Array.IndexOf({"", "1", "2", "1.5"}, GetSetting(CurrentPreset, "SerialPort", "cmbStopBits", "1")), StopBits)
                port.Handshake = If(withRadio AndAlso GetSetting(CurrentPreset, "SerialPort", "cmbFlow", "0") = "1", IO.Ports.Handshake.RequestToSend, IO.Ports.Handshake.None)
                port.ReadTimeout = 500
                port.Open()
                Dim power = If(withRadio, CInt(GetSetting(CurrentPreset, "SerialPort", "cmbInterfacePower", "0")), 0)
                If port.Handshake = IO.Ports.Handshake.None Then port.RtsEnable = (power = 1 Or power = 3)
                port.DtrEnable = (power = 2 Or power = 3)
            End SyncLock
            Return True
        Catch ex As Exception
            MsgBox("Unable to open serial port " & name & "." & vbCr & vbCr & ex.Message, MsgBoxStyle.Information, Application.ProductName)
            Return False
        End Try
    End Function

    Public Sub ClosePorts()
        TxRxThreadisRunning = False
        CatIsPolling = False
        For Each t In {TxRxThread, PollCatPortThread}
            If t IsNot Nothing AndAlso t.IsAlive Then t.Join(2000)
        Next
        CloseHrdPort()
        SyncLock SerialPortLock
            If PinChangedAttatched Then RemoveHandler CatPort.PinChanged, AddressOf CatPort_PinChanged
            PinChangedAttatched = False
            For Each port In {PttPort, SignalPort, CatPort}
                Try
                    If port.IsOpen Then port.Close()
                Catch ex As Exception
                End Try
            Next
        End SyncLock
    End Sub
#End Region

#Region "Keying"
    ''' <summary>
    ''' Keys (True) or unkeys the radio by the chosen signal, waits PttDelay before the transmit
    ''' audio (or PttHang before unkeying), then in Tx / Rx switches the processing; the other
    ''' modes keep theirs.
    ''' </summary>
    Public Sub SetXcvrTxRx(ByVal tx As Boolean)
        If InvokeRequired Then
            Invoke(New Action(Of Boolean)(AddressOf SetXcvrTxRx), tx)
            Exit Sub
        End If
        If tx Then
            If Not IdBeingSent Then TXBeforeId = True
            KeyRadio(True)
            If PttDelayAllModes OrElse Not EqInTx Then Thread.Sleep(PttDelay)
        Else
            Thread.Sleep(PttHang)
            KeyRadio(False)
        End If
        If EqMode = 1 Then SwitchEq(tx)
    End Sub

    ' The processing to transmit or to receive. SetEqTx leaves the transmit output muted in
    ' Tx / Rx, where keying opens it.
    Private Sub SwitchEq(ByVal tx As Boolean)
        If Not tx Then SetEqRx() : Exit Sub
        SetEqTx()
        If EqMode = 1 AndAlso dsb IsNot Nothing Then dsb.Volume = 0
    End Sub

    Private Sub KeyRadio(ByVal tx As Boolean)
        If Not CommPortDisabled Then
            SyncLock SerialPortLock
                Try
                    If SignalToRadio.Contains("HRD") Then
                        SetHrdTx(tx)
                    ElseIf UseCatCommands Then
                        If PttPort.IsOpen Then
                            Dim command = CatKeyCommand(SignalToRadio, IcomCivAddress, tx)
                            PttPort.Write(command, 0, command.Length)
                        End If
                    ElseIf PttPort.IsOpen Then
                        SetLines(PttPort, SignalToRadio, tx)
                    End If
                    If UseSecondPort AndAlso SignalPort.IsOpen Then SetLines(SignalPort, SecondSignalTo, tx)
                Catch ex As Exception
                End Try
            End SyncLock
        End If
        RadioInTx = tx
        CivInTransmit = tx And UseCatCommands
        If tx Then _TxOnTime = Now
    End Sub

    ' Raises or drops RTS and/or DTR as the signal's name says ("RTS - PWR" keys by RTS).
    Private Sub SetLines(ByVal port As SerialPort, ByVal signal As String, ByVal tx As Boolean)
        If signal.Contains("RTS") AndAlso port.Handshake = IO.Ports.Handshake.None Then port.RtsEnable = tx
        If signal.Contains("DTR") Then port.DtrEnable = tx
    End Sub

    ''' <summary>
    ''' The CAT command that keys (or unkeys) a radio of the family the signal names: Icom CI-V
    ''' FE FE addr E0 1C 00 01/00 FD; Yaesu FT-857/897 five bytes with 08/88, FT-920/1000 with 0F;
    ''' Flex PowerSDR ZZTX1;/ZZTX0;, the other Yaesu TX1;/TX0;, Kenwood, Elecraft and SmartSDR TX;/RX;.
    ''' </summary>
    Public Function CatKeyCommand(ByVal signal As String, ByVal civAddress As Byte, ByVal tx As Boolean) As Byte()
        Dim name = signal.ToLower
        Select Case True
            Case name.Contains("ic")
                Return {&HFE, &HFE, civAddress, &HE0, &H1C, 0, CByte(If(tx, 1, 0)), &HFD}
            Case name.Contains("ft-857")
                Return {0, 0, 0, 0, CByte(If(tx, &H8, &H88))}
            Case name.Contains("ft-920"), name.Contains("ft-1000")
                Return {0, 0, 0, CByte(If(tx, 1, 0)), &HF}
            Case name.Contains("flex") AndAlso Not name.Contains("smart")
                Return System.Text.Encoding.ASCII.GetBytes(If(tx, "ZZTX1;", "ZZTX0;"))
            Case name.Contains("ft-")
                Return System.Text.Encoding.ASCII.GetBytes(If(tx, "TX1;", "TX0;"))
            Case Else
                Return System.Text.Encoding.ASCII.GetBytes(If(tx, "TX;", "RX;"))
        End Select
    End Function
#End Region

#Region "Sensing"
    ' Whether a line named by "CTS", "DSR" or "CTS or DSR" is up; with RTSCTSame the CTS that
    ' echoes our own RTS is not the radio's.
    Private Function LineUp(ByVal port As SerialPort, ByVal signal As String) As Boolean
        If Not port.IsOpen Then Return False
        Dim cts = port.CtsHolding AndAlso Not (CtsSameTime AndAlso RadioInTx AndAlso port.RtsEnable)
        Return (signal.Contains("CTS") AndAlso cts) OrElse (signal.Contains("DSR") AndAlso port.DsrHolding)
    End Function

    Private Sub PttPort_PinChanged(ByVal sender As Object, ByVal e As SerialPinChangedEventArgs) Handles PttPort.PinChanged, SignalPort.PinChanged
        SenseLines()
    End Sub

    Private Sub CatPort_PinChanged(ByVal sender As Object, ByVal e As SerialPinChangedEventArgs)
        _lastPinActivity = Now
        SenseLines()
    End Sub

    ' The radio's, the foot switch's or the CAT program's transmit request, from the lines.
    Private Sub SenseLines()
        Try
            Dim tx = LineUp(PttPort, SignalFromRadio) OrElse (UseSecondPort AndAlso LineUp(SignalPort, SecondSignalFrom))
            ' The CAT program's RTS and DTR reach this end of the pair as CTS and DSR.
            Dim catSignal = CatSignalFrom.Replace("RTS", "CTS").Replace("DTR", "DSR") & If(CBool(GetSetting(CurrentPreset, "SerialPort", "ListenDtr", "False")), " DSR", "")
            If PinChangedAttatched Then tx = tx OrElse LineUp(CatPort, catSignal)
            If tx <> _lastTX Then BeginInvoke(New Action(Of Boolean)(AddressOf RadioTransmits), tx)
            _lastTX = tx
        Catch ex As Exception
        End Try
    End Sub

    ' The radio went into (or out of) transmit by itself: the processing follows, and the
    ' identifier learns of the transmission.
    Private Sub RadioTransmits(ByVal tx As Boolean)
        If tx Then
            _TxOnTime = Now
            TXBeforeId = True
        Else
            TimeIDOver = Now
        End If
        If UseCatKeying AndAlso PinChangedAttatched Then
            KeyRadio(tx)
        End If
        If EqMode = 1 Then SwitchEq(tx)
    End Sub

    ' Every polling time: the space bar flag keys the radio, and the lines are read.
    Private Sub TxRxPoll()
        While TxRxThreadisRunning
            Thread.Sleep(CInt(GetSetting(CurrentPreset, "SerialPort", "cmbPollingTime", "100")))
            If SpaceBarPressed AndAlso Not RadioInTx AndAlso Not isClosing Then SetXcvrTxRx(True)
            SenseLines()
        End While
    End Sub

    ' Relays the external CAT program's commands to the radio and the radio's answers back; a
    ' keying command of the CAT program's radio switches the processing as the lines do.
    Private Sub PollCatPort()
        Dim latin = System.Text.Encoding.GetEncoding(28591)
        While CatIsPolling
            Thread.Sleep(CatWaitTime)
            Try
                SyncLock SerialPortLock
                    If CatPort.IsOpen AndAlso CatPort.BytesToRead > 0 AndAlso PttPort.IsOpen Then
                        Dim request(CatPort.BytesToRead - 1) As Byte
                        CatPort.Read(request, 0, request.Length)
                        PttPort.Write(request, 0, request.Length)
                        Thread.Sleep(CatWaitTime)
                        Dim answer(PttPort.BytesToRead - 1) As Byte
                        PttPort.Read(answer, 0, answer.Length)
                        CatPort.Write(answer, 0, answer.Length)
                        Dim text = latin.GetString(request)
                        Dim byCommand = Not (CatSignalFrom.Contains("RTS") OrElse CatSignalFrom.Contains("DTR"))
                        For Each tx In If(byCommand, {True, False}, {})
                            If text.Contains(latin.GetString(CatKeyCommand(CatSignalFrom, IcomCatCivAddress, tx))) Then BeginInvoke(New Action(Of Boolean)(AddressOf RadioTransmits), tx)
                        Next
                    End If
                End SyncLock
            Catch ex As Exception
            End Try
        End While
    End Sub
#End Region

#Region "CW identifier"
    Private CwFeeder As Thread

    Private Sub StartCwIdentifier()
        CwHelper.MyCWStartStop = AddressOf CwStartStop
        CwHelper.InitCw(True)
        IdTimer = New System.Timers.Timer(1000)
        AddHandler IdTimer.Elapsed, Sub() If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf IdTick))
        IdTimer.Start()
    End Sub

    Private Function CanSendId() As Boolean
        Return Not CommPortDisabled AndAlso CwKeyMode <> 4
    End Function

    ''' <summary>
    ''' Starts the identifier's audio (keying the radio) or stops it. The feeder thread writes
    ''' successive cwgen blocks into CwDsb while the identifier sends, then unkeys.
    ''' </summary>
    Private Sub CwStartStop(ByVal start As Boolean)
        If Not start OrElse CwDsb Is Nothing OrElse (CwFeeder IsNot Nothing AndAlso CwFeeder.IsAlive) Then Exit Sub
        If Not TuneSignal OrElse CBool(GetSetting(CurrentPreset, "CW", "chkTuneKeyRadio", "True")) Then SetXcvrTxRx(True)
        CwFeeder = New Thread(AddressOf FeedCw) With {.IsBackground = True}
        ' cwtx calls this before it sets the message up: the feeder starts once it has returned.
        BeginInvoke(New MethodInvoker(AddressOf CwFeeder.Start))
    End Sub

    Private Sub FeedCw()
        Dim slots = CwDsb.Caps.BufferBytes \ CAPTURESIZE
        Dim blockTime = TimeSpan.FromSeconds((CAPTURESIZE \ 4) / CDbl(GetSetting(CurrentPreset, "Devices", "SampleRate", "22050")))
        Dim block(CAPTURESIZE \ 2 - 1) As Short
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Dim written = 0
        Try
            Do
                ' Two blocks ahead of the play cursor.
                While clock.Elapsed < TimeSpan.FromTicks(blockTime.Ticks * (written - 2)) AndAlso CwHelper.IsSending()
                    Thread.Sleep(5)
                End While
                CwHelper.cwgen()
                Array.Copy(CwBuffer, block, block.Length)
                CwDsb.Write((written Mod slots) * CAPTURESIZE, block, LockFlag.None)
                written += 1
                If written = 2 Then
                    CwDsb.Play(0, Microsoft.DirectX.DirectSound.BufferPlayFlags.Looping)
                    clock.Restart()
                End If
            Loop While CwHelper.IsSending() AndAlso Not isClosing
            ' What is written plays out before the key comes up.
            While clock.Elapsed < TimeSpan.FromTicks(blockTime.Ticks * written) AndAlso Not isClosing
                Thread.Sleep(5)
            End While
            CwDsb.Stop()
            CwDsb.Write(0, New Byte(CwDsb.Caps.BufferBytes - 1) {}, LockFlag.EntireBuffer)
        Catch ex As Exception
        End Try
        IdBeingSent = False
        CwHelper.LastId = Now
        TXBeforeId = False
        If Not isClosing Then SetXcvrTxRx(False)
    End Sub

    ' Sends the identifier once, unless it is being sent.
    Private Sub SendId()
        If CwHelper.IsSending() OrElse TuneSignal Then Exit Sub
        CwHelper.cwtx(True)
    End Sub

    ' Each second: the countdown on StatusClock, and the identifier sent when the mode says so.
    Private Sub IdTick()
        If Not CanSendId() Then
            StatusClock.Text = "ID Off"
            Exit Sub
        End If
        Dim left = CwHelper.IdTime - Now
        StatusClock.Text = If(left.TotalSeconds > 0, Format(Math.Floor(left.TotalMinutes), "0") & ":" & Format(left.Seconds, "00"), "0:00")
        If CwHelper.IsSending() OrElse TuneSignal Then Exit Sub
        Dim due As Boolean
        Select Case CwKeyMode
            Case 0, 3 : due = left.TotalSeconds <= 0
            Case 1 : due = TXBeforeId
            Case 2 : due = TXBeforeId AndAlso (left.TotalSeconds <= 0 OrElse (Now - CwHelper.LastId).TotalMinutes < 1)
        End Select
        ' After a transmission, or not while the radio is keyed by its own PTT.
        If due AndAlso (IdAfter OrElse WaitUntilUnkey) AndAlso (_lastTX OrElse RadioInTx) Then due = False
        If due Then SendId()
    End Sub

    Private Sub SendIDToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendIDToolStripMenuItem.Click
        SendId()
    End Sub

    ' A right click on Tune opens the identifier's settings instead.
    Private TuneRightClick As Boolean

    Private Sub StatusTune_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles StatusTune.MouseDown
        TuneRightClick = (e.Button = MouseButtons.Right)
    End Sub

    Private Sub StatusTune_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusTune.Click, TuneToolStripMenuItem.Click
        If sender Is StatusTune AndAlso TuneRightClick Then
            TuneRightClick = False
            frmSettings.TabControl1.SelectTab(1)
            frmSettings.ShowDialog(Me)
            GetThreadVars()
            Exit Sub
        End If
        If TuneSignal Then
            TuneSignal = False
            CwHelper.cwtx(False)
            CwHelper.InitCw(False)
        ElseIf Not CwHelper.IsSending() Then
            TuneSignal = True
            CwHelper.cwtx(True)
        End If
        StatusTune.BackColor = If(TuneSignal, Color.Red, SystemColors.Control)
    End Sub

    Private Sub StatusCwMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusOnTime.Click, StatusEveryXmit.Click, StatusNextXmit.Click, StatusOnTens.Click, StatusDisableCwID.Click
        CwKeyMode = Array.IndexOf({StatusOnTime, StatusEveryXmit, StatusNextXmit, StatusOnTens, StatusDisableCwID}, sender)
        SaveSetting(CurrentPreset, "Cw", "CwMode", CwKeyMode)
        CwHelper.ResetIdTime()
        ShowCwMode()
    End Sub

    Private Sub ShowCwMode()
        Dim items = {StatusOnTime, StatusEveryXmit, StatusNextXmit, StatusOnTens, StatusDisableCwID}
        For i = 0 To items.Length - 1
            items(i).Checked = (i = CwKeyMode)
        Next
        StatusIdAfterTransmit.Checked = IdAfter
    End Sub

    Private Sub StatusIdAfterTransmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusIdAfterTransmit.Click
        IdAfter = StatusIdAfterTransmit.Checked
        SaveSetting(CurrentPreset, "Cw", "chkCWAfterTransmit", IdAfter)
    End Sub

    Private Sub StatusResetID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusResetID.Click, StatusClock.Click
        CwHelper.ResetIdTime()
        IdTick()
    End Sub
#End Region
End Class
