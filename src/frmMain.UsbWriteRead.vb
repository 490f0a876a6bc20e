' Moves module settings between the form and Data.mduUSB, and runs the write, read and MAC-address
' sequences over SerialPort1. SaveFrmControl copies control values into whichever of three
' ModuleBase types mduUSB holds. tsbUsbWr_Click calls SaveFrmControl, then WriteAllData,
' SaveConfig and ResetSystem, and closes the port, waits through Delay and reopens it.
' tsbUsbRd_Click goes the other way, reading the module and calling RefreshControl, while
' ShowFormVersion fits the controls to the module type. btnWrMac_Click writes a MAC address and
' then follows the same save, reset and reconnect steps; each handler disables the form and shows
' a wait cursor, and restores both in its Finally block even after an early Exit Sub.
Imports System.IO.Ports

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Data.mduUSB from the form by testing its runtime type against ModuleBaseV1_0,
    ''' ModuleBaseV1_1 and ModuleBaseV1_2 in that order. It returns True after a branch completes
    ''' and False when any assignment throws. If mduUSB matches none of the types, no Return runs
    ''' and the function yields the Boolean default, False, which tsbUsbWr_Click reports as a
    ''' failure. Values only go into the object here; nothing is sent to the module.
    ''' </summary>
    Private Function SaveFrmControl() As Boolean
        Try
            '   > 1.0
            If TypeOf (Data.mduUSB) Is ModuleBaseV1_0 Then
                With CType(Data.mduUSB, ModuleBaseV1_0)
                    '   > Module name.
                    .Name = Me.txtName.Text

                    '   > DHCP Enable/Disable.
                    If Me.DhcpOnRadio.Checked Then
                        .EnableDHCP = ModuleBaseV1_0.enmEnable.Enable
                    Else
                        ' Only the DHCP-off path writes the static addressing fields. With DHCP
                        ' on, the IP address, netmask and gateway already held by the object stay
                        ' as they were.
                        .EnableDHCP = ModuleBaseV1_0.enmEnable.Disable

                        '   > IP Address
                        .IPAddress = Me.IpAddressBox.Text

                        '   > Netmask
                        .Netmask = Me.ipdNet.Text

                        '   > Default Gateway
                        .DefaultGateway = Me.ipdDefg.Text
                    End If

                    '   > Set Operation Mode.
                    Select Case Me.ConnectModeCombo.Text
                        ' Matched on the displayed text, so the combo items must read exactly
                        ' these strings. Any other text leaves ConnectMode unchanged.
                        Case "UDP"
                            .ConnectMode = ModuleBaseV1_0.enmConnectMode.UDP

                        Case "TCP (Client)"
                            .ConnectMode = ModuleBaseV1_0.enmConnectMode.TCP_Client

                        Case "TCP (Server)"
                            .ConnectMode = ModuleBaseV1_0.enmConnectMode.TCP_Server
                    End Select

                    ' This type uses a single client slot and a single server slot, index 0, so
                    ' both are always enabled and the count combos are not read.
                    .TcpClients(0).Enable = True
                    .TcpServers(0).Enable = True

                    ' ConnectAt is always PowerUp in every branch; no control sets it.
                    .ConnectAt = ModuleBaseV1_0.enmConnectAt.PowerUp

                    .TcpServers(0).ListenPort = Me.nudTcpServerPorts(0).Value
                    .TcpServers(0).AliveTMout = Me.nudTcpServerTmouts(0).Value

                    .TcpClients(0).RemoteIP = Me.ipdTcpcRems(0).Text
                    .TcpClients(0).RemotePort = Me.nudTcpcRemPorts(0).Value

                    '   > UDP
                    .DesIPLow = Me.ipdUdpDes1.Text
                    .DesIPUp = Me.ipdUdpDes2.Text
                    .SourceIPLow = Me.ipdUdpDes1.Text
                    .SourceIPUp = Me.ipdUdpDes2.Text
                    .SourceUDPPort = Me.nudUdpSorPort.Value

                    '   > PortCfg
                    With .PortCfg
                        ' The combo positions, not their texts, are stored, so the item order in
                        ' each serial-setting combo is the encoding written to PortCfg. Reordering
                        ' the items changes what the module receives.
                        .BaudRate = Me.cmbBaudRate.SelectedIndex
                        .DataBit = Me.cmbDataBit.SelectedIndex
                        .Parity = Me.cmbParity.SelectedIndex
                        .StopBit = Me.cmbStopBit.SelectedIndex
                        .Flow = Me.cmbFlow.SelectedIndex
                        .TypCon = Me.SerialInterfaceCombo.SelectedIndex
                    End With

                    '   > Packet length.
                    .PacketLength = Me.nudPakLen.Value

                    '   > Force Transmit.
                    .ForceTransmit = Me.nudForc.Value

                    '   > Delimiter Hex 1.
                    .DelimiterHex1 = Me.nudDlmHex1.Value

                    '   > Delimiter Hex 2.
                    .DelimiterHex2 = Me.nudDlmHex2.Value

                    '   > Strip character check.
                    .StripChar = Me.cmbStripChar.SelectedIndex
                End With

                ' Reached only if every assignment above succeeded. An exception part way through
                ' goes to the Catch and returns False, and the fields already assigned keep their
                ' new values.
                Return True

                '   > 1.1
            ElseIf TypeOf (Data.mduUSB) Is ModuleBaseV1_1 Then
                With CType(Data.mduUSB, ModuleBaseV1_1)
                    '   > Module name.
                    .Name = Me.txtName.Text

                    '   > DHCP Enable/Disable.
                    If Me.DhcpOnRadio.Checked Then
                        .EnableDHCP = ModuleBaseV1_1.enmEnable.Enable
                    Else
                        .EnableDHCP = ModuleBaseV1_1.enmEnable.Disable

                        '   > IP Address
                        .IPAddress = Me.IpAddressBox.Text

                        '   > Netmask
                        .Netmask = Me.ipdNet.Text

                        '   > Default Gateway
                        .DefaultGateway = Me.ipdDefg.Text
                    End If

                    '   > Set Operation Mode.
                    Select Case Me.ConnectModeCombo.Text
                        Case "UDP"
                            .ConnectMode = ModuleBaseV1_1.enmConnectMode.UDP

                        Case "TCP (Client)"
                            .ConnectMode = ModuleBaseV1_1.enmConnectMode.TCP_Client

                        Case "TCP (Server)"
                            .ConnectMode = ModuleBaseV1_1.enmConnectMode.TCP_Server
                    End Select

                    '   > TCP Client
                    Dim j As Integer
                    ' Enables clients 0 through the selected index and disables the rest. With
                    ' SelectedIndex 1, clients 0 and 1 are enabled and clients 2 and 3 are
                    ' disabled; with SelectedIndex -1, all four are disabled. The fixed bound
                    ' needs TcpClients to hold at least four entries.
                    For j = 0 To 3
                        If (j <= Me.TcpClientCountCombo.SelectedIndex) Then
                            .TcpClients(j).Enable = True
                        Else
                            .TcpClients(j).Enable = False
                        End If
                    Next j

                    '   > TCP Server
                    Dim i As Integer
                    ' Servers follow the same rule as the clients above, driven by
                    ' cmbTcpServerNum.
                    For i = 0 To 3
                        If (i <= Me.cmbTcpServerNum.SelectedIndex) Then
                            .TcpServers(i).Enable = True
                        Else
                            .TcpServers(i).Enable = False
                        End If
                    Next i

                    .ConnectAt = ModuleBaseV1_1.enmConnectAt.PowerUp

                    For Each tcpServer As clsTcpServer In .TcpServers
                        With tcpServer
                            .ListenPort = Me.nudTcpServerPorts(0).Value
                            .AliveTMout = Me.nudTcpServerTmouts(0).Value
                        End With
                    Next

                    ' Each client's Order selects its row in the remote IP and port control
                    ' arrays. Order must lie within those arrays, or the exception sends the
                    ' function to its Catch.
                    For Each tcpClient As clsTcpClient In .TcpClients
                        With tcpClient
                            Dim index As Integer = .Order

                            .RemoteIP = Me.ipdTcpcRems(index).Text
                            .RemotePort = Me.nudTcpcRemPorts(index).Value
                        End With
                    Next

                    '   > UDP
                    .DesIPLow = Me.ipdUdpDes1.Text
                    .DesIPUp = Me.ipdUdpDes2.Text
                    .SourceIPLow = Me.ipdUdpDes1.Text
                    .SourceIPUp = Me.ipdUdpDes2.Text
                    .SourceUDPPort = Me.nudUdpSorPort.Value

                    '   > PortCfg
                    With .PortCfg
                        .BaudRate = Me.cmbBaudRate.SelectedIndex
                        .DataBit = Me.cmbDataBit.SelectedIndex
                        .Parity = Me.cmbParity.SelectedIndex
                        .StopBit = Me.cmbStopBit.SelectedIndex
                        .Flow = Me.cmbFlow.SelectedIndex
                        .TypCon = Me.SerialInterfaceCombo.SelectedIndex
                    End With

                    '   > Packet length.
                    .PacketLength = Me.nudPakLen.Value

                    '   > Force Transmit.
                    .ForceTransmit = Me.nudForc.Value

                    '   > Delimiter Hex 1.
                    .DelimiterHex1 = Me.nudDlmHex1.Value

                    '   > Delimiter Hex 2.
                    .DelimiterHex2 = Me.nudDlmHex2.Value

                    '   > Strip character check.
                    .StripChar = Me.cmbStripChar.SelectedIndex
                End With

                Return True

                '   > 1.2
            ElseIf TypeOf (Data.mduUSB) Is ModuleBaseV1_2 Then
                ' Kept in a local variable because inside the nested With tcpClient block the
                ' leading dot refers to the client, so module fields such as EnableDNS are reached
                ' through mdu.
                Dim mdu As ModuleBaseV1_2 = CType(Data.mduUSB, ModuleBaseV1_2)
                With mdu
                    '   > Module name.
                    .Name = Me.txtName.Text

                    '   > DHCP Enable/Disable.
                    If Me.DhcpOnRadio.Checked Then
                        .EnableDHCP = ModuleBaseV1_2.enmEnable.Enable
                    Else
                        .EnableDHCP = ModuleBaseV1_2.enmEnable.Disable

                        '   > IP Address
                        .IPAddress = Me.IpAddressBox.Text

                        '   > Netmask
                        .Netmask = Me.ipdNet.Text

                        '   > Default Gateway
                        .DefaultGateway = Me.ipdDefg.Text
                    End If

                    '   User DNS
                    If Me.radOnUserDNS.Checked Then
                        ' The primary and secondary DNS servers are written only when user DNS is
                        ' on; otherwise the stored addresses stay as they were.
                        .EnableUserDNS = ModuleBaseV1_2.enmEnable.Enable

                        '   > Primary DNS
                        .PrimaryDNSServer = Me.ipdPriDNS.Text

                        '   > Secondary DNS
                        .SecondaryDNSServer = Me.ipdSeconDNS.Text
                    Else
                        .EnableUserDNS = ModuleBaseV1_2.enmEnable.Disable
                    End If

                    '   > Set Operation Mode.
                    Select Case Me.ConnectModeCombo.Text
                        Case "UDP"
                            .ConnectMode = ModuleBaseV1_2.enmConnectMode.UDP

                        Case "TCP (Client)"
                            .ConnectMode = ModuleBaseV1_2.enmConnectMode.TCP_Client

                        Case "TCP (Server)"
                            .ConnectMode = ModuleBaseV1_2.enmConnectMode.TCP_Server
                    End Select

                    '   > Enable/Disable Number of Udp connection.
                    .UdpEnable = Me.numUdpCon.SelectedIndex + 1

                    '   > TCP Client
                    Dim j As Integer
                    ' Same enabling rule as in the ModuleBaseV1_1 branch: clients up to and
                    ' including the selected index are enabled.
                    For j = 0 To 3
                        If (j <= Me.TcpClientCountCombo.SelectedIndex) Then
                            .TcpClients(j).Enable = True
                        Else
                            .TcpClients(j).Enable = False
                        End If
                    Next j

                    ' Stores the client count as the selected index plus one, so index 2 gives 3,
                    ' matching the three clients enabled by the loop above. UdpEnable uses the
                    ' same rule with numUdpCon.
                    .TcpClientsEnable() = Me.TcpClientCountCombo.SelectedIndex + 1

                    .ConnectAt = ModuleBaseV1_2.enmConnectAt.PowerUp

                    '   > TCP Server
                    Dim i As Integer
                    For i = 0 To 3
                        If (i <= Me.cmbTcpServerNum.SelectedIndex) Then
                            .TcpServers(i).Enable = True
                        Else
                            .TcpServers(i).Enable = False
                        End If
                    Next i

                    .TcpServersEnable() = Me.cmbTcpServerNum.SelectedIndex + 1

                    ' Each server reads its own port and timeout row, chosen by its Order, so
                    ' every Order needs a matching entry in both control arrays.
                    For Each tcpServer As clsTcpServer In .TcpServers
                        With tcpServer
                            Dim index As Integer = .Order

                            .ListenPort = Me.nudTcpServerPorts(index).Value
                            .AliveTMout = Me.nudTcpServerTmouts(index).Value
                        End With
                    Next

                    For Each tcpClient As clsTcpClient In .TcpClients
                        With tcpClient
                            Dim index As Integer = .Order

                            ' Only the first client (Order 0) takes its remote from the free-text
                            ' box txtTcpcRem1, which ShowFormVersion shows only for this module
                            ' type; the other clients use the IP controls.
                            .RemotePort = Me.nudTcpcRemPorts(index).Value

                            If index <> 0 Then
                                .RemoteIP = Me.ipdTcpcRems(index).Text

                            Else
                                If Func.isIPAddress(Me.txtTcpcRem1.Text) Then
                                    mdu.EnableDNS = ModuleBaseV1_2.enmEnable.Disable
                                    .RemoteIP = Me.txtTcpcRem1.Text
                                    .RemoteHostName = ""
                                Else
                                    mdu.EnableDNS = ModuleBaseV1_2.enmEnable.Enable
                                    .RemoteHostName = Me.txtTcpcRem1.Text
                                    .RemoteIP = "0.0.0.0"
                                End If
                            End If

                        End With
                    Next

                    ' UDP targets are indexed by Order like the TCP clients, so every clsUdp entry
                    ' needs a matching row in nudUdpcRemPorts and ipdUdpcRems.
                    For Each udpMode As clsUdp In .UdpModes
                        With udpMode
                            Dim index As Integer = .Order

                            .RemotePort = Me.nudUdpcRemPorts(index).Value
                            .RemoteIP = Me.ipdUdpcRems(index).Text
                        End With
                    Next

                    '   > UDP
                    .DesIPLow = Me.ipdUdpDes1.Text
                    .DesIPUp = Me.ipdUdpDes2.Text
                    .SourceUDPPort = Me.nudUdpSorPort.Value

                    '   > PortCfg
                    With .PortCfg
                        .BaudRate = Me.cmbBaudRate.SelectedIndex
                        .DataBit = Me.cmbDataBit.SelectedIndex
                        .Parity = Me.cmbParity.SelectedIndex
                        .StopBit = Me.cmbStopBit.SelectedIndex
                        .Flow = Me.cmbFlow.SelectedIndex
                        .TypCon = Me.SerialInterfaceCombo.SelectedIndex
                    End With

                    '   > Packet length.
                    If (Me.chkPacket.Checked = False) Then
                        ' An unchecked box writes 0 in place of the spinner value, while nudPakLen
                        ' keeps its number on screen.
                        .PacketLength = 0
                    Else
                        .PacketLength = Me.nudPakLen.Value
                    End If

                    '   > Force Transmit.
                    If (Me.ForceTransmitCheck.Checked = False) Then
                        ' Same rule as the packet length: unchecked writes 0, checked writes
                        ' nudForc.
                        .ForceTransmit = 0
                    Else
                        .ForceTransmit = Me.nudForc.Value
                    End If

                    '   > Delimiter Hex 1.
                    .DelimiterHex1 = Me.nudDlmHex1.Value

                    '   > Delimiter Hex 2.
                    .DelimiterHex2 = Me.nudDlmHex2.Value

                    '   > Strip character check.
                    .StripChar = Me.cmbStripChar.SelectedIndex

                    '   > Enable/Disable Delimiter.
                    If (Me.chkDelimit.Checked = False) Then
                        ' An unchecked box writes NotUse. When checked, the radios choose the
                        ' mode, and if neither radio is checked DelimiterCtrl keeps its previous
                        ' value. The delimiter bytes above are written in every case.
                        .DelimiterCtrl = ModuleBaseV1_2.enmDelimiterCtrl.NotUse

                    ElseIf (Me.chkDelimit.Checked = True) Then

                        If (Me.Delimiter1Radio.Checked = True) Then
                            .DelimiterCtrl = ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1
                        End If

                        If (Me.Delimiter12Radio.Checked = True) Then
                            .DelimiterCtrl = ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1_2
                        End If

                    End If

                End With

                Return True
            End If

        Catch ex As Exception
            ' Any exception, such as an Order outside a control array or a failed conversion, ends
            ' here as False with no message; the caller reports the failure.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the form to the module. After confirmation, SaveFrmControl fills the object,
    ''' WriteAllData sends it, then SaveConfig and ResetSystem run, and the port is closed and
    ''' reopened around the restart. Each step runs only if the previous one returned True.
    ''' </summary>
    Private Sub tsbUsbWr_Click(sender As Object, e As EventArgs) Handles tsbUsbWr.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The form is disabled before the confirmation box. Choosing Cancel exits, and the
            ' Finally block still re-enables the form and restores the cursor.
            Me.EnableFrm(False)

            ' Button2, Cancel, is the default button, so pressing Enter does not start a write.
            If MessageBox.Show("Are you sure to write Module ?", "Question - " & frmMain.ProgramName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Sub

            '   > Save Control.
            If Not Me.SaveFrmControl() Then
                MessageBox.Show("Can not save control.", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.ShowTssl("Can not save control.")
                Exit Sub
            End If

            '   > Write all data.
            If Not Me.Data.mduUSB.WriteAllData() Then
                MessageBox.Show("Can not write all data.", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.ShowTssl("Can not write all data.")
                Exit Sub
            End If

            '   > Save Module.
            If Not Me.Data.mduUSB.SaveConfig() Then
                MessageBox.Show("Can not save module.", "Save module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            '   > Reboot Module.
            If Not Me.Data.mduUSB.ResetSystem() Then
                MessageBox.Show("Can not reboot module.", "Save module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            '   > Close SerialPort.
            Try
                ' The port is closed after ResetSystem so it can be reopened once the module has
                ' restarted. A failure with Err.Number 57 retries the close once; any other error
                ' ends the sequence with only a status-strip message.
                Me.SerialPort1.Close()
            Catch ex As Exception When Err.Number = 57
                SerialPort1.Close()
            Catch ex As Exception
                Me.ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                Exit Sub
            End Try

            '   > Delay Time.
            Delay(13000, True)

            '   > Open SerialPort.
            Try
                ' Opened after the Delay(13000, True) wait. A failed open is retried once at once;
                ' a second failure marks the connection off through DisplayConON(False) and shows
                ' an error.
                Me.SerialPort1.Open()
            Catch ex As Exception
                Try
                    Me.SerialPort1.Open()
                Catch ex1 As Exception
                    Me.DisplayConON(False)
                    MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ShowTssl("Can't Open Port.")
                End Try
            End Try

            MessageBox.Show("Successfully. Write Module.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.ShowTssl("Successfully. Write Module.")

        Catch ex As Exception
            ' Catches exceptions thrown by any step, as opposed to a step returning False, which
            ' is handled above. The Finally block runs in both cases.
            MessageBox.Show("Error! Sub tsbWrite_Click : " & ex.Message, "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.ShowTssl("Error! Sub tsbWrite_Click")
        Finally
            Me.EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reads the module's configuration and calls RefreshControl only when ReadModuleConfig returns
    ''' True, so a failed read leaves the controls as they were.
    ''' </summary>
    Private Sub tsbUsbRd_Click(sender As Object, e As EventArgs) Handles tsbUsbRd.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Me.EnableFrm(False)

            If Me.Data.mduUSB.ReadModuleConfig() Then
                RefreshControl()

                MessageBox.Show("Read module succeeded.", "Read module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.ShowTssl("Read module succeeded.")
            Else
                MessageBox.Show("Not Successfully. Read Config Module", "Read Config Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.ShowTssl("Not Successfully. Read Config Module")
            End If

        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbRead_Click : " & ex.Message, "Read module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.ShowTssl("Error! Sub tsbRead_Click")
        Finally
            Me.EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows, hides and limits controls to suit the module type: packet length tops out at 65535
    ''' for the first two types and at 1024 for ModuleBaseV1_2. The handlers at the end are called
    ''' directly so dependent controls follow the values set here, because assigning an unchanged
    ''' SelectedIndex raises no SelectedIndexChanged event.
    ''' </summary>
    Private Sub ShowFormVersion()

        ' ModuleBaseV1_0 has one client and one server, so both count combos are set to index 0
        ' and hidden with their labels before the handlers at the end run.
        If TypeOf (Me.Data.mduUSB) Is ModuleBaseV1_0 Then
            '   > Disable Dns feature.
            Me.pnlUserDNS.Visible = False

            '   > TCP Server
            Me.cmbTcpServerNum.SelectedIndex = 0
            Me.cmbTcpServerNum.Visible = False
            Me.Label32.Visible = False

            '   > TCP Client
            Me.TcpClientCountCombo.SelectedIndex = 0
            Me.TcpClientCountCombo.Visible = False
            Me.Label89.Visible = False

            ' The first client's remote is entered in the IP control here, since only the
            ' ModuleBaseV1_2 branch of SaveFrmControl reads the free-text box.
            Me.txtTcpcRem1.Visible = False
            Me.ipdTcpcRem1.Visible = True
            Me.Label59.Text = "1:  IP Address"

            '   > Packet Length.
            Me.nudPakLen.Maximum = 65535

        ElseIf TypeOf (Me.Data.mduUSB) Is ModuleBaseV1_1 Then
            '   > Disable Dns feature.
            Me.pnlUserDNS.Visible = False

            '   > TCP Server
            Me.cmbTcpServerNum.SelectedIndex = 0
            ' The server count returns to index 0, but the client count keeps its current
            ' selection.
            Me.cmbTcpServerNum.Visible = True
            Me.Label32.Visible = True

            '   > TCP Client
            Me.TcpClientCountCombo.Visible = True
            Me.Label89.Visible = True

            Me.txtTcpcRem1.Visible = False
            Me.ipdTcpcRem1.Visible = True
            Me.Label59.Text = "1:  IP Address"

            '   > Packet Length.
            Me.nudPakLen.Maximum = 65535

        ElseIf TypeOf (Me.Data.mduUSB) Is ModuleBaseV1_2 Then
            '   > Enable Dns feature.
            Me.pnlUserDNS.Visible = True

            '   > TCP Server
            Me.cmbTcpServerNum.Visible = True
            Me.Label32.Visible = True

            '   > TCP Client
            Me.TcpClientCountCombo.Visible = True
            Me.Label89.Visible = True

            ' Only ModuleBaseV1_2 accepts a host name for the first client, matching the
            ' free-text handling in SaveFrmControl.
            Me.txtTcpcRem1.Visible = True
            Me.ipdTcpcRem1.Visible = False
            Me.Label59.Text = "IP / HostName"

            '   > Packet Length.
            Me.nudPakLen.Maximum = 1024

        End If

        '   > Execute some TcpClient informations.
        cmbTcpcNum_SelectedIndexChanged(Nothing, Nothing)

        '   > Execute some TcpServer informations.
        cmbTcpServerNum_SelectedIndexChanged(Nothing, Nothing)

        '   > Execute Udp connection.
        numUdpCon_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the six MAC bytes from txtMac and copies them into the local object. It then runs
    ''' LoadDefault, SaveConfig and ResetSystem, and reconnects the serial port the same way
    ''' tsbUsbWr_Click does.
    ''' </summary>
    Private Sub btnWrMac_Click(sender As Object, e As EventArgs) Handles btnWrMac.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Me.EnableFrm(False)

            Dim bytArr() As Byte
            ReDim bytArr(5)
            ' Each of the six boxes is read as hex through Func.HexToInt and parsed into a byte. A
            ' value that cannot be parsed, or does not fit in a byte, throws to the outer Catch
            ' before anything is sent.
            For i As Integer = 0 To 5
                bytArr(i) = Byte.Parse(Func.HexToInt(Me.txtMac(i).Text))
            Next i

            With Me.Data.mduUSB

                If Not .WriteMacAddress(bytArr) Then
                    MessageBox.Show("Can not write MacAddress module.", "write MacAddress module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Once the module accepts the address, the same bytes are copied into
                ' MacAddressBytArr for whichever of these three types the object is, and a type
                ' outside them gets no copy. ConstrainedCopy copies all six bytes or none, and
                ' throws if the destination holds fewer than six.
                If TypeOf (Data.mduUSB) Is UsbModuleV1 Then
                    With CType(Data.mduUSB, UsbModuleV1)
                        Array.ConstrainedCopy(bytArr, 0, .MacAddressBytArr, 0, 6)
                    End With
                ElseIf TypeOf (Data.mduUSB) Is clsUsbMduV1_1 Then
                    With CType(Data.mduUSB, clsUsbMduV1_1)
                        Array.ConstrainedCopy(bytArr, 0, .MacAddressBytArr, 0, 6)
                    End With
                ElseIf TypeOf (Data.mduUSB) Is clsUsbMduV1_2 Then
                    With CType(Data.mduUSB, clsUsbMduV1_2)
                        Array.ConstrainedCopy(bytArr, 0, .MacAddressBytArr, 0, 6)
                    End With
                End If

                '   > Laod Default settings.
                If Not .LoadDefault() Then
                    ' LoadDefault runs after the MAC write and before SaveConfig and ResetSystem.
                    ' A False from any of these three stops the sequence before the port is
                    ' touched.
                    MessageBox.Show("Can not set factory module.", "Set Factory module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                '   > Save Module.
                If Not .SaveConfig() Then
                    MessageBox.Show("Can not save module.", "Save module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                '   > Reboot Module.
                If Not .ResetSystem() Then
                    MessageBox.Show("Can not ResetSystem module.", "ResetSystem module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            End With

            '   > Close SerialPort.
            Try
                ' Same close, wait and reopen sequence as in tsbUsbWr_Click, needed because
                ' ResetSystem restarts the module.
                Me.SerialPort1.Close()
            Catch ex As Exception When Err.Number = 57
                SerialPort1.Close()
            Catch ex As Exception
                Me.ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                Exit Sub
            End Try

            '   > Delay Time.
            Delay(13000, True)

            '   > Open SerialPort.
            Try
                Me.SerialPort1.Open()
            Catch ex As Exception
                Try
                    Me.SerialPort1.Open()
                Catch ex1 As Exception
                    Me.DisplayConON(False)
                    MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ShowTssl("Can't Open Port.")
                End Try
            End Try

            MessageBox.Show("Successfully. Write Module.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.ShowTssl("Successfully. Write Module.")

        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbWrite_Click : " & ex.Message, "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.ShowTssl("Error! Sub tsbWrite_Click")
        Finally
            Me.EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
