' Builds one command frame for the hub at the given address into SendByte: the frame length, the
' address, the command code, the data, then a checksum byte, GetCheckSum of the bytes before it
' Xor &HA5. The hub's replies have the same shape.
Public Class Hub485CommandClass
    Public SendByte() As Byte
    Private Address As Byte

    Public Sub New(ByVal addr As Byte)
        Address = addr
    End Sub

    Public Sub Command_Scan()
        MakeFrame(&HF0, New Byte() {})
    End Sub

    Public Sub Command_ResetCore()
        MakeFrame(&HF3, New Byte() {})
    End Sub

    ''' <summary>
    ''' Sends the 34 configuration bytes, so the frame is 38 bytes long.
    ''' </summary>
    Public Sub Command_WriteConfig(ByVal data() As Byte)
        MakeFrame(&HF4, data)
    End Sub

    Public Sub Command_ReadConfig()
        MakeFrame(&HF5, New Byte() {})
    End Sub

    Private Sub MakeFrame(ByVal Command As Byte, ByVal Data() As Byte)
        ReDim SendByte(Data.Length + 3)
        SendByte(0) = SendByte.Length
        SendByte(1) = Address
        SendByte(2) = Command
        Array.Copy(Data, 0, SendByte, 3, Data.Length)
        SendByte(SendByte.Length - 1) = GetCheckSum(SendByte, SendByte.Length - 1) Xor &HA5
    End Sub
End Class
