' Runs a request/reply exchange with the hub over the one serial port Sp1. Each command button
' builds a frame with Hub485CommandClass, records the command in SerialCommandType and the
' expected reply size in ReceiveLength, clears the input buffer, writes the frame and starts
' TimerOver. Sp1_DataReceived reads only once exactly ReceiveLength bytes are waiting, then hands
' them to DisMsg. DisMsg moves to the UI thread, stops the timer, checks the trailing checksum
' byte and acts on SerialCommandType. Because these two fields are shared, only one request may be
' outstanding at a time.
Public Class MainForm
    ''' <summary>
    ''' Carries a received byte array from the serial event into DisMsg.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal MyArray() As Byte) '/接收消息事件
    ''' <summary>
    ''' Holds eight ports at four bytes each (32 bytes), then the slave timeout in two bytes (32 and
    ''' 33).
    ''' </summary>
    Public Const configDATA_BUFF_SIZE As Byte = 34
    Public Hub485ConfigData(configDATA_BUFF_SIZE - 1) As Byte
    ''' <summary>
    ''' Sp1_DataReceived reads only when BytesToRead equals this value, and DisMsg uses it to find
    ''' the checksum byte at index ReceiveLength - 1.
    ''' </summary>
    Public ReceiveLength As Byte = 0                 '接收的所有数据长度
    ''' <summary>
    ''' Set by each button to &amp;HF0 scan, &amp;HF3 reset, &amp;HF4 write or &amp;HF5 read; DisMsg
    ''' and TimerOver_Tick branch on it.
    ''' </summary>
    Public SerialCommandType As Byte = 0                  '串口接收数据类型
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '扫描本机串口
        For Each sp As String In IO.Ports.SerialPort.GetPortNames()
            LBSport.Items.Add(sp)         '向listBox插入该串口名称
        Next
        If LBSport.Items.Count = 0 Then
            TBMsg.Text = "本计算机没串口!"
            BtReadConfig.Enabled = False
            BtWriteConfig.Enabled = False
            BtScanDevice.Enabled = False
        Else
            LBSport.SelectedIndex = 0
        End If
        ' Stays within the designer range of 10 to 65535, so it fits the UInt16 packed by
        ' GetConfigData.
        NUDOverTicks.Value = 100
    End Sub

    Private Sub BtDataBits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDataBits.Click
        Dim dataForm As New DataBisForm
        dataForm.ShowDialog()
    End Sub

    Private Sub TScanSport_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TScanSport.Tick
        '扫描串口
        If IO.Ports.SerialPort.GetPortNames().Length <> LBSport.Items.Count Then
            LBSport.Items.Clear()
            For Each sp As String In IO.Ports.SerialPort.GetPortNames()
                LBSport.Items.Add(sp)         '向listBox插入该串口名称
            Next
            If LBSport.Items.Count = 0 Then
                TBMsg.Text = "本计算机没串口!"
                BtReadConfig.Enabled = False
                BtWriteConfig.Enabled = False
                BtScanDevice.Enabled = False
            Else
                LBSport.SelectedIndex = 0
            End If
        End If
    End Sub

    Sub GetConfigData()
        Dim index As Byte
        Dim dd16 As UInt16
        ' Places each control by gSportIndex rather than by its order in GBSport, at offset (index
        ' - 1) * 4. For example, port 3 fills bytes 8 to 11.
        For Each sc As SportConfig In GBSport.Controls
            index = sc.gSportIndex
            index -= 1
            sc.GetData()
            Array.Copy(sc.gArrData, 0, Hub485ConfigData, index * 4, 4)
        Next
        '保存从机串口超时时间值
        dd16 = NUDOverTicks.Value
        ' Stored high byte first. For example, 300 is stored as 1 and 44, and 100 as 0 and 100.
        Hub485ConfigData(32) = (dd16 >> 8) And 255
        Hub485ConfigData(33) = dd16 And 255
    End Sub

    Private Sub BtReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtReset.Click
        Dim Obj As New Hub485CommandClass(0)
        Obj.Command_ResetCore()
        ' The reset expects a single reply byte, and TimerOver_Tick reports no missing-reply
        ' message for &HF3.
        SerialCommandType = &HF3
        Sp1.DiscardInBuffer()        '丢弃已经收到的原数据
        ReceiveLength = 1
        Sp1.ReceivedBytesThreshold = ReceiveLength
        ' The first byte of SendByte is the frame length, so it is used as the write count.
        Sp1.Write(Obj.SendByte, 0, Obj.SendByte(0))
        TimerOver.Enabled = True
        TBMsg.Text = "复位 485集线器"
    End Sub

    Private Sub BtScanDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtScanDevice.Click
        Dim Obj As New Hub485CommandClass(0)
        Obj.Command_Scan()
        SerialCommandType = &HF0
        Sp1.DiscardInBuffer()        '丢弃已经收到的原数据
        ' 16 bytes are three header bytes, the 12-byte ID read by DisMsg from offset 3, and one
        ' checksum byte.
        ReceiveLength = 16
        Sp1.ReceivedBytesThreshold = ReceiveLength
        '超时还没发完，主动丢弃缓冲区
        Sp1.Write(Obj.SendByte, 0, Obj.SendByte(0))
        TimerOver.Enabled = True
        TBMsg.Text = "发送扫描命令" & vbCrLf
    End Sub

    Private Sub BtWriteConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWriteConfig.Click
        GetConfigData()
        Dim Obj As New Hub485CommandClass(0)
        Obj.Command_WriteConfig(Hub485ConfigData)
        SerialCommandType = &HF4
        Sp1.DiscardInBuffer()        '丢弃已经收到的原数据
        ' The reply is expected to be as long as the sent frame, because DisMsg compares the 34
        ' echoed bytes with Hub485ConfigData.
        ReceiveLength = Obj.SendByte(0)
        Sp1.ReceivedBytesThreshold = Obj.SendByte(0)
        '超时还没发完，主动丢弃缓冲区
        Sp1.Write(Obj.SendByte, 0, Obj.SendByte(0))
        TimerOver.Enabled = True
        TBMsg.Text = HexArrToStr(Obj.SendByte, Obj.SendByte(0))
        TBMsg.Text = "写  485集线器 配置数据" & vbCrLf
    End Sub

    Private Sub BtReadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtReadConfig.Click

        Dim Obj As New Hub485CommandClass(0)
        Obj.Command_ReadConfig()
        SerialCommandType = &HF5
        Sp1.DiscardInBuffer()        '丢弃已经收到的原数据
        ' 38 bytes are three header bytes, the 34 configuration bytes and one checksum byte.
        ReceiveLength = 38
        Sp1.ReceivedBytesThreshold = ReceiveLength
        '超时还没发完，主动丢弃缓冲区
        Sp1.Write(Obj.SendByte, 0, Obj.SendByte(0))
        TimerOver.Enabled = True
        TBMsg.Text = "读取 485集线器 配置数据" & vbCrLf

    End Sub
 
    Private Sub BtOpenPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOpenPort.Click
        If Sp1.IsOpen = False Then
            ' The port is fixed at 38400 baud, 8 data bits, no parity and one stop bit, with a 100
            ' ms write timeout.
            Sp1.WriteTimeout = 100

            Sp1.BaudRate = 38400
            Sp1.DataBits = 8
            Sp1.StopBits = IO.Ports.StopBits.One
            Sp1.Parity = IO.Ports.Parity.None
            Try      '串口可能被拔走，打开失败
                ' PortName is set inside the Try, so an unplugged or busy port leaves the command
                ' buttons disabled.
                Sp1.PortName = LBSport.Text
                Sp1.Open()
                TBMsg.Text = LBSport.Text & "打开成功"
                BtOpenPort.Text = "点击关闭"
                LBSport.Enabled = False
                BtScanDevice.Enabled = True
                BtWriteConfig.Enabled = True
                BtReadConfig.Enabled = True
                BtReset.Enabled = True
                Sp1.DiscardInBuffer()        '丢弃已经收到的原数据
            Catch ex As Exception
                TBMsg.Text &= "打开串口错误,请选择正确的端口打开!" & vbCrLf
            End Try
        Else
            Sp1.Close()
            LBSport.Enabled = True
            BtScanDevice.Enabled = False
            BtWriteConfig.Enabled = False
            BtReadConfig.Enabled = False
            BtReset.Enabled = False
            BtOpenPort.Text = "点击打开"
            TBMsg.Text = "请选择端口打开" & vbCrLf
        End If
    End Sub

    Private Sub TimerOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOver.Tick
        ' Acts once per request, 150 ms after sending, unless DisMsg has already disabled the
        ' timer on a reply.
        TimerOver.Enabled = False
        If SerialCommandType <> &HF3 Then
            TBMsg.Text = "通信无返回.请检查通信端口和线路是否正确" & vbCrLf   '//上一个消息没返回
        End If
    End Sub
    Private Sub Sp1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Sp1.DataReceived
        Dim MyArray(254) As Byte '//收到的Byte数组，充分大
        Try
            ' Runs on the serial port's thread. If more or fewer bytes than expected are buffered,
            ' nothing is read in this call.
            If Sp1.BytesToRead = ReceiveLength Then '//缓冲区已经收到足够的数据
                If Sp1.Read(MyArray, 0, ReceiveLength) = ReceiveLength Then '//读取后发现读到的和通讯数据长度一样
                    ' Calling the delegate directly runs DisMsg on this same thread, so DisMsg
                    ' itself does the marshalling.
                    Dim d As New SetTextCallback(AddressOf DisMsg) '//
                    d.Invoke(MyArray)
                End If
            End If
        Catch ex As Exception
            ' A reply that fails while DisMsg shows it, e.g. a timeout below NUDOverTicks' minimum, is
            ' reported on the UI thread, since DisMsg has already stopped TimerOver.
            If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(Sub() TBMsg.Text &= "处理返回数据出错:" & ex.GetBaseException().Message & vbCrLf))
        End Try
    End Sub
    Private Sub DisMsg(ByVal MyArray() As Byte)
        ' True when called from the serial thread, so DisMsg calls itself again on the UI thread
        ' through Me.Invoke.
        If Me.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf DisMsg)
            Me.Invoke(d, New Object() {MyArray})
        Else
            Dim CheckSum As Byte '/校验和

            Dim ArrData As Byte()
            Dim DD16 As UInt16
            Dim ArrConfig As Byte()
            TimerOver.Enabled = False           '//定时时间已经到，串口收到数据即停止定时
            ' GetCheckSum is passed ReceiveLength - 1. The result XOR &HA5 must equal the last
            ' byte, which is index 37 for a 38-byte read reply.
            CheckSum = GetCheckSum(MyArray, ReceiveLength - 1)           '/计算收到数据的校验和

            TBMsg.Text &= vbCrLf
            ' On a mismatch, only the blank line is added to the message box.
            If MyArray(ReceiveLength - 1) = (CheckSum Xor &HA5) Then '//接收到正确的信息
                If SerialCommandType = &HF0 Then '//块命令
                    ReDim ArrData(11)           '/12字节ID号
                    Array.Copy(MyArray, 3, ArrData, 0, 12)
                    TBMsg.Text &= "扫描到 485集线器 ID=" & vbCrLf & HexArrToStr(ArrData, 12)
                ElseIf SerialCommandType = &HF5 Then

                    ReDim ArrConfig(configDATA_BUFF_SIZE - 1)
                    Array.Copy(MyArray, 3, ArrConfig, 0, configDATA_BUFF_SIZE)
                    ' Reverses the GetConfigData mapping, so port n reads bytes (n - 1) * 4 to (n
                    ' - 1) * 4 + 3.
                    For Each sc As SportConfig In GBSport.Controls
                        DD16 = sc.gSportIndex
                        DD16 -= 1
                        Array.Copy(ArrConfig, DD16 * 4, sc.gArrData, 0, 4)
                        sc.SetData()
                    Next
                    '保存从机串口超时时间值
                    DD16 = ArrConfig(32)
                    DD16 <<= 8
                    DD16 += ArrConfig(33)
                    NUDOverTicks.Value = DD16
                    TBMsg.Text &= "读取配置成功"
                ElseIf SerialCommandType = &HF4 Then
                    '比较签署和写入的是否相同
                    Dim ArrEcho(configDATA_BUFF_SIZE - 1) As Byte
                    ' The hub's echoed configuration starts after the three header bytes and must
                    ' match what was just written.
                    Array.Copy(MyArray, 3, ArrEcho, 0, configDATA_BUFF_SIZE)
                    If IsArrayEquals(ArrEcho, Hub485ConfigData) Then
                        TBMsg.Text &= "写配置成功"
                    Else
                        TBMsg.Text &= "写配置失败"
                    End If
                End If
            End If
        End If
    End Sub
End Class
