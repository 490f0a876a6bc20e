''' <summary>LAN jobs against the stand-in modules, one of each layout, on loopback.</summary>
<Collection("Ui")>
Public Class LanTests

    Private Const Modules As String = "lan 127.0.0.1 V1.0@127.0.0.2 V1.1@127.0.0.3 V1.2@127.0.0.4"

    ''' <summary>Search through the program's start and list, as the Search Module button does.</summary>
    Private Function Search() As frmMain
        ' MainForm builds the form only once. Every test here reuses the same form and its Data,
        ' so Search only repoints the broadcast and refills them.
        Dim form As frmMain = Ui.MainForm
        form.BroadcastIP = "127.0.0.1"
        ' SearchModule fills form.Data from the replies. ShowList has to follow before Rows is
        ' read, because Rows reads the grid and not Data.
        form.SearchModule()
        form.ShowList()
        Return form
    End Function

    Private Function Rows(ByVal form As frmMain) As String()
        Return form.dgvMdu.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray
    End Function

    <Fact>
    Public Sub SearchListsEachLayoutAndTheDetailsFollowTheRow()
        Using New StandIn(Modules.Split(" "c))
            Ui.Run(Sub()
                       Dim form As frmMain = Search()
                       Assert.Equal({"LAN-V1.0 00:1A:2B:3C:00:01 127.0.0.2", "LAN-V1.1 00:1A:2B:3C:00:02 127.0.0.3", "LAN-V1.2 00:1A:2B:3C:00:03 127.0.0.4"}, Rows(form))
                       ' Data is indexed from 1 in row order, so Data(2) is the second row's V1.1
                       ' module and Data(3) is the V1.2 one.
                       Assert.IsType(Of LanModuleV11)(form.Data(2))
                       Assert.IsType(Of LanModule2)(form.Data(3))
                       ' The row index here is zero-based, so 1 clicks the second row, the V1.1
                       ' module. The labels must then show its details and not the first row's.
                       Ui.Invoke(form, "dgvMdu_CellMouseClick", form.dgvMdu, New DataGridViewCellMouseEventArgs(0, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                       Assert.Equal({"LAN-V1.1", "127.0.0.3", "255.0.0.0", "OFF", "115200", "RS 485"}, {form.lblName.Text, form.lblIP.Text, form.lblNet.Text, form.lblDhcp.Text, form.lblBaudRate.Text, form.lblSIf.Text})
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ConfigurationShowsEachLayoutAndWritesANewNameAndAddress()
        Using New StandIn(Modules.Split(" "c))
            Ui.Run(Sub()
                       Dim form As frmMain = Search()
                       For i As Integer = 1 To 3
                           Dim mdu As ILanMduable = form.Data(i)
                           Using config As New frmConfig(mdu)
                               ' Show, not ShowDialog, keeps the dialog from blocking this thread,
                               ' so the test can check and fill its fields in place.
                               config.Show()
                               Assert.Equal({mdu.Name, "127.0.0." & (i + 1), "5000", "6000", "115200"}, {config.txtName.Text, config.ipdIP.Text, config.nudTcpServerPort1.Text, config.nudTcpcRemPort1.Text, config.cmbBaudRate.Text})
                               config.txtName.Text = "Written-" & i
                               config.ipdIP.Text = "127.0.0." & (i + 20)
                               ' The Clicker timer keeps ticking inside the message box's modal
                               ' loop. It answers any box the write raises, so this call returns,
                               ' and the box's text lands in Ui.Boxes.
                               Ui.Invoke(config, "btnWrite_Click", Nothing, EventArgs.Empty)
                           End Using
                           Assert.Equal("Successfully. Write Module.", Ui.Boxes.Last)
                       Next
                       Search()
                       Assert.Equal({"Written-1 00:1A:2B:3C:00:01 127.0.0.21", "Written-2 00:1A:2B:3C:00:02 127.0.0.22", "Written-3 00:1A:2B:3C:00:03 127.0.0.23"}, Rows(form))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EachLayoutWritesMacAndSerialRebootsAndSetsDefault()
        Using New StandIn(Modules.Split(" "c))
            Ui.Run(Sub()
                       Dim form As frmMain = Search()
                       For i As Integer = 1 To 3
                           Dim mdu As ILanMduable = form.Data(i)
                           ' The MAC bytes {2,4,6,8,10,i} are expected back as hex text. For
                           ' example, i = 3 gives 02:04:06:08:0A:03.
                           Assert.True(mdu.WriteMacAddress(New Byte() {2, 4, 6, 8, 10, CByte(i)}))
                           Assert.True(mdu.WriteSerialNumber("77" & i))
                           ' AndAlso stops at the first False, so a failed save leaves ResetModule
                           ' uncalled.
                           Assert.True(mdu.SaveModule AndAlso mdu.ResetModule)
                           CallByName(mdu, "SerialNumber", CallType.Let, "77" & i)
                           Assert.True(mdu.ReadModule)
                           Assert.Equal("02:04:06:08:0A:0" & i, mdu.MacAddress)
                           Assert.Equal("77" & i, CallByName(mdu, "SerialNumber", CallType.Get))
                           mdu.Name = "Custom"
                           ' After SetDefaultModule, the later search expects each layout's own
                           ' name instead of Custom, while the written MAC and serial stay.
                           Assert.True(mdu.WriteModule AndAlso mdu.SetDefaultModule AndAlso mdu.SaveModule AndAlso mdu.ResetModule)
                       Next
                       ' None of these calls is expected to show a message box when it succeeds.
                       Assert.Empty(Ui.Boxes)
                       Search()
                       Assert.Equal({"LAN-V1.0 02:04:06:08:0A:01 127.0.0.2", "LAN-V1.1 02:04:06:08:0A:02 127.0.0.3", "LAN-V1.2 02:04:06:08:0A:03 127.0.0.4"}, Rows(form))
                       Assert.Equal("773", CallByName(form.Data(3), "SerialNumber", CallType.Get))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AddModuleReadsTheModuleAtTheGivenIPAndRefusesWrongOnes()
        Using New StandIn(Modules.Split(" "c))
            Ui.Run(Sub()
                       Dim form As frmMain = Ui.MainForm
                       ' Emptying the list first means the one row left at the end can only come
                       ' from the add dialog.
                       form.Data.Modules.Clear()
                       For Each ip As String In {"127.0.0.300", "255.255.255.255", "127.0.0.2"}
                           ' Ui answers each dialog form only once. Each pass therefore sets a
                           ' handler that fills in that pass's address.
                           Ui.Answer = Sub(dialog)
                                           Dim add As frmAddMdu = CType(dialog, frmAddMdu)
                                           add.ipdAddMdu.Text = ip
                                           ' BeginInvoke lets the timer tick return before OK
                                           ' runs. If OK refuses the address, its box is answered
                                           ' and the dialog stays visible, so Cancel closes it and
                                           ' tsmiAddMdu_Click can return.
                                           add.BeginInvoke(New Action(Sub()
                                                                          add.btnOK.PerformClick()
                                                                          If add.Visible Then add.btnCancel.PerformClick()
                                                                      End Sub))
                                       End Sub
                           Ui.Invoke(form, "tsmiAddMdu_Click", Nothing, EventArgs.Empty)
                       Next
                       Assert.Equal({"IP incorrect. Please try again.", "IP cann't use '255.255.255.255'. Please insert new IP."}, Ui.Boxes)
                       Assert.Equal({"LAN-V1.0 00:1A:2B:3C:00:01 127.0.0.2"}, Rows(form))
                       Ui.Invoke(form, "tsmiAddMdu_Click", Nothing, EventArgs.Empty)
                       Assert.Equal("IP (127.0.0.2) is exist. Please insert new IP.", Ui.Boxes.Last)
                       Assert.Equal(1, form.Data.Modules.Count)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AnAddressAnotherModuleHoldsIsRefusedBeforeAnythingIsWritten()
        Using New StandIn(Modules.Split(" "c))
            Ui.Run(Sub()
                       Dim form As frmMain = Search()
                       Using config As New frmConfig(form.Data(1))
                           config.Show()
                           config.txtName.Text = "NotWritten"
                           config.ipdIP.Text = "127.0.0.3"
                           Ui.Invoke(config, "btnWrite_Click", Nothing, EventArgs.Empty)
                       End Using
                       Assert.Equal("This IP(127.0.0.3) is exist. Please insert new IP and then try again.", Ui.Boxes.Last)
                       ' Reading the module back shows that the name was not sent either.
                       Assert.True(form.Data(1).ReadModule)
                       Assert.Equal("LAN-V1.0", form.Data(1).Name)
                   End Sub)
        End Using
    End Sub

    ''' <summary>Sockets standing for modules that answer wrongly; each answers the first request it gets.</summary>
    Private Sub Answer(ByVal hub As UdpClient, ByVal replies As IEnumerable(Of Tuple(Of UdpClient, Byte())))
        ' Receives the first datagram the hub gets, which records the program's endpoint. It then
        ' sends every reply to that endpoint in the given order, each from its own socket.
        Dim worker As New Threading.Thread(Sub()
                                               Dim program As New IPEndPoint(Net.IPAddress.Any, 0)
                                               hub.Receive(program)
                                               For Each reply In replies
                                                   reply.Item1.Send(reply.Item2, reply.Item2.Length, program)
                                               Next
                                           End Sub)
        ' As a background thread, a Receive that never gets a datagram does not keep the test run
        ' alive.
        worker.IsBackground = True
        worker.Start()
    End Sub

    Private Function Socket(ByVal ip As String) As UdpClient
        ' Binds port 8888 on the given loopback address, so every reply comes from a distinct
        ' address on the module port.
        Return New UdpClient(New IPEndPoint(Net.IPAddress.Parse(ip), 8888))
    End Function

    <Fact>
    Public Sub SearchSkipsWrongRepliesAndKeepsAModuleOnce()
        ' good is the five bytes shown followed by 132 zeros, 137 bytes in all. Each wrong copy
        ' below differs from it in exactly one byte.
        Dim good() As Byte = New Byte() {149, 1, 1, 1, 133}.Concat(New Byte(131) {}).ToArray
        ' Bytes 109 to 124 get the text RC33 and bytes 125 to 132 get the version text.
        Array.Copy(Func.GetBytes("RC33", 16), 0, good, 109, 16)
        Array.Copy(Func.GetBytes("V1.0.0", 8), 0, good, 125, 8)
        Dim wrongId() As Byte = CType(good.Clone, Byte()) : wrongId(0) = 148
        Dim wrongAddress() As Byte = CType(good.Clone, Byte()) : wrongAddress(2) = 2
        Dim wrongName() As Byte = CType(good.Clone, Byte()) : wrongName(109) = Asc("X")
        Using hub As UdpClient = Socket("127.0.0.9"), a As UdpClient = Socket("127.0.0.10"), b As UdpClient = Socket("127.0.0.11"), c As UdpClient = Socket("127.0.0.12"), d As UdpClient = Socket("127.0.0.14")
            ' The short 136-byte copy and the copies changed at byte 0, byte 2 and byte 109 are
            ' expected to be skipped. The hub's two identical replies must give a single module,
            ' keyed by 127.0.0.9.
            Answer(hub, {Tuple.Create(a, good.Take(136).ToArray), Tuple.Create(b, wrongId), Tuple.Create(c, wrongAddress), Tuple.Create(d, wrongName), Tuple.Create(hub, good), Tuple.Create(hub, good)})
            Ui.Run(Sub()
                       Dim form As frmMain = Ui.MainForm
                       form.BroadcastIP = "127.0.0.9"
                       form.SearchModule()
                       Assert.Equal(1, form.Data.Modules.Count)
                       Assert.Equal("127.0.0.9", form.Data(1).KeyIP)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub NoAckIsReportedAsFailure()
        Using hub As UdpClient = Socket("127.0.0.9")
            Answer(hub, {Tuple.Create(hub, New Byte() {148, 1, 1, 1, 133})})
            Ui.Run(Sub()
                       ' The form has to exist first, because MainForm starts the Clicker timer.
                       ' Without it, the No_Ack box would never be answered and WriteModule would
                       ' not return.
                       Ui.MainForm()
                       Assert.False(New LanModule(1, "127.0.0.9").WriteModule)
                       Assert.Equal({"Write isn't complete. Module response No_Ack"}, Ui.Boxes)
                   End Sub)
        End Using
    End Sub

End Class
