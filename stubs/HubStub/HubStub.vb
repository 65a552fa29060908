' Stand-in for the 8-port buffered RS-485 hub, a device these machines lack. Run with mono as
' HubStub.exe <its end of a socat pty pair> <12-byte ID in hex>. It answers the program's frames
' {length, address, command, data, checksum}: &HF0 with its ID, &HF3 with the single byte &HA5,
' &HF4 by keeping the 34 configuration bytes and echoing them, &HF5 with the kept bytes. Every
' checksum is the sum of the bytes before it, modulo 256, Xor &HA5; a frame whose checksum is
' wrong gets no reply.
Module HubStub
    Sub Main(ByVal args() As String)
        ' One stream each way: Mono's FileStream would send buffered read bytes again on a write.
        Dim port As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim answer As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim id() As Byte = Enumerable.Range(0, 12).Select(Function(i) Convert.ToByte(args(1).Substring(i * 2, 2), 16)).ToArray()
        ' Every port at 9600/8Bits/1Bit/无 ({0,0,0,5}), then the timeout 100, high byte first.
        Dim config(33) As Byte
        For i As Integer = 0 To 7
            config(i * 4 + 3) = 5
        Next
        config(33) = 100
        Dim frame(255) As Byte
        Do
            ReadFull(port, frame, 0, 1)
            ReadFull(port, frame, 1, frame(0) - 1)
            If frame(frame(0) - 1) <> (CheckSum(frame, frame(0) - 1) Xor &HA5) Then Continue Do
            Select Case frame(2)
                Case &HF0
                    Reply(answer, frame(1), &HF0, id)
                Case &HF3
                    Send(answer, New Byte() {&HA5})
                Case &HF4
                    Array.Copy(frame, 3, config, 0, 34)
                    Reply(answer, frame(1), &HF4, config)
                Case &HF5
                    Reply(answer, frame(1), &HF5, config)
            End Select
        Loop
    End Sub

    Private Sub ReadFull(ByVal port As FileStream, ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        Do While count > 0
            Dim n As Integer = port.Read(buffer, offset, count)
            If n = 0 Then Throw New EndOfStreamException()
            offset += n
            count -= n
        Loop
    End Sub

    Private Function CheckSum(ByVal data() As Byte, ByVal count As Integer) As Byte
        Return data.Take(count).Sum(Function(b) CInt(b)) And 255
    End Function

    Private Sub Reply(ByVal port As FileStream, ByVal address As Byte, ByVal command As Byte, ByVal data() As Byte)
        Dim answer() As Byte = New Byte() {data.Length + 4, address, command}.Concat(data).Concat(New Byte() {0}).ToArray()
        answer(answer.Length - 1) = CheckSum(answer, answer.Length - 1) Xor &HA5
        Send(port, answer)
    End Sub

    Private Sub Send(ByVal port As FileStream, ByVal answer() As Byte)
        port.Write(answer, 0, answer.Length)
        port.Flush()
    End Sub
End Module
