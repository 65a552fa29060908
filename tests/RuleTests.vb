' The rules the jobs rest on: how GetConfigData packs the controls, and the command frames.
Public Class RuleTests
    <Fact>
    Public Sub GetConfigDataPacksPortsByIndexForcesNineBitsWithParityAndTimeoutHighByteFirst()
        Using form As New MainForm
            form.Show()
            form.SportConfig3.CBBaud.SelectedIndex = 8
            form.SportConfig3.CBStopBit.SelectedIndex = 1
            form.SportConfig3.CBCheckBit.SelectedIndex = 2
            form.NUDOverTicks.Value = 300
            form.GetConfigData()
            ' SportConfig3 fills bytes 8 to 11, four bytes per port in order; ports 1 and 2 keep
            ' the default {0,0,0,5}.
            Assert.Equal(New Byte() {0, 0, 0, 5, 0, 0, 0, 5, 1, 1, 2, 8}, form.Hub485ConfigData.Take(12))
            ' Bytes 28 to 31 are port 8's default, then 300 = 1 * 256 + 44 as two bytes, high byte
            ' first.
            Assert.Equal(New Byte() {0, 0, 0, 5, 1, 44}, form.Hub485ConfigData.Skip(28))
        End Using
    End Sub

    <Fact>
    Public Sub CommandFramesCarryLengthCodeDataAndChecksum()
        Dim command As New Hub485CommandClass(0)
        command.Command_Scan()
        ' 4 + &HF0 = &HF4, and &HF4 Xor &HA5 = &H51; for the read, &HF9 Xor &HA5 = &H5C.
        Assert.Equal(New Byte() {4, 0, &HF0, &H51}, command.SendByte)
        command.Command_ReadConfig()
        Assert.Equal(New Byte() {4, 0, &HF5, &H5C}, command.SendByte)
        command.Command_WriteConfig(Enumerable.Range(1, 34).Select(Function(i) CByte(i)).ToArray())
        Assert.Equal(New Byte() {38, 0, &HF4, 1, 2}, command.SendByte.Take(5))
        ' 38 + &HF4 + 595 (the sum of 1 to 34) = 877, which is &H6D modulo 256; &H6D Xor &HA5 =
        ' &HC8.
        Assert.Equal(New Byte() {33, 34, &HC8}, command.SendByte.Skip(35))
    End Sub
End Class
