Imports System.Net.Sockets
Imports System.Threading
Imports System.Text

Module HRD
    Private client As TcpClient
    Private clientStream As NetworkStream
    Private HRDContext As String = ""
    Private HRDTxButton As String = ""
    Private HRDRadio As String = ""
    Private HRDId As String = ""
    Private HrdLock As New Object
    Public HadHRDConection As Boolean = False
    Public IgnoreHrdPolling As Boolean = False

    Public Function OpenHRDport(Optional ByVal SurpressMessages As Boolean = False) As Boolean
        Try
            ' A second call closes any earlier socket, so only one connection to the IP Server
            ' exists at a time.
            If client IsNot Nothing Then
                client.Close()
            End If
        Catch ex As Exception
        End Try

        Try
            client = New TcpClient(AddressFamily.InterNetwork)
            ' The HRD IP Server listens on local port 7809; only IPv4 is used.
            client.Connect("localhost", 7809)
            clientStream = client.GetStream()
        Catch ex As Exception
            If Not SurpressMessages Then
                MsgBox("Unable to establish connection to HRD IP Server" & Chr(13) & Chr(13) & _
                   "Make sure HRD is running and the IP Server is running." & Chr(13) & Chr(13) & _
                   "IP Server setup is under 'Tools->IP Server' in HRD", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
            End If
            Return False
        End Try

        ' Short pause before the first command after connecting; the 75 ms pauses below space out
        ' the later commands.
        Thread.Sleep(100)

        'get context for current radio
        'some new radios have 2 levels like "D3\LP1"
        HRDContext = ""
        ' The context is sent in brackets in front of every radio command. An empty reply gives
        ' "[] ", which is 3 characters, so anything under 4 means no radio.
        HRDContext = "[" & SendAndReceiveHRD("get context") & "] "
        If HRDContext.Length < 4 Then
            'no context is an error
            If Not SurpressMessages Then
                MsgBox("Appears HRD is running, but not connected to a radio.", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
            End If
            Return False
        End If

        Thread.Sleep(75)
        HRDId = SendAndReceiveHRD("get id")
        If HRDId = "" Then
            If Not SurpressMessages Then
                MsgBox("Error obtaining a 'ID' from HRD", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
            End If
            Return False
        End If

        'get software ID
        'RCForb does not need polling
        If HRDId.ToLower.Contains("rcforb") Then
            ' This is a public flag; it is reset on every successful 'get id' so a later link to
            ' other software clears it.
            IgnoreHrdPolling = True
        Else
            IgnoreHrdPolling = False
        End If

        'get the model for connect
        Thread.Sleep(75)
        HRDRadio = SendAndReceiveHRD(HRDContext & "get radio")
        If HRDRadio = "" Then
            If Not SurpressMessages Then
                MsgBox("Unable to determime Radio Model from HRD", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
            End If
            Return False
        End If

        Thread.Sleep(75)
        'get the correct TX button to use

        Dim buffer As String = SendAndReceiveHRD(HRDContext & "get buttons")

        ' A signal setting containing "DATA" selects a data TX button. Otherwise a plain TX or MOX
        ' button is used, and "RTS" is the default.
        If GetSetting(CurrentPreset, "SerialPort", "cmbSignalTo", "RTS").ToUpper.Contains("DATA") Then

            If (Not buffer.ToUpper.Contains("TX D")) And (Not buffer.ToUpper.Contains("TXD")) And (Not buffer.ToUpper.Contains("TX ALT")) And (Not buffer.ToUpper.Contains("TX DATA")) Then
                If Not SurpressMessages Then
                    MsgBox("Unable to find a 'TX Data' button in HRD", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
                End If
                Return False
            End If

            Dim sArray As String() = buffer.Split(",")

            For i As Integer = 0 To sArray.Length - 1

                ' The first list entry matching any data spelling wins. Matching ignores case here
                ' but not in the plain TX branch.
                If sArray(i).ToUpper.Contains("TXD") Or sArray(i).ToUpper.Contains("TX D") Or sArray(i).ToUpper.Contains("TX ALT") Or sArray(i).ToUpper.Contains("TX DATA") Then
                    ' Spaces become '~' because the stored name is sent as one word after
                    ' 'button-select'.
                    HRDTxButton = Replace(sArray(i), " ", "~")
                    Exit For
                End If
            Next

        Else

            ' This pre-check also passes on entries such as "TX D", so the exact matches below can
            ' still find nothing. That is why the check after them is repeated.
            If (Not buffer.Contains("TX")) AndAlso (Not buffer.Contains("MOX")) Then
                If Not SurpressMessages Then
                    MsgBox("Unable to find a 'TX' or 'MOX' button in HRD", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
                End If
                Return False
            End If

            Dim sArray As String() = buffer.Split(",")
            HRDTxButton = ""
            For i As Integer = 0 To sArray.Length - 1
                ' Exact match only, so "TX" is preferred over "MOX", and an entry with surrounding
                ' spaces is not found.
                If sArray(i).Equals("TX") Then
                    HRDTxButton = Replace(sArray(i), " ", "~")
                    Exit For
                End If
            Next

            If HRDTxButton = "" Then
                For i As Integer = 0 To sArray.Length - 1
                    If sArray(i).Equals("MOX") Then
                        HRDTxButton = Replace(sArray(i), " ", "~")
                        Exit For
                    End If
                Next
            End If


            If HRDTxButton = "" Then
                If Not SurpressMessages Then
                    MsgBox("Unable to find a 'TX' or 'MOX' button in HRD", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
                End If
                Return False
            End If
        End If

        Return True
    End Function

    Private Function SendAndReceiveHRD(ByVal command As String) As String

        'having an intermittent race condition between the polling loop and program initiated commands
        'set flag to surpress message box and attemp to re-connect
        ' The reconnect and the exchange hold the lock, so two threads that find the link cleared
        ' do not both reconnect. SetHRDLock holds this same monitor, and a monitor can be
        ' re-entered, so the holding thread can still send.
        SyncLock HrdLock
            If HadHRDConection AndAlso (client Is Nothing Or clientStream Is Nothing) Then
                CloseHrdPort()
                If Not OpenHRDport(True) Then
                    If MsgBox("Unable to estabish connection to HRD IP Server" & Chr(13) & Chr(13) & _
                      "If you select Cancel, you'll have to restart the software or go to Serial Port Setup to re-initalize the connection to HRD", MsgBoxStyle.RetryCancel + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Application.ProductName) = MsgBoxResult.Retry Then
                        ' Retry keeps the flag set, so the next command tries again. Cancel clears it,
                        ' and later commands return "" without reconnecting.
                        HadHRDConection = True
                    Else
                        HadHRDConection = False
                    End If
                Else
                    MsgBox("Connection successful to: " & HRDId & "  " & HRDRadio, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkOnly, Application.ProductName)
                End If

            End If

            Return _sendAndReceiveHRD(command)
        End SyncLock
    End Function

    Private Function _sendAndReceiveHRD(ByVal command As String) As String
        Dim bytesToSend As Byte() = MakeHRD5Command(command)

        'write data to HRD
        Try
            If clientStream IsNot Nothing Then
                ' The buffer is one byte longer than the length in its header, so Length - 1 sends
                ' exactly that many bytes.
                clientStream.Write(bytesToSend, 0, bytesToSend.Length - 1)
                clientStream.Flush()
            Else
                Return ""
            End If
        Catch ex As NullReferenceException
            Return ""
        Catch ex As Exception
            Return ""
        End Try

        'read reply from HRD
        Dim HRDReply(8192) As Byte

        Try
            Dim counter As Integer = 0
            ' Waits at most about 2 seconds (100 sleeps of 20 ms) for the first reply bytes.
            While True
                counter = counter + 1
                If clientStream.DataAvailable Or counter > 100 Then
                    Exit While
                End If
                Thread.Sleep(20)
            End While

            ' A longer reply can come in more than one segment, so reading goes on until the length
            ' in the reply's first 4 bytes has arrived.
            If clientStream.DataAvailable Then
                Dim got As Integer = 0
                Do
                    Dim n As Integer = clientStream.Read(HRDReply, got, HRDReply.Length - 1 - got)
                    If n = 0 Then Exit Do
                    got += n
                Loop While got < 4 OrElse got < BitConverter.ToInt32(HRDReply, 0)
            End If
        Catch ex As Exception
            Return ""
        End Try


        'Extract bytes containing Unicode response
        Try
            ' Reply text starts at byte 16, after the 4-byte length, 8 magic bytes and 4 zero
            ' bytes.
            Dim ResponseLen As Integer = GetHRDResponseLength(HRDReply)
            Dim ResponseArray(ResponseLen - 1) As Byte
            Dim ri As Integer = 0
            For i As Integer = 0 To HRDReply.Length
                If i > 15 AndAlso i < (15 + ResponseLen) Then
                    ResponseArray(ri) = HRDReply(i)
                    ri = ri + 1
                End If
            Next

            ' UnicodeEncoding is UTF-16 little-endian, matching MakeHRD5Command. An empty or
            ' missing reply yields length 0 and so "".
            Return New UnicodeEncoding().GetString(ResponseArray)
        Catch ex As Exception
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Counts bytes from offset 16 up to a zero byte with zeros on both sides. For example, "OK" as
    ''' 4F 00 4B 00 00 00 gives 4. If no such run is found, it returns 0.
    ''' </summary>
    Private Function GetHRDResponseLength(ByVal buffer As Byte()) As Integer
        Dim ResponseLength As Integer = 0
        Try
            For i As Integer = 0 To buffer.Length - 1
                If i > 15 AndAlso i + 1 < buffer.Length - 1 Then
                    If buffer(i) = 0 And buffer(i - 1) = 0 And buffer(i + 1) = 0 Then
                        Return ResponseLength
                    End If
                    ResponseLength = ResponseLength + 1
                End If
            Next
        Catch ex As Exception
        End Try
        Return 0
    End Function

    Private Function MakeHRD5Command(ByVal command As String) As Byte()
        Dim encoder As New UnicodeEncoding()
        Dim commandBytes As Byte() = encoder.GetBytes(command)

        '[-- assemble the whole message from here
        ' length of message (as LONG) LH LH LH LH
        ' magic bytes CD AB 34 12 34 12 CD AB
        ' unknown function nCommand (as LONG) 00 00 00 00
        ' text of the command in UNICODE
        ' null terminator - always
        ']

        Dim j As Integer = 0
        ' For "get id" (12 UTF-16 bytes) this gives 33, and the array holds 34 bytes. Text fills
        ' bytes 16 to 27 and the rest stay zero as the terminator.
        Dim messageLength As Integer = 15 + encoder.GetByteCount(command) + 6
        Dim message As Byte() = New Byte(messageLength) {}

        Array.Copy(BitConverter.GetBytes(messageLength), 0, message, 0, 4)
        message(4) = &HCD
        message(5) = &HAB
        message(6) = &H34
        message(7) = &H12
        message(8) = &H34
        message(9) = &H12
        message(10) = &HCD
        message(11) = &HAB
        message(12) = &H0
        message(13) = &H0
        message(14) = &H0
        message(15) = &H0

        For i As Integer = 0 To message.Length
            If i > 15 Then
                If j < commandBytes.Length Then
                    message(i) = commandBytes(j)
                    j = j + 1
                End If
            End If
        Next

        Return message
    End Function

    Public Function GetHrdTx() As Boolean
        ' The reply must be "True", "False" or a number for the Boolean conversion at the return;
        ' "1" reads as on.
        Dim response As String = SendAndReceiveHRD(HRDContext & "get button-select " & HRDTxButton)

        If response = "" Then
            'Something went wrong - Close connection to set up new connection
            response = 0

            'if user screwed around with COM close connection.
            'Pressing Cancel in error dialog act as an Off-TX during CW shows up as network error
            ' CloseHrdPort closes under the lock and clears both references, which is what makes
            ' the next SendAndReceiveHRD reconnect while HadHRDConection is set.
            CloseHrdPort()
        End If

        Return response
    End Function
    Public Sub SetHrdTx(ByVal _tx As Boolean)

        Dim setTX As String = HRDContext & "set button-select " & HRDTxButton

        If _tx Then
            setTX = setTX & " 1"
        Else
            setTX = setTX & " 0"
        End If

        ' An empty reply is treated as a lost link, exactly as in GetHrdTx.
        Dim response As String = SendAndReceiveHRD(setTX)
        If response = "" Then
            'if user screwed around with COM close connection.
            'Pressing Cancel in error dialog act as an Off-TX during CW shows up as network error

            CloseHrdPort()
        End If

    End Sub

    Public Sub CloseHrdPort()
        ' Taking the lock means no exchange is mid-read when the socket closes.
        SyncLock HrdLock
            Try
                If clientStream IsNot Nothing Then
                    clientStream.Close()
                    clientStream = Nothing
                End If
            Catch ex As Exception
            End Try
            Try
                If client IsNot Nothing Then
                    client.Close()
                End If
                client = Nothing
            Catch ex As Exception
            End Try
        End SyncLock
    End Sub

    Public Sub SetHRDLock()
        ' Must be paired with ReleaseHRDLock on the same thread, because Monitor.Exit from another
        ' thread throws. While it is held, other threads' commands and CloseHrdPort wait.
        Monitor.Enter(HrdLock)
    End Sub

    Public Sub ReleaseHRDLock()
        Monitor.Exit(HrdLock)
    End Sub

    Private GRDMonButton As String = ""

End Module
