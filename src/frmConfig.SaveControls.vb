' Handlers and helpers for the configuration form that move settings between the on-screen
' controls and the module object held in mduSelected. The two write buttons call the module's
' write, save and reset methods in turn, wait out a reboot, and update the local copy of the MAC
' address or serial number. The selection and radio handlers show, hide and fill control groups
' according to whether the selected module is a ModuleBaseV1_0, V1_1 or V1_2. ShowFormVersion runs
' those handlers once so every panel matches the module type. SaveFrmControl only copies control
' values back into the module object and reports success as a Boolean.
Imports System.IO.Ports
Imports System.Net.Sockets


Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    'For LanModule

    Private Sub btnWrMac_Click(sender As Object, e As EventArgs) Handles btnWrMac.Click
        Try
            ' The form is disabled before the confirmation prompt. Every Exit Sub inside this Try,
            ' including Cancel, still runs the Finally block, which restores the cursor and
            ' re-enables the form.
            Enabled = False
            Cursor = Cursors.WaitCursor
            If MessageBox.Show("Are you sure to write MacAddress.", "Question - " & frmMain.ProgramName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then Exit Sub

            ' Six bytes are built, one per text box txtMac(0) to txtMac(5), so txtMac must hold at
            ' least six boxes. A box whose text HexToInt cannot convert, or whose value does not
            ' fit in a Byte, throws and lands in the Catch.
            Dim macBytes(5) As Byte
            For i = 0 To 5
                macBytes(i) = Func.HexToInt(txtMac(i).Text)
            Next

            ' A False result ends the handler with no message. Only the Finally block runs.
            If mduSelected.WriteMacAddress(macBytes) = False Then Exit Sub

            ' The write call above has already run by this point. Only LanModule, LanModuleV11 and
            ' LanModule2 get their stored MacAddressBytArr updated. Any other type exits here
            ' before SaveModule and ResetModule are called.
            If TypeOf (mduSelected) Is LanModule Then
                Dim mduUsing As LanModule = mduSelected
                ' ConstrainedCopy either copies all six bytes or none. It throws if
                ' MacAddressBytArr holds fewer than six elements.
                Array.ConstrainedCopy(macBytes, 0, mduUsing.MacAddressBytArr, 0, 6)
            ElseIf TypeOf (mduSelected) Is LanModuleV11 Then
                Dim mduUsing As LanModuleV11 = mduSelected
                Array.ConstrainedCopy(macBytes, 0, mduUsing.MacAddressBytArr, 0, 6)
            ElseIf TypeOf (mduSelected) Is LanModule2 Then
                Dim mduUsing As LanModule2 = mduSelected
                Array.ConstrainedCopy(macBytes, 0, mduUsing.MacAddressBytArr, 0, 6)
            Else
                Exit Sub
            End If

            ' The steps run in a fixed order: save, a 2000 delay, reset, then a 20000 delay while
            ' the status bar reports the reboot. The success message appears only after all of
            ' them finish. A False from save or reset stops the sequence silently.
            If mduSelected.SaveModule = False Then Exit Sub
            frmMain.Delay(2000, True)
            If mduSelected.ResetModule = False Then Exit Sub
            frmMain.ToolStripStatusLabel3.Text = clsDataCfg.Model & " is Rebootting. Please Wait ."
            frmMain.Delay(20000, True)
            MessageBox.Show("Successfully. Write Module.", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Successfully. Write Module.")
        Catch ex As Exception
            ' Any exception is written to the console and the user sees only a generic failure
            ' box. Module state may already be partly changed at that point.
            Console.WriteLine(ex.ToString)
            MessageBox.Show("Write Module Not Successful", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try
    End Sub

    Private Sub btnWrSerial_Click(sender As Object, e As EventArgs) Handles btnWrSerial.Click
        Try
            Enabled = False
            Cursor = Cursors.WaitCursor
            If MessageBox.Show("Are you sure to write serial number.", "Question - " & frmMain.ProgramName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then Exit Sub
            ' Unlike the MAC handler, the local SerialNumber is updated only after write, save and
            ' reset have all succeeded. A failure in any of them leaves the stored value
            ' unchanged.
            If mduSelected.WriteSerialNumber(txtSerial.Text) = False Then Exit Sub
            If mduSelected.SaveModule = False Then Exit Sub
            frmMain.Delay(2000, True)
            If mduSelected.ResetModule = False Then Exit Sub
            ' An unrecognised module type exits here after the module has already been saved and
            ' reset. In that case there is no reboot wait and no success message.
            If TypeOf (mduSelected) Is LanModule Then
                Dim mduUsing As LanModule = mduSelected
                mduUsing.SerialNumber = txtSerial.Text
            ElseIf TypeOf (mduSelected) Is LanModuleV11 Then
                Dim mduUsing As LanModuleV11 = mduSelected
                mduUsing.SerialNumber = txtSerial.Text
            ElseIf TypeOf (mduSelected) Is LanModule2 Then
                Dim mduUsing As LanModule2 = mduSelected
                mduUsing.SerialNumber = txtSerial.Text
            Else
                Exit Sub
            End If

            frmMain.ToolStripStatusLabel3.Text = clsDataCfg.Model & " is Rebootting. Please Wait ."
            frmMain.Delay(20000, True)
            MessageBox.Show("Successfully. Write Module.", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Successfully. Write Module.")
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
            MessageBox.Show("Write Module Not Successful", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
            Enabled = True
        End Try
    End Sub

    Private Sub cmbOpm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOpm.SelectedIndexChanged
        ' The combo's display text chooses the tab. Text other than these three exact strings
        ' leaves the current tab selected.
        Dim selectText As String = cmbOpm.Text
        Select Case selectText
            Case "UDP"
                tbcOptSet.SelectedTab = tbcOptSet.TabPages("tbpUDP")
            Case "TCP (Client)"
                tbcOptSet.SelectedTab = tbcOptSet.TabPages("tbpTCPClient")
            Case "TCP (Server)"
                tbcOptSet.SelectedTab = tbcOptSet.TabPages("tbpTCPServer")
        End Select
    End Sub

    ''' <summary>
    ''' Adjusts the form to the selected module's type, then re-runs the panel handlers. TypeOf is
    ''' tested in order, so an object matching more than one type takes the first matching branch. A
    ''' module matching none leaves every control as it was before the handler calls at the end.
    ''' </summary>
    Private Sub ShowFormVersion()
        If TypeOf (mduSelected) Is ModuleBaseV1_0 Then
            pnlUserDNS.Visible = False

            ' V1_0 supports one TCP server and one TCP client, so both count selectors are forced
            ' to their first entry and hidden. Setting SelectedIndex may also raise that combo's
            ' SelectedIndexChanged handler.
            cmbTcpServerNum.SelectedIndex = 0
            cmbTcpServerNum.Visible = False
            Label32.Visible = False

            cmbTcpcNum.SelectedIndex = 0
            cmbTcpcNum.Visible = False
            Label89.Visible = False

            txtTcpcRem1.Visible = False
            ipdTcpcRem1.Visible = True
            Label59.Text = "1:  IP Address"
            nudPakLen.Maximum = UInt16.MaxValue
        ElseIf TypeOf (mduSelected) Is ModuleBaseV1_1 Then
            pnlUserDNS.Visible = False

            ' V1_1 resets only the server count to its first entry. The client count keeps its
            ' current selection.
            cmbTcpServerNum.SelectedIndex = 0
            cmbTcpServerNum.Visible = True
            Label32.Visible = True

            cmbTcpcNum.Visible = True
            Label89.Visible = True

            txtTcpcRem1.Visible = False
            ipdTcpcRem1.Visible = True
            Label59.Text = "1:  IP Address"
            nudPakLen.Maximum = UInt16.MaxValue
        ElseIf TypeOf (mduSelected) Is ModuleBaseV1_2 Then
            pnlUserDNS.Visible = True

            cmbTcpServerNum.Visible = True
            Label32.Visible = True


            cmbTcpcNum.Visible = True
            Label89.Visible = True


            ' V1_2 swaps the first remote field from an IP-only control to a free text box so it
            ' can hold a host name. It also limits packet length to 1024 instead of 65535.
            txtTcpcRem1.Visible = True
            ipdTcpcRem1.Visible = False
            Label59.Text = "IP / HostName"
            nudPakLen.Maximum = 1024
        End If

        ' Calling the handlers directly with Nothing arguments refreshes panel visibility even
        ' when SelectedIndex did not change and so raised no event.
        cmbTcpcNum_SelectedIndexChanged(Nothing, Nothing)
        cmbTcpServerNum_SelectedIndexChanged(Nothing, Nothing)

        numUdpCon_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub radOffDhcp_CheckedChanged(sender As Object, e As EventArgs) Handles radOffDhcp.CheckedChanged
        ' With DHCP off, the static address fields are filled from the values stored in the
        ' module.
        If radOffDhcp.Checked Then
            gpbOffDHCP.Enabled = True
            If TypeOf (mduSelected) Is ModuleBaseV1_0 Then
                Dim mduUsing As ModuleBaseV1_0 = mduSelected
                With mduUsing
                    ipdIP.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End With
            ElseIf TypeOf (mduSelected) Is ModuleBaseV1_1 Then
                Dim mduUsing As ModuleBaseV1_1 = mduSelected
                With mduUsing
                    ipdIP.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End With
            ElseIf TypeOf (mduSelected) Is ModuleBaseV1_2 Then
                Dim mduUsing As ModuleBaseV1_2 = mduSelected
                With mduUsing
                    ipdIP.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End With
            End If

            ' Turning off DHCP forces user DNS on and disables the option to turn it off. Checking
            ' radOnUserDNS also raises its CheckedChanged handler, which loads the stored DNS
            ' servers for V1_2.
            radOnUserDNS.Checked = True
            radOffUserDNS.Enabled = False

        Else
            gpbOffDHCP.Enabled = False
            ipdIP.Text = "0.0.0.0"
            ipdNet.Text = "0.0.0.0"
            ipdDefg.Text = "0.0.0.0"

            radOffUserDNS.Enabled = True
        End If
    End Sub

    Private Sub radOnUserDNS_CheckedChanged(sender As Object, e As EventArgs) Handles radOnUserDNS.CheckedChanged
        gpbOnUserDNS.Enabled = radOnUserDNS.Checked
        If radOnUserDNS.Checked Then
            ' Only ModuleBaseV1_2 supplies stored DNS servers here. For other types, the boxes
            ' keep whatever they already showed.
            If TypeOf (mduSelected) Is ModuleBaseV1_2 Then
                Dim mduUsing As ModuleBaseV1_2 = mduSelected
                With mduUsing
                    ipdPriDNS.Text = .PrimaryDNSServer
                    ipdSeconDNS.Text = .SecondaryDNSServer
                End With
            End If
        Else
            ' Turning user DNS off blanks both server boxes to 0.0.0.0.
            ipdPriDNS.Text = "0.0.0.0"
            ipdSeconDNS.Text = "0.0.0.0"
        End If
    End Sub

    Private Sub cmbTcpcNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTcpcNum.SelectedIndexChanged
        ' An index of -1 means nothing is selected, for example while the combo is being filled,
        ' so panel visibility is left alone.
        If cmbTcpcNum.SelectedIndex = -1 Then Exit Sub
        If TypeOf (mduSelected) Is ModuleBaseV1_2 OrElse TypeOf (mduSelected) Is ModuleBaseV1_1 Then
            ' SelectedIndex n shows remote panels 0 through n. For example, index 2 shows panels
            ' 0, 1 and 2 and hides panel 3. pnlTcpcRems must therefore hold four panels.
            For i = 0 To 3
                If i <= cmbTcpcNum.SelectedIndex Then
                    pnlTcpcRems(i).Visible = True
                Else
                    pnlTcpcRems(i).Visible = False
                End If
            Next
        ElseIf TypeOf (mduSelected) Is ModuleBaseV1_0 Then
            ' V1_0 always shows only the first client panel, whatever the selector holds.
            pnlTcpcRems(0).Visible = True
            For i = 1 To 3
                pnlTcpcRems(i).Visible = False
            Next
        End If
    End Sub

    Private Sub cmbTcpServerNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTcpServerNum.SelectedIndexChanged
        If cmbTcpServerNum.SelectedIndex = -1 Then Exit Sub
        If TypeOf (mduSelected) Is ModuleBaseV1_2 Then
            ' Same rule as the client panels: index 1 shows server panels 0 and 1 and hides 2 and
            ' 3.
            For i = 0 To 3
                If i <= cmbTcpServerNum.SelectedIndex Then
                    pnlTcpServers(i).Visible = True
                Else
                    pnlTcpServers(i).Visible = False
                End If
            Next
        ElseIf TypeOf (mduSelected) Is ModuleBaseV1_1 OrElse TypeOf (mduSelected) Is ModuleBaseV1_0 Then
            ' ModuleBaseV1_1 and ModuleBaseV1_0 get exactly one server panel, whatever the
            ' selector says.
            pnlTcpServers(0).Visible = True
            For i = 1 To 3
                pnlTcpServers(i).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies control values into the matching module object. It returns True when one of the three
    ''' known types was updated. It returns False for any other type, or when any assignment throws;
    ''' the exception is swallowed and fields assigned before it keep their new values. Nothing here
    ''' writes to the device.
    ''' </summary>
    Private Function SaveFrmControl() As Boolean
        Try
            If TypeOf (mduSelected) Is ModuleBaseV1_0 Then
                Dim mduUsing As ModuleBaseV1_0 = mduSelected
                With mduUsing
                    .Name = txtName.Text
                    'DHCP
                    If radOnDhcp.Checked Then
                        ' With DHCP on, the stored IP, netmask and gateway are left untouched
                        ' rather than cleared.
                        .EnableDHCP = ModuleBaseV1_0.enmEnable.Enable
                    Else
                        .EnableDHCP = ModuleBaseV1_0.enmEnable.Disable
                        .IPAddress = ipdIP.Text
                        .Netmask = ipdNet.Text
                        .DefaultGateway = ipdDefg.Text
                    End If
                    ' Combo text that matches none of the three cases leaves ConnectMode as it
                    ' was.
                    Select Case cmbOpm.Text
                        Case "UDP"
                            .ConnectMode = ModuleBaseV1_0.enmConnectMode.UDP
                        Case "TCP (Client)"
                            .ConnectMode = ModuleBaseV1_0.enmConnectMode.TCP_Client
                        Case "TCP (Server)"
                            .ConnectMode = ModuleBaseV1_0.enmConnectMode.TCP_Server
                    End Select
                    ' V1_0 always keeps exactly one client slot and one server slot enabled. It
                    ' always connects at power-up.
                    .TcpClients(0).Enable = True
                    .TcpServers(0).Enable = True
                    .ConnectAt = ModuleBaseV1_0.enmConnectAt.PowerUp

                    With .TcpServers(0)
                        ' NumericUpDown values are Decimal and are converted implicitly when
                        ' assigned to these properties.
                        .ListenPort = nudTcpServerPorts(0).Value
                        .AliveTMout = nudTcpServerTmouts(0).Value
                    End With

                    With .TcpClients(0)
                        .RemoteIP = ipdTcpcRems(0).Text
                        .RemotePort = nudTcpcRemPorts(0).Value
                    End With

                    .DesIPLow = ipdUdpDes1.Text
                    .DesIPUp = ipdUdpDes2.Text
                    .SourceIPLow = ipdUdpDes1.Text
                    .SourceIPUp = ipdUdpDes2.Text
                    .SourceUDPPort = nudUdpSorPort.Value
                    .DestUDPPort = numUdpPort1.Value

                    With .PortCfg
                        ' The serial settings store each combo's SelectedIndex, not the visible
                        ' text. The item order in each combo must therefore match the encoding
                        ' these properties expect. An empty selection stores -1.
                        .BaudRate = cmbBaudRate.SelectedIndex
                        .DataBit = cmbDataBit.SelectedIndex
                        .Parity = cmbParity.SelectedIndex
                        .StopBit = cmbStopBit.SelectedIndex
                        .Flow = cmbFlow.SelectedIndex
                        .TypCon = cmbSIf.SelectedIndex
                    End With
                    .PacketLength = nudPakLen.Value
                    .ForceTransmit = nudForc.Value
                    .DelimiterHex1 = nudDlmHex1.Value
                    .DelimiterHex2 = nudDlmHex2.Value
                    .StripChar = cmbStripChar.SelectedIndex
                End With
            ElseIf TypeOf (mduSelected) Is ModuleBaseV1_1 Then
                Dim mduUsing As ModuleBaseV1_1 = mduSelected
                With mduUsing
                    .Name = txtName.Text
                    'DHCP
                    If radOnDhcp.Checked Then
                        .EnableDHCP = ModuleBaseV1_1.enmEnable.Enable
                    Else
                        .EnableDHCP = ModuleBaseV1_1.enmEnable.Disable
                        .IPAddress = ipdIP.Text
                        .Netmask = ipdNet.Text
                        .DefaultGateway = ipdDefg.Text
                    End If
                    Select Case cmbOpm.Text
                        Case "UDP"
                            .ConnectMode = ModuleBaseV1_1.enmConnectMode.UDP
                        Case "TCP (Client)"
                            .ConnectMode = ModuleBaseV1_1.enmConnectMode.TCP_Client
                        Case "TCP (Server)"
                            .ConnectMode = ModuleBaseV1_1.enmConnectMode.TCP_Server
                    End Select
                    ' Four slots are switched here, so TcpClients and TcpServers must hold at
                    ' least four entries. The first SelectedIndex + 1 are enabled; for example,
                    ' index 1 enables slots 0 and 1.
                    For i = 0 To 3
                        If i <= cmbTcpcNum.SelectedIndex Then
                            .TcpClients(i).Enable = True
                        Else
                            .TcpClients(i).Enable = False
                        End If
                    Next
                    For i = 0 To 3
                        If i <= cmbTcpServerNum.SelectedIndex Then
                            .TcpServers(i).Enable = True
                        Else
                            .TcpServers(i).Enable = False
                        End If
                    Next
                    .ConnectAt = ModuleBaseV1_1.enmConnectAt.PowerUp

                    ' Every V1_1 server slot gets the port and timeout from the first pair of
                    ' boxes, whatever its own Order is.
                    For Each tcpServer As clsTcpServer In .TcpServers
                        With tcpServer
                            .ListenPort = nudTcpServerPorts(0).Value
                            .AliveTMout = nudTcpServerTmouts(0).Value
                        End With
                    Next

                    For Each tcpClient As clsTcpClient In .TcpClients
                        With tcpClient
                            ' Each client's Order indexes the control arrays, so Order must lie
                            ' between 0 and 3 or the lookup throws and the save returns False.
                            Dim iOrder As Integer = .Order
                            .RemoteIP = ipdTcpcRems(iOrder).Text
                            .RemotePort = nudTcpcRemPorts(iOrder).Value
                        End With
                    Next

                    .DesIPLow = ipdUdpDes1.Text
                    .DesIPUp = ipdUdpDes2.Text
                    .SourceIPLow = ipdUdpDes1.Text
                    .SourceIPUp = ipdUdpDes2.Text
                    .SourceUDPPort = nudUdpSorPort.Value
                    .DestUDPPort = numUdpPort1.Value

                    With .PortCfg
                        .BaudRate = cmbBaudRate.SelectedIndex
                        .DataBit = cmbDataBit.SelectedIndex
                        .Parity = cmbParity.SelectedIndex
                        .StopBit = cmbStopBit.SelectedIndex
                        .Flow = cmbFlow.SelectedIndex
                        .TypCon = cmbSIf.SelectedIndex
                    End With
                    .PacketLength = nudPakLen.Value
                    .ForceTransmit = nudForc.Value
                    .DelimiterHex1 = nudDlmHex1.Value
                    .DelimiterHex2 = nudDlmHex2.Value
                    .StripChar = cmbStripChar.SelectedIndex
                End With
            ElseIf TypeOf (mduSelected) Is ModuleBaseV1_2 Then
                Dim mduUsing As ModuleBaseV1_2 = mduSelected
                With mduUsing
                    .Name = txtName.Text
                    'DHCP
                    If radOnDhcp.Checked Then
                        .EnableDHCP = ModuleBaseV1_2.enmEnable.Enable
                    Else
                        .EnableDHCP = ModuleBaseV1_2.enmEnable.Disable
                        .IPAddress = ipdIP.Text
                        .Netmask = ipdNet.Text
                        .DefaultGateway = ipdDefg.Text
                    End If

                    If radOnUserDNS.Checked Then
                        .EnableUserDNS = ModuleBaseV1_2.enmEnable.Enable
                        .PrimaryDNSServer = ipdPriDNS.Text
                        .SecondaryDNSServer = ipdSeconDNS.Text
                    Else
                        .EnableUserDNS = ModuleBaseV1_2.enmEnable.Disable
                    End If
                    Select Case cmbOpm.Text
                        Case "UDP"
                            .ConnectMode = ModuleBaseV1_2.enmConnectMode.UDP
                        Case "TCP (Client)"
                            .ConnectMode = ModuleBaseV1_2.enmConnectMode.TCP_Client
                        Case "TCP (Server)"
                            .ConnectMode = ModuleBaseV1_2.enmConnectMode.TCP_Server
                    End Select
                    ' The enable count is the selected index plus one. For example, index 1 gives
                    ' TcpClientsEnable = 2, and slots 0 and 1 get Enable set True. An empty
                    ' selection gives 0 and disables all four slots.
                    .TcpClientsEnable = cmbTcpcNum.SelectedIndex + 1
                    For i = 0 To 3
                        If i <= cmbTcpcNum.SelectedIndex Then
                            .TcpClients(i).Enable = True
                        Else
                            .TcpClients(i).Enable = False
                        End If
                    Next
                    .ConnectAt = ModuleBaseV1_2.enmConnectAt.PowerUp

                    .TcpServersEnable = cmbTcpServerNum.SelectedIndex + 1
                    For i = 0 To 3
                        If i <= cmbTcpServerNum.SelectedIndex Then
                            .TcpServers(i).Enable = True
                        Else
                            .TcpServers(i).Enable = False
                        End If
                    Next

                    ' UdpEnable follows the same rule: selected index plus one.
                    .UdpEnable = numUdpCon.SelectedIndex + 1

                    For Each udp As clsUdp In .UdpModes
                        With udp
                            Dim iOrder As Integer = .Order
                            ' UDP slots are matched to their port and IP boxes through their Order
                            ' value, in the same way as the TCP clients.
                            .RemotePort = nudUdpcRemPorts(iOrder).Value
                            .RemoteIP = ipdUdpcRems(iOrder).Text

                        End With
                    Next

                    For Each tcpServer As clsTcpServer In .TcpServers
                        With tcpServer
                            Dim iOrder As Integer = .Order
                            .ListenPort = nudTcpServerPorts(iOrder).Value
                            .AliveTMout = nudTcpServerTmouts(iOrder).Value
                        End With
                    Next

                    For Each tcpClient As clsTcpClient In .TcpClients
                        With tcpClient
                            Dim iOrder As Integer = .Order
                            .RemotePort = nudTcpcRemPorts(iOrder).Value
                            ' An Integer in a Boolean test is True when it is non-zero. Slots 1 to
                            ' 3 therefore take their address from the IP controls, and slot 0
                            ' reads the free text box.
                            If iOrder Then
                                .RemoteIP = ipdTcpcRems(iOrder).Text
                            Else
                                ' A valid IP address in the first remote box turns DNS off and
                                ' clears the host name. Any other text is stored as a host name,
                                ' with DNS on and the IP set to 0.0.0.0. EnableDNS is set through
                                ' mduUsing because the inner With refers to the client.
                                If Func.isIPAddress(txtTcpcRem1.Text) Then
                                    mduUsing.EnableDNS = ModuleBaseV1_2.enmEnable.Disable
                                    .RemoteIP = txtTcpcRem1.Text
                                    .RemoteHostName = ""
                                Else
                                    mduUsing.EnableDNS = ModuleBaseV1_2.enmEnable.Enable
                                    .RemoteHostName = txtTcpcRem1.Text
                                    .RemoteIP = "0.0.0.0"
                                End If
                            End If
                        End With
                    Next

                    .DesIPLow = ipdUdpDes1.Text
                    .DesIPUp = ipdUdpDes2.Text
                    .SourceUDPPort = nudUdpSorPort.Value
                    With .PortCfg
                        .BaudRate = cmbBaudRate.SelectedIndex
                        .DataBit = cmbDataBit.SelectedIndex
                        .Parity = cmbParity.SelectedIndex
                        .StopBit = cmbStopBit.SelectedIndex
                        .Flow = cmbFlow.SelectedIndex
                        .TypCon = cmbSIf.SelectedIndex
                    End With

                    ' An unchecked packet option is stored as a length of 0. The force-transmit
                    ' timer below follows the same pattern.
                    If chkPacket.Checked = False Then
                        .PacketLength = 0
                    Else
                        .PacketLength = nudPakLen.Value
                    End If

                    If chkTmr.Checked = False Then
                        .ForceTransmit = 0
                    Else
                        .ForceTransmit = nudForc.Value
                    End If

                    ' Both delimiter bytes and the strip setting are saved even when delimiters
                    ' are turned off.
                    .DelimiterHex1 = nudDlmHex1.Value
                    .DelimiterHex2 = nudDlmHex2.Value
                    .StripChar = cmbStripChar.SelectedIndex
                    If chkDelimit.Checked = False Then
                        .DelimiterCtrl = ModuleBaseV1_2.enmDelimiterCtrl.NotUse
                    Else
                        If chkDelimit.Checked Then
                            ' Both radio buttons are tested independently. If neither is checked,
                            ' DelimiterCtrl keeps its previous value.
                            If radDlm1.Checked Then
                                .DelimiterCtrl = ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1
                            End If
                            If radDlm12.Checked Then
                                .DelimiterCtrl = ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1_2
                            End If
                        End If
                    End If
                End With
            Else
                ' A module of any other type is left unchanged and the caller gets False.
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
