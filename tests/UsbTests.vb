''' <summary>USB jobs against the stand-in modules on pseudo-terminal pairs.</summary>
<Collection("Ui")>
Public Class UsbTests

    ''' <summary>Opens the program's end of stand-in module n, as OpenPort does, with the class of its protocol.</summary>
    Private Function Attach(ByVal form As frmMain, ByVal n As Integer, ByVal mdu As IUsbMduable) As frmMain
        ' SerialPort.Open throws on a port that is already open, so the previous pass's port is
        ' closed first.
        If form.SerialPort1.IsOpen Then form.SerialPort1.Close()
        ' StandIn's links are numbered from 1 in the order its versions were given, so n = 2 is
        ' the second version listed.
        form.SerialPort1.PortName = "/tmp/rc33-usb-" & n
        form.SerialPort1.Open()
        ' The caller chooses the protocol class here; Attach does not detect it the way Connect
        ' does.
        form.Data.mduUSB = mdu
        ' Lays the page out for mduUSB's protocol, so it must run after mduUSB is set.
        Ui.Invoke(form, "ShowFormVersion")
        Return form
    End Function

    Private Function NewOfSameKind(ByVal mdu As IUsbMduable) As IUsbMduable
        ' Builds a fresh object of the same class with its parameterless constructor. Values read
        ' into it cannot be ones the written object still held.
        Return CType(Activator.CreateInstance(mdu.GetType), IUsbMduable)
    End Function

    <Fact>
    Public Sub ConnectFindsTheRegisteredModuleFillsThePageAndDisconnects()
        Using New StandIn("usb", "V1.2")
            Ui.Run(Sub()
                       Dim form As frmMain = Ui.MainForm
                       ' Index 0 is the USB page. The program starts on index 1, which the test
                       ' restores at the end for the tests after it.
                       form.tsbSelCon.SelectedIndex = 0
                       Assert.True(form.tsmiUsbRd.Available)
                       Ui.Invoke(form, "tsbCon_Click", Nothing, EventArgs.Empty)
                       Assert.Equal({"Connect module succeeded."}, Ui.Boxes)
                       Assert.IsType(Of clsUsbMduV1_2)(form.Data.mduUSB)
                       ' Connect is expected to recognize the V1.2 module, choose clsUsbMduV1_2
                       ' and fill the page from it, with the fourth MAC byte in txtMac4.
                       Assert.Equal({"Disconnect", "USB-V1.2", "RC33", "V2.0.0", "0001", "3C"}, {form.tsbUsbCon.Text, form.txtName.Text, form.lblMduName.Text, form.ModuleVersionLabel.Text, form.txtSerial.Text, form.txtMac4.Text})
                       Ui.Invoke(form, "tsbCon_Click", Nothing, EventArgs.Empty)
                       Assert.Equal("Connect", form.tsbUsbCon.Text)
                       Assert.False(form.SerialPort1.IsOpen)
                       form.tsbSelCon.SelectedIndex = 1
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EachProtocolIsWrittenRebootedAndReadBack()
        Using New StandIn("usb", "V1.0", "V1.1", "V1.2")
            Ui.Run(Sub()
                       Dim modules() As IUsbMduable = {New UsbModuleV1, New clsUsbMduV1_1, New clsUsbMduV1_2}
                       For i As Integer = 1 To 3
                           ' Each pass attaches the i-th link with the class for that version:
                           ' UsbModuleV1 for V1.0 and the clsUsbMdu classes for V1.1 and V1.2.
                           Dim form As frmMain = Attach(Ui.MainForm, i, modules(i - 1))
                           Assert.True(form.Data.mduUSB.ReadModuleConfig)
                           ' A V1.1 module shown over empty UDP destination boxes, as on a fresh start, fills them with its own.
                           If i = 2 Then form.ipdUdpDes1.Text = "" : form.ipdUdpDes2.Text = ""
                           Ui.Invoke(form, "RefreshControl")
                           If i = 2 Then Assert.Equal({CStr(CallByName(form.Data.mduUSB, "DesIPLow", CallType.Get)), CStr(CallByName(form.Data.mduUSB, "DesIPUp", CallType.Get))}, {form.ipdUdpDes1.Text, form.ipdUdpDes2.Text})
                           ' The read values follow the pass. For example, i = 2 expects the name
                           ' USB-V1.1 and the address 127.0.0.3.
                           Assert.Equal({"USB-V1." & (i - 1), "127.0.0." & (i + 1), "115200", "64"}, {form.txtName.Text, form.IpAddressBox.Text, form.cmbBaudRate.Text, form.nudPakLen.Text})
                           If i = 1 Then
                               ' Connected as Connect shows it, a V1.0 module in UDP mode shows its one destination row on the Operation Mode tab.
                               form.tsbSelCon.SelectedIndex = 0
                               ' Shows the page as connected for the check, then turns that off
                               ' and restores the LAN page before the write.
                               form.DisplayConON(True)
                               form.tbcCfg.SelectedTab = form.tbpOptMode
                               Assert.Equal({"True", "True", CStr(CallByName(form.Data.mduUSB, "DesIPLow", CallType.Get))}, {CStr(form.tbpUDP.Visible), CStr(form.pnlUdpcRem1.Visible), form.ipdUdpDes1.Text})
                               form.DisplayConON(False)
                               form.tsbSelCon.SelectedIndex = 1
                           End If
                           form.txtName.Text = "Written-" & i
                           ' Parity index 2 is expected back as Even and connect mode index 1 as
                           ' TCP (Client). Client count index 2 comes back as 3, except on V1.0,
                           ' which shows 1.
                           form.cmbParity.SelectedIndex = 2
                           form.ConnectModeCombo.SelectedIndex = 1
                           form.TcpClientCountCombo.SelectedIndex = 2
                           form.cmbTcpServerNum.SelectedIndex = 2
                           Ui.Invoke(form, "tsbUsbWr_Click", Nothing, EventArgs.Empty)
                           ' The confirmation is answered with its first button, which lets the
                           ' write go on, and the success box follows. Exactly these two are
                           ' expected, since Boxes is cleared at the end of every pass.
                           Assert.Equal({"Are you sure to write Module ?", "Successfully. Write Module."}, Ui.Boxes)
                           Assert.True(form.SerialPort1.IsOpen)
                           ' A V1.1 module keeps the clients' and servers' enable bits in the masks it sends.
                           If i = 2 Then Assert.Equal({7, 7}, {CInt(CallByName(form.Data.mduUSB, "TcpClientsEnable", CallType.Get)) And 15, CInt(CallByName(form.Data.mduUSB, "TcpServersEnable", CallType.Get)) And 15})
                           ' With a fresh object, tsbUsbRd_Click has to fetch every value from the
                           ' module instead of finding the ones just set.
                           form.Data.mduUSB = NewOfSameKind(form.Data.mduUSB)
                           Ui.Invoke(form, "tsbUsbRd_Click", Nothing, EventArgs.Empty)
                           Assert.Equal({"Written-" & i, "Even", "TCP (Client)", If(i = 1, "1", "3")}, {form.txtName.Text, form.cmbParity.Text, form.ConnectModeCombo.Text, form.TcpClientCountCombo.Text})
                           form.SerialPort1.Close()
                           ' Run clears Boxes only when it starts, so each pass clears them itself
                           ' for the next pass's exact check.
                           Ui.Boxes.Clear()
                       Next
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EachProtocolWritesMacAndSerialAndSetsDefault()
        Using New StandIn("usb", "V1.0", "V1.1", "V1.2")
            Ui.Run(Sub()
                       Dim modules() As IUsbMduable = {New UsbModuleV1, New clsUsbMduV1_1, New clsUsbMduV1_2}
                       For i As Integer = 1 To 3
                           ' Works on the protocol object directly, without the form's buttons, so
                           ' no confirmation box appears.
                           Dim mdu As IUsbMduable = Attach(Ui.MainForm, i, modules(i - 1)).Data.mduUSB
                           Assert.True(mdu.ReadModuleConfig)
                           CallByName(mdu, "Name", CallType.Let, "Custom")
                           ' Name is set late-bound. The whole configuration is written before the
                           ' MAC and serial get their own commands, and the chain stops at the
                           ' first False.
                           Assert.True(mdu.WriteAllData AndAlso mdu.WriteMacAddress(New Byte() {2, 4, 6, 8, 10, CByte(i)}) AndAlso mdu.WriteSerialNumber("88" & i))
                           ' After LoadDefault, save and reset, the read below expects the
                           ' version's default name instead of Custom, while the written MAC and
                           ' serial stay.
                           Assert.True(mdu.LoadDefault AndAlso mdu.SaveConfig AndAlso mdu.ResetSystem)
                           ' A V1.2 command with timeout 0 waits for its reply.
                           If i = 3 Then Assert.Equal("OK", CallByName(mdu, "SendCommand", CallType.Method, "", "SVCR", 0))
                           mdu = NewOfSameKind(mdu)
                           Assert.True(mdu.ReadModuleConfig)
                           ' For i = 3 this expects USB-V1.2, 02:04:06:08:0A:03 and serial 883.
                           Assert.Equal({"USB-V1." & (i - 1), "02:04:06:08:0A:0" & i, "88" & i}, {CallByName(mdu, "Name", CallType.Get), CallByName(mdu, "MacAddress", CallType.Get), CallByName(mdu, "SerialNumber", CallType.Get)})
                           Ui.MainForm.SerialPort1.Close()
                       Next
                       Assert.Empty(Ui.Boxes)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AnAddressIsStoredWholeOrRefusedWithAMessage()
        Ui.Run(Sub()
                   Ui.MainForm()
                   Dim v12 As New clsUsbMduV1_2
                   ' Four wrong forms: 300 is above 255, x is not a digit, there are only three
                   ' parts, and one part is too large for an integer.
                   Dim wrong() As String = {"10.9.9.300", "10.9.x.1", "10.9.9", "10.9.9.99999999999"}
                   For Each mdu As Object In {New UsbModuleV1, New clsUsbMduV1_1, v12}
                       ' mdu is Object, so these property sets are late bound and one loop covers
                       ' all three classes.
                       mdu.IPAddress = "10.1.2.3"
                       mdu.MacAddress = "0A:1B:10:00:FF:3C"
                       For Each text As String In wrong
                           mdu.IPAddress = text
                       Next
                       ' Every wrong text must be refused, leaving the last good address, and the
                       ' MAC set before it must be untouched.
                       Assert.Equal({"10.1.2.3", "0A:1B:10:00:FF:3C"}, {mdu.IPAddress, mdu.MacAddress})
                   Next
                   ' The V1.2 module's first TCP client and first UDP mode must refuse a wrong
                   ' remote address under the same rule.
                   For Each channel As Object In {v12.TcpClients(0), v12.UdpModes(0)}
                       channel.RemoteIP = "10.1.2.3"
                       For Each text As String In wrong
                           channel.RemoteIP = text
                       Next
                       Assert.Equal("10.1.2.3", channel.RemoteIP)
                   Next
                   ' Each refusal shows one box: three modules and two channels, each given four
                   ' wrong texts, make 5 × 4 = 20.
                   Assert.Equal(5 * wrong.Length, Ui.Boxes.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadPortAsksWhichOfTwoModulesAndReportsWhenThereIsNone()
        Using New StandIn("usb", "V1.2", "V1.2")
            Ui.Run(Sub()
                       Ui.Answer = Sub(dialog)
                                       Dim pick As frmSelectUSB = CType(dialog, frmSelectUSB)
                                       ' Index 1 picks the second of the two ports. The click is
                                       ' posted so that the timer tick returns before the dialog
                                       ' closes.
                                       pick.cmbSelect.SelectedIndex = 1
                                       pick.BeginInvoke(New Action(AddressOf pick.OK_Button.PerformClick))
                                   End Sub
                       Assert.Equal("/tmp/rc33-usb-2", Ui.MainForm.ReadPort)
                   End Sub)
        End Using
        ' This separate Run comes after StandIn has stopped and starts with Answer and Boxes
        ' clear. No port is left to find, so ReadPort returns its failure text.
        Ui.Run(Sub() Assert.Equal("Can't Open Port", Ui.MainForm.ReadPort))
    End Sub

    ''' <summary>
    ''' The module's end of a line played by the test: each frame the program sends is recorded and
    ''' answered with the next of the given replies. Frames end with CR.
    ''' </summary>
    Private Class FakeModule
        Implements IDisposable

        ''' <summary>
        ''' The worker thread adds frames under a lock on the list while the test's call is still
        ''' waiting on replies.
        ''' </summary>
        Public ReadOnly Frames As New List(Of String)
        Private ReadOnly socat As Process

        Public Sub New(ByVal ParamArray replies As Byte()())
            ' Old links are removed first, so the wait below cannot be satisfied by links left
            ' from an earlier run.
            File.Delete("/tmp/rc33-fake") : File.Delete("/tmp/rc33-fake.module")
            ' One relay process joins two raw ptys without echo. The program opens the first link
            ' and the worker plays the module on the second.
            socat = Process.Start("socat", "pty,raw,echo=0,link=/tmp/rc33-fake pty,raw,echo=0,link=/tmp/rc33-fake.module")
            ' The relay creates the links some time after it starts, and opening either one before
            ' both exist would fail.
            Do Until File.Exists("/tmp/rc33-fake") AndAlso File.Exists("/tmp/rc33-fake.module")
                Thread.Sleep(50)
            Loop
            Dim line As New FileStream("/tmp/rc33-fake.module", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Dim worker As New Thread(Sub()
                                         Dim buffer(4095) As Byte
                                         Try
                                             For Each answer As Byte() In replies
                                                 Dim count As Integer = 0
                                                 Do
                                                     ' One read may return only part of a frame, so reads
                                                     ' add to count until the last byte received is CR
                                                     ' (13). That whole frame is then one request.
                                                     count += line.Read(buffer, count, buffer.Length - count)
                                                 Loop Until buffer(count - 1) = 13
                                                 SyncLock Frames
                                                     Frames.Add(Text.Encoding.ASCII.GetString(buffer, 0, count))
                                                 End SyncLock
                                                 ' Exactly one reply is sent per frame, in the given
                                                 ' order. Once the replies run out the worker ends,
                                                 ' and any later frame goes unanswered.
                                                 line.Write(answer, 0, answer.Length)
                                                 line.Flush()
                                             Next
                                         Catch ex As IOException
                                         End Try
                                     End Sub)
            worker.IsBackground = True
            worker.Start()
            ' The program's own serial port is opened on the first link, so the code under test
            ' talks to this fake.
            Ui.MainForm.SerialPort1.PortName = "/tmp/rc33-fake"
            Ui.MainForm.SerialPort1.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Ui.MainForm.SerialPort1.Close()
            ' Killing the relay removes the ptys. A worker still reading then gets an IOException,
            ' which it catches and ends on.
            socat.Kill()
        End Sub

    End Class

    Private Shared Function Reply(ByVal s As String) As Byte()
        ' Appends the CR that FakeModule's reader and the program's frames end with. For example,
        ' "OK" becomes the bytes of OK followed by 13.
        Return System.Text.Encoding.ASCII.GetBytes(s & vbCr)
    End Function

    <Fact>
    Public Sub BinaryRepliesOfWrongLengthHeadOrBlockAreRefused()
        Dim data() As Byte = {0, 1, 2, 0, 0, 1}
        ' good is four head bytes, the six data bytes and CR, 11 bytes in all. Its byte 3 equals
        ' data's length, and byte 2 matches the 2 passed to SendCommandBase below.
        Dim good() As Byte = New Byte() {&H23, &H95, 2, 6}.Concat(data).Concat({13}).ToArray
        Dim wrongHead() As Byte = CType(good.Clone, Byte()) : wrongHead(0) = &H24
        Dim wrongBlock() As Byte = CType(good.Clone, Byte()) : wrongBlock(2) = 3
        Ui.Run(Sub()
                   ' Replies in order: good cut to 10 bytes, which drops its CR; then the head
                   ' changed; then byte 2 changed; then good whole.
                   Using New FakeModule(good.Take(10).ToArray, wrongHead, wrongBlock, good)
                       Dim mdu As New UsbModuleV1
                       For Each refused As Integer In {1, 2, 3}
                           ' Each of the first three replies must give Nothing within the 1000
                           ' timeout, and only the fourth yields the data bytes.
                           Assert.Null(mdu.SendCommandBase(IUsbMduable.enmPID.Read, 2, Nothing, 1000))
                       Next
                       Assert.Equal(data, mdu.SendCommandBase(IUsbMduable.enmPID.Read, 2, Nothing, 1000))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NoAckIsRetriedAndReported()
        ' Byte 2 is 4, the value WriteBlockData is given below.
        Dim noAck() As Byte = {&H23, &H94, 4, 16, 13}
        Ui.Run(Sub()
                   Using fake As New FakeModule(noAck, noAck, noAck)
                       Assert.False(New clsUsbMduV1_1().WriteBlockData(4))
                       ' Three frames means one send and two retries after the no-ack replies, yet
                       ' only one box reports the failure.
                       Assert.Equal(3, fake.Frames.Count)
                       Assert.Equal({"Write isn't complete. Module(Block 4) isn't Ack."}, Ui.Boxes)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AReplyWhoseChecksumDoesNotMatchIsRefused()
        Dim data As String = "52433333"
        Ui.Run(Sub()
                   ' The first reply carries 00 where the checksum belongs; the second carries
                   ' Func.CheckSum of the same data. Only the second is expected to pass.
                   Using New FakeModule(Reply("RREG>" & data & "00"), Reply("RREG>" & data & Func.CheckSum(data)))
                       Dim mdu As New clsUsbMduV1_2
                       ' A refused reply is expected as an empty string, not Nothing.
                       Assert.Equal("", mdu.SendCommandBase("R", "00000004", 1000))
                       Assert.Equal(data, mdu.SendCommandBase("R", "00000004", 1000))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub FourHundredBytesAreReadIn128ByteParts()
        ' 256 hex digits make one 128-byte part of the reply.
        Dim part As String = New String("0"c, 256)
        Ui.Run(Sub()
                   Using fake As New FakeModule(Reply("RREG>" & part & "00"), Reply("RREG>" & part & "00"), Reply("RREG>" & part & "00"), Reply("RREG>" & part.Substring(0, 32) & "00"))
                       ' Hex 190 is 400 bytes, and 128-byte parts give 128, 128, 128 and 16. The
                       ' replies carry 256, 256, 256 and 32 hex digits, 800 characters in all.
                       Assert.Equal(800, New clsUsbMduV1_2().CropSendCommand("R", "00000190", 128).Length)
                       ' Each frame gives its part's start and length in hex: 0000/0080,
                       ' 0080/0080, 0100/0080 and 0180/0010. The last part starts at 0x180 = 384,
                       ' and 384 + 16 = 400.
                       Assert.Equal({"#FFRREG00000080", "#FFRREG00800080", "#FFRREG01000080", "#FFRREG01800010"}, fake.Frames.Select(Function(f) f.TrimEnd(ChrW(13))).ToArray)
                   End Using
               End Sub)
    End Sub

End Class
