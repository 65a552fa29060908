' Helpers for the hub's frames: the checksum, the hex display and the compare of echoed data.
Module CommFunction
    ''' <summary>
    ''' The sum of the first Length bytes, modulo 256. A frame's last byte is this Xor &amp;HA5.
    ''' </summary>
    Public Function GetCheckSum(ByVal ArrData() As Byte, ByVal Length As Integer) As Byte
        Return ArrData.Take(Length).Sum(Function(b) CInt(b)) And 255
    End Function

    ''' <summary>
    ''' The first Length bytes as two-digit upper-case hex, separated by spaces.
    ''' </summary>
    Public Function HexArrToStr(ByVal ArrData() As Byte, ByVal Length As Integer) As String
        Return String.Join(" ", ArrData.Take(Length).Select(Function(b) b.ToString("X2")))
    End Function

    Public Function IsArrayEquals(ByVal ArrData1() As Byte, ByVal ArrData2() As Byte) As Boolean
        Return ArrData1.SequenceEqual(ArrData2)
    End Function
End Module
