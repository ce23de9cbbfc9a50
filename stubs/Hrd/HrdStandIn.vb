' Stand-in for the HRD program's IP server, which src/HRD.vb talks to on localhost:7809 to key
' the radio. It listens on 127.0.0.1:7809 and answers the commands HRD.vb sends: get context,
' get id, get radio, get buttons, get button-select <b>, set button-select <b> <n>. It keeps
' the buttons' states and prints each change of the transmit state.
' Each frame: a little-endian uint32 length, the bytes CD AB 34 12 34 12 CD AB, 4 zero bytes,
' then the text in UTF-16LE ending in a zero character.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module HrdStandIn
    Private ReadOnly Buttons As New Dictionary(Of String, String) From {{"TX", "0"}, {"TX~Data", "0"}, {"MOX", "0"}}
    Private ReadOnly Magic As Byte() = {&HCD, &HAB, &H34, &H12, &H34, &H12, &HCD, &HAB}

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, 7809)
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Console.WriteLine("HRD stand-in listening on 127.0.0.1:7809")
        While True
            Dim client = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() Serve(client)) With {.IsBackground = True}
            t.Start()
        End While
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            While True
                Dim head = ReadExactly(stream, 4)
                If head Is Nothing Then Exit While
                Dim rest = ReadExactly(stream, BitConverter.ToInt32(head, 0) - 4)
                If rest Is Nothing Then Exit While
                Dim command = Encoding.Unicode.GetString(rest, 12, ((rest.Length - 12) \ 2) * 2).TrimEnd(ChrW(0))
                Dim reply = Encoding.Unicode.GetBytes(Answer(command) & ChrW(0) & ChrW(0))
                Dim frame(16 + reply.Length - 1) As Byte
                BitConverter.GetBytes(frame.Length).CopyTo(frame, 0)
                Magic.CopyTo(frame, 4)
                reply.CopyTo(frame, 16)
                stream.Write(frame, 0, frame.Length)
            End While
        End Using
    End Sub

    Private Function ReadExactly(ByVal stream As NetworkStream, ByVal count As Integer) As Byte()
        If count < 0 Then Return Nothing
        Dim data(count - 1) As Byte
        Dim got = 0
        While got < count
            Dim n = stream.Read(data, got, count - got)
            If n = 0 Then Return Nothing
            got += n
        End While
        Return data
    End Function

    ' Commands to the radio come as "[context] command".
    Private Function Answer(ByVal command As String) As String
        If command.StartsWith("[") Then command = command.Substring(command.IndexOf("]"c) + 1).Trim()
        Dim words = command.Split(" "c)
        SyncLock Buttons
            Select Case True
                Case command = "get context" : Return "1"
                Case command = "get id" : Return "HRD stand-in"
                Case command = "get radio" : Return "IC-7300"
                Case command = "get buttons" : Return String.Join(",", Buttons.Keys).Replace("~", " ")
                Case command.StartsWith("get button-select ") AndAlso words.Length = 3 AndAlso Buttons.ContainsKey(words(2))
                    Return Buttons(words(2))
                Case command.StartsWith("set button-select ") AndAlso words.Length = 4 AndAlso Buttons.ContainsKey(words(2))
                    Dim state = If(words(3) = "1", "1", "0")
                    If Buttons(words(2)) <> state Then Console.WriteLine("{0:HH:mm:ss.fff} {1} {2}", DateTime.Now, words(2).Replace("~", " "), If(state = "1", "transmit", "receive"))
                    Buttons(words(2)) = state
                    Return "OK"
                Case Else : Return "Unknown command"
            End Select
        End SyncLock
    End Function
End Module
