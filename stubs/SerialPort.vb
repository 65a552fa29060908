' Stand-in for System.IO.Ports.SerialPort, compiled into the program only off Windows: under Mono
' the framework's port can't open a socat pseudo-terminal and never raises DataReceived. It opens
' PortName as a file (the pty is raw already), and a background reader keeps the received bytes.
' Baud rate, data bits, stop bits, parity and write timeout are only held.
Namespace Global.System.IO.Ports
    Public Class SerialPort
        Inherits ComponentModel.Component
        Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Public Property PortName As String
        Public Property BaudRate As Integer
        Public Property DataBits As Integer
        Public Property StopBits As StopBits
        Public Property Parity As Parity
        Public Property WriteTimeout As Integer
        Public Property ReceivedBytesThreshold As Integer = 1
        Private ReadStream As FileStream
        Private WriteStream As FileStream
        Private Reader As Threading.Thread
        Private ReadOnly Received As New Collections.Generic.List(Of Byte)

        Public Sub New(ByVal container As ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        ' Lists ttyS*, ttyUSB* and ttyACM* of /dev, or of the folder named by HUB485_DEV.
        Public Shared Function GetPortNames() As String()
            Dim folder As String = Environment.GetEnvironmentVariable("HUB485_DEV")
            If String.IsNullOrEmpty(folder) Then folder = "/dev"
            Dim names As New Collections.Generic.List(Of String)
            For Each pattern As String In {"ttyS*", "ttyUSB*", "ttyACM*"}
                names.AddRange(Directory.GetFiles(folder, pattern))
            Next
            Return names.ToArray()
        End Function

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return WriteStream IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock Received
                    Return Received.Count
                End SyncLock
            End Get
        End Property

        Public Sub Open()
            ReadStream = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            WriteStream = New FileStream(PortName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Reader = New Threading.Thread(AddressOf ReadLoop)
            Reader.IsBackground = True
            Reader.Start(ReadStream)
        End Sub

        Public Sub Close()
            If Not IsOpen Then Return
            ' Mono breaks the reader's blocking read when its thread is interrupted.
            Reader.Interrupt()
            ReadStream.Dispose()
            WriteStream.Dispose()
            WriteStream = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            WriteStream.Write(buffer, offset, count)
            WriteStream.Flush()
        End Sub

        Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            SyncLock Received
                count = Math.Min(count, Received.Count)
                Received.CopyTo(0, buffer, offset, count)
                Received.RemoveRange(0, count)
            End SyncLock
            Return count
        End Function

        Public Sub DiscardInBuffer()
            SyncLock Received
                Received.Clear()
            End SyncLock
        End Sub

        Private Sub ReadLoop(ByVal stream As Object)
            Dim chunk(255) As Byte
            Dim count As Integer
            Dim enough As Boolean
            Try
                Do
                    count = CType(stream, FileStream).Read(chunk, 0, chunk.Length)
                    SyncLock Received
                        For i As Integer = 0 To count - 1
                            Received.Add(chunk(i))
                        Next
                        enough = Received.Count >= ReceivedBytesThreshold
                    End SyncLock
                    If enough Then RaiseEvent DataReceived(Me, Nothing)
                Loop While count > 0
            Catch ex As Exception
                ' The port was closed or has gone.
            End Try
        End Sub
    End Class
End Namespace
