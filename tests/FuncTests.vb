''' <summary>
''' Checks Func's conversions between numbers, text, hex and bytes, its checksum, its address test
''' and its UDP port probe, each tied to a small worked value.
''' </summary>
<Collection("Ui")>
Public Class FuncTests

    <Fact>
    Public Sub NumbersTravelHighByteFirst()
        ' 132 + &H101 = 389 = &H0185, sent as 1 then 133: high byte first, with the 257 offset
        ' that AnswerLan subtracts.
        Assert.Equal(New Byte() {1, 133}, Func.GetBytes(CUShort(132 + &H101)))
        Assert.Equal(CUShort(&H291), Func.ToUInt16(New Byte() {9, 2, &H91}, 1))
        Assert.Equal("0291", Func.UShortToHex(&H291))
        Assert.Equal("01 85", Func.BytArrToHex(New Byte() {0, 1, &H85}, 1, 2, True))
    End Sub

    <Fact>
    Public Sub TextFieldsAreCutPaddedAndReadToTheFirstZero()
        Assert.Equal(New Byte() {&H52, &H43, &H33, &H33, 0, 0}, Func.GetBytes("RC33", 6))
        ' Longer text is cut to the field length; shorter text is zero-padded.
        Assert.Equal(New Byte() {&H31, &H32}, Func.GetBytes("1234", 2))
        Assert.Equal("RC33", Func.ToStr(Func.GetBytes("RC33", 16), 0, 16))
        Assert.Equal("3456", Func.ToStr(Func.GetBytes("123456", 6), 2, 4))
        Assert.Equal("52433300", Func.StrToHex("RC3", 4))
    End Sub

    <Fact>
    Public Sub HexTextIsReadAtByteOffsets()
        ' Hex* offsets and lengths count bytes, two characters each: byte 5 is "0A", and bytes 6
        ' and 7 are "1F90" = 8080.
        Dim hex As String = "5243333300" & "0A" & "1F90" & "7F000001"
        Assert.Equal("RC33", Func.HexSubStr(hex, 0, 5))
        Assert.Equal(CByte(10), Func.HexSubByte(hex, 5, 1))
        Assert.Equal(CUShort(8080), Func.HexSubUShort(hex, 6, 2))
        Assert.Equal(New Byte() {127, 0, 0, 1}, Func.HexSubBytArr(hex, 8, 4))
        Assert.Equal(255, Func.HexToInt("ff"))
    End Sub

    <Fact>
    Public Sub ChecksumAcceptsItsFrameAndRefusesAChangedOne()
        Dim data As String = "00180004" & Func.StrToHex("0042", 4)
        Assert.True(Func.TestCheckSum(data & Func.CheckSum(data)))
        ' Changing the first character of the same frame makes the sum fail.
        Assert.False(Func.TestCheckSum("1" & data.Substring(1) & Func.CheckSum(data)))
        Assert.False(Func.TestCheckSum("A"))
    End Sub

    <Fact>
    Public Sub AnAddressIsFourNumbersUpTo255()
        Assert.True(Func.isIPAddress("127.0.0.1"))
        For Each wrong As String In {"256.0.0.1", "1.2.3", "1.2.3.4.5", "a.b.c.d", "1..2.3", "", "-1.0.0.0"}
            Assert.False(Func.isIPAddress(wrong), wrong)
        Next
        Dim box As New IPAddress With {.Text = "192.168.0.300"}
        Assert.False(box.IsValid)
        box.Text = "192.168.0.30"
        Assert.True(box.IsValid)
    End Sub

    <Fact>
    Public Sub AUdpPortIsOpenWhileASocketHoldsIt()
        ' Port 0 lets the system choose a free port, so the probe sees it open only until Close.
        Dim holder As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 0))
        Dim port As String = CType(holder.Client.LocalEndPoint, Net.IPEndPoint).Port.ToString
        Assert.True(Func.IsOpenUDPPort(port))
        holder.Close()
        Assert.False(Func.IsOpenUDPPort(port))
    End Sub

End Class
