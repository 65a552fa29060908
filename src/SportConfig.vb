' Holds one port's serial choices as four list positions in gArrData. GetData copies the current
' selections into it, and SetData pushes stored positions back into the lists. Load sets the group
' title and default selections first.
Public Class SportConfig
    Public Event DataChangeed()
    Private _gSportIndex As Byte
    Private _gPortMode As Byte
    Public gArrData(0 To 3) As Byte
    Public Property gSportIndex() As Byte
        Get
            Return _gSportIndex
        End Get
        Set(ByVal value As Byte)
            _gSportIndex = value
        End Set
    End Property
    Public Property gPortMode() As Byte
        Get
            Return _gPortMode
        End Get
        Set(ByVal value As Byte)
            _gPortMode = value
        End Set
    End Property
    Private Sub SportConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' gSportIndex must be set before the control loads, because the title is built only here.
        GBName.Text = "485端口 " & gSportIndex.ToString() & " 配置"
        ' Index 5 is "9600" in the baud list.
        CBBaud.SelectedIndex = 5
        CBStopBit.SelectedIndex = 0
        CBDataBit.SelectedIndex = 0
        CBCheckBit.SelectedIndex = 0
    End Sub
    Public Sub GetData()
        Array.Clear(gArrData, 0, gArrData.Length)
        ' The bytes hold list positions, not values: byte 3 is baud, 0 data bits, 1 stop bits and
        ' 2 parity, so 9600/8Bits/1Bit/无 gives {0,0,0,5}.
        gArrData(3) = CBBaud.SelectedIndex
        gArrData(0) = CBDataBit.SelectedIndex
        gArrData(1) = CBStopBit.SelectedIndex
        gArrData(2) = CBCheckBit.SelectedIndex
        ' Any parity choice forces data bits to index 1, "9Bits", so odd parity gives {1,0,1,5}.
        If (gArrData(2) > 0) Then
            gArrData(0) = 1
        End If
    End Sub
    Public Sub SetData()
        ' Each byte must be a valid position in its list.
        CBBaud.SelectedIndex = gArrData(3)
        CBDataBit.SelectedIndex = gArrData(0)
        CBStopBit.SelectedIndex = gArrData(1)
        CBCheckBit.SelectedIndex = gArrData(2)
    End Sub
End Class
