' Loads the configuration of the connected module into the form's controls and drives the connect
' and disconnect button. tsbCon_Click opens the port, calls ReadModuleConfig on Data.mduUSB, and
' only when that returns True calls RefreshControl to copy the object's values into the controls.
' RefreshControl picks one of three branches by the runtime type of Data.mduUSB, and each later
' model type fills more controls than the one before. The button's Text decides whether a click
' connects or disconnects, SerialPort1 is shared by both paths, and the timer tick only raises
' timeOutFlag.
#Region "Imports"

Imports System.IO.Ports

#End Region

Partial Public Class frmMain
    Inherits Form

#Region "Declare Variables"

#End Region

#Region "Forms Control"

#Region "Textbox"

#Region "Panel"
#End Region

#End Region

#Region "IP Address"

#End Region

#Region "NumericUpDown"

#End Region

#Region "ComboBox"

#End Region

#End Region

#Region "Controls"

#End Region

    ''' <summary>
    ''' The TypeOf tests run in order V1_0, V1_1, V1_2, and TypeOf also matches derived types, so
    ''' the first match wins. If Data.mduUSB is none of these types, no control is touched.
    ''' </summary>
    Private Sub RefreshControl()
        If TypeOf Data.mduUSB Is ModuleBaseV1_0 Then
            With CType(Data.mduUSB, ModuleBaseV1_0)
                txtName.Text = .Name
                If .EnableDHCP = ModuleBaseV1_0.enmEnable.Enable Then
                    DhcpOnRadio.Checked = True
                    DhcpOffGroup.Enabled = False
                    IpAddressBox.Text = "0.0.0.0"
                    ipdNet.Text = "0.0.0.0"
                    ipdDefg.Text = "0.0.0.0"
                Else
                    radOffDhcp.Checked = True
                    DhcpOffGroup.Enabled = True
                    IpAddressBox.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End If

                ' Maps UDP to 0, TCP_Client to 1 and TCP_Server to 2. Any other mode leaves the
                ' combo's previous selection in place.
                Select Case .ConnectMode
                    Case ModuleBaseV1_0.enmConnectMode.UDP
                        ConnectModeCombo.SelectedIndex = 0
                    Case ModuleBaseV1_0.enmConnectMode.TCP_Client
                        ConnectModeCombo.SelectedIndex = 1
                    Case ModuleBaseV1_0.enmConnectMode.TCP_Server
                        ConnectModeCombo.SelectedIndex = 2
                End Select

                ' The counts are 1-based while combo indexes are 0-based, so a count of 1 selects
                ' index 0. A count of 0 gives -1, which clears the selection, and a count past the
                ' item count makes the setter throw.
                TcpClientCountCombo.SelectedIndex = .TcpClientEnableNum - 1
                cmbTcpServerNum.SelectedIndex = .TcpServerEnableNum - 1

                ' This model fills only the first server slot and the first client slot; the other
                ' slots keep whatever they showed before.
                nudTcpServerTmouts(0).Value = .TcpServers(0).AliveTMout
                nudTcpServerPorts(0).Value = .TcpServers(0).ListenPort
                ipdTcpcRems(0).Text = .TcpClients(0).RemoteIP
                nudTcpcRemPorts(0).Value = .TcpClients(0).RemotePort

                ipdUdpDes1.Text = .DesIPLow
                ipdUdpDes2.Text = .DesIPUp
                nudUdpSorPort.Value = .SourceUDPPort

                With .PortCfg
                    ' Each enum value is used directly as the combo index, so the enum order must
                    ' match the order of the combo's items. For example, a BaudRate value of 3
                    ' selects the fourth item.
                    cmbBaudRate.SelectedIndex = CInt(.BaudRate)
                    cmbDataBit.SelectedIndex = CInt(.DataBit)
                    cmbParity.SelectedIndex = CInt(.Parity)
                    cmbStopBit.SelectedIndex = CInt(.StopBit)
                    cmbFlow.SelectedIndex = CInt(.Flow)
                    SerialInterfaceCombo.SelectedIndex = CInt(.TypCon)
                End With

                ' A length under 20 counts as packet mode off. For example, 15 leaves the box
                ' unchecked, disabled and set to 0.
                If .PacketLength < 20 Then
                    chkPacket.Checked = False
                    nudPakLen.Enabled = False
                    nudPakLen.Value = 0
                Else
                    chkPacket.Checked = True
                    nudPakLen.Enabled = True
                    nudPakLen.Value = .PacketLength
                End If

                nudForc.Value = .ForceTransmit

                nudDlmHex1.Value = .DelimiterHex1
                nudDlmHex2.Value = .DelimiterHex2
                cmbStripChar.SelectedIndex = CInt(.StripChar)

                lblMduName.Text = .ModuleName
                ModuleVersionLabel.Text = .ModuleVer

                ' The six MAC bytes go into six text boxes, each converted by Func.BytToHex.
                For i As Integer = 0 To 5
                    txtMac(i).Text = Func.BytToHex(.MacAddressBytArr(i))
                Next

                txtSerial.Text = .SerialNumber


            End With


        ElseIf TypeOf Data.mduUSB Is ModuleBaseV1_1 Then
            With CType(Data.mduUSB, ModuleBaseV1_1)
                txtName.Text = .Name
                If .EnableDHCP = ModuleBaseV1_1.enmEnable.Enable Then
                    DhcpOnRadio.Checked = True
                    DhcpOffGroup.Enabled = False
                    IpAddressBox.Text = "0.0.0.0"
                    ipdNet.Text = "0.0.0.0"
                    ipdDefg.Text = "0.0.0.0"
                Else
                    radOffDhcp.Checked = True
                    DhcpOffGroup.Enabled = True
                    IpAddressBox.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End If

                Select Case .ConnectMode
                    Case ModuleBaseV1_1.enmConnectMode.UDP
                        ConnectModeCombo.SelectedIndex = 0
                    Case ModuleBaseV1_1.enmConnectMode.TCP_Client
                        ConnectModeCombo.SelectedIndex = 1
                    Case ModuleBaseV1_1.enmConnectMode.TCP_Server
                        ConnectModeCombo.SelectedIndex = 2
                End Select

                TcpClientCountCombo.SelectedIndex = .TcpClientEnableNum - 1
                cmbTcpServerNum.SelectedIndex = .TcpServerEnableNum - 1

                ' Each entry is placed by its own Order field, not by its position in the list, so
                ' Order must be a valid index into the control arrays.
                For Each TcpServer In .TcpServers
                    With TcpServer
                        Dim idx As Integer = .Order
                        nudTcpServerPorts(idx).Value = .ListenPort
                        nudTcpServerTmouts(idx).Value = .AliveTMout
                    End With
                Next

                For Each TcpClient In .TcpClients
                    With TcpClient
                        Dim idx As Integer = .Order
                        ipdTcpcRems(idx).Text = .RemoteIP
                        nudTcpcRemPorts(idx).Value = .RemotePort
                    End With
                Next

                ipdUdpDes1.Text = .DesIPLow
                ipdUdpDes2.Text = .DesIPUp
                nudUdpSorPort.Value = .SourceUDPPort

                With .PortCfg
                    cmbBaudRate.SelectedIndex = CInt(.BaudRate)
                    cmbDataBit.SelectedIndex = CInt(.DataBit)
                    cmbParity.SelectedIndex = CInt(.Parity)
                    cmbStopBit.SelectedIndex = CInt(.StopBit)
                    cmbFlow.SelectedIndex = CInt(.Flow)
                    SerialInterfaceCombo.SelectedIndex = CInt(.TypCon)
                End With

                ' Unlike the other two branches, this one writes PacketLength and ForceTransmit
                ' with no threshold check. NumericUpDown.Value throws if a value falls outside the
                ' control's Minimum to Maximum range.
                nudPakLen.Value = .PacketLength
                nudForc.Value = .ForceTransmit

                nudDlmHex1.Value = .DelimiterHex1
                nudDlmHex2.Value = .DelimiterHex2
                cmbStripChar.SelectedIndex = CInt(.StripChar)
                lblMduName.Text = .ModuleName
                ModuleVersionLabel.Text = .ModuleVer

                For i As Integer = 0 To 5
                    txtMac(i).Text = Func.BytToHex(.MacAddressBytArr(i))
                Next

                txtSerial.Text = .SerialNumber


            End With

        ElseIf TypeOf Data.mduUSB Is ModuleBaseV1_2 Then
            With CType(Data.mduUSB, ModuleBaseV1_2)
                txtName.Text = .Name
                If .EnableDHCP = ModuleBaseV1_2.enmEnable.Enable Then
                    DhcpOnRadio.Checked = True
                    DhcpOffGroup.Enabled = False
                    IpAddressBox.Text = "0.0.0.0"
                    ipdNet.Text = "0.0.0.0"
                    ipdDefg.Text = "0.0.0.0"
                Else
                    radOffDhcp.Checked = True
                    DhcpOffGroup.Enabled = True
                    IpAddressBox.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End If

                If .EnableUserDNS = ModuleBaseV1_2.enmEnable.Enable Then
                    radOnUserDNS.Checked = True

                    ipdPriDNS.Text = .PrimaryDNSServer
                    ipdSeconDNS.Text = .SecondaryDNSServer
                    gpbOnUserDNS.Enabled = True
                Else
                    radOffUserDNS.Checked = True

                    ipdPriDNS.Text = "0.0.0.0"
                    ipdSeconDNS.Text = "0.0.0.0"
                    gpbOnUserDNS.Enabled = False
                End If

                Select Case .ConnectMode
                    Case ModuleBaseV1_2.enmConnectMode.UDP
                        ConnectModeCombo.SelectedIndex = 0
                    Case ModuleBaseV1_2.enmConnectMode.TCP_Client
                        ConnectModeCombo.SelectedIndex = 1
                    Case ModuleBaseV1_2.enmConnectMode.TCP_Server
                        ConnectModeCombo.SelectedIndex = 2
                End Select

                ' The clamp is written back into the module object, so Data.mduUSB itself ends up
                ' holding at most 4. For example, 6 becomes 4 and selects index 3.
                If .TcpClientsEnable > 4 Then
                    .TcpClientsEnable = 4
                End If

                TcpClientCountCombo.SelectedIndex = .TcpClientsEnable - 1

                If .TcpServersEnable > 4 Then
                    .TcpServersEnable = 4
                End If

                cmbTcpServerNum.SelectedIndex = .TcpServersEnable - 1

                For Each TcpServer In .TcpServers
                    With TcpServer
                        Dim idx As Integer = .Order
                        nudTcpServerPorts(idx).Value = .ListenPort
                        nudTcpServerTmouts(idx).Value = .AliveTMout
                    End With
                Next

                For Each TcpClient In .TcpClients
                    With TcpClient
                        Dim idx As Integer = .Order
                        nudTcpcRemPorts(idx).Value = .RemotePort
                        If idx <> 0 Then
                            ipdTcpcRems(idx).Text = .RemoteIP
                        Else
                            ipdTcpcRems(idx).Text = "0.0.0.0"
                            If CType(Data.mduUSB, ModuleBaseV1_2).EnableDNS = ModuleBaseV1_2.enmEnable.Enable Then
                                txtTcpcRem1.Text = .RemoteHostName
                            Else
                                txtTcpcRem1.Text = .RemoteIP
                            End If
                        End If
                    End With
                Next

                ' Clamped and written back in the same way as the TCP counts, so the panel loop
                ' below never indexes past the four panels.
                If .UdpEnable > 4 Then
                    .UdpEnable = 4
                End If

                numUdpCon.SelectedIndex = .UdpEnable - 1
                ' Only the first UdpEnable panels are shown. For example, UdpEnable = 2 shows
                ' panels 0 and 1 and hides panels 2 and 3.
                For i As Integer = 0 To 3
                    If i < .UdpEnable Then
                        pnlUdpcRems(i).Visible = True
                    Else
                        pnlUdpcRems(i).Visible = False
                    End If
                Next

                ' The UDP entries are placed by Order, like the TCP entries above. Entries for
                ' hidden panels are still written into their controls.
                For Each UdpMode In .UdpModes
                    With UdpMode
                        Dim idx As Integer = .Order
                        nudUdpcRemPorts(idx).Value = .RemotePort
                        ipdUdpcRems(idx).Text = .RemoteIP
                    End With
                Next

                ipdUdpDes1.Text = .DesIPLow
                ipdUdpDes2.Text = .DesIPUp
                nudUdpSorPort.Value = .SourceUDPPort

                With .PortCfg
                    cmbBaudRate.SelectedIndex = CInt(.BaudRate)
                    cmbDataBit.SelectedIndex = CInt(.DataBit)
                    cmbParity.SelectedIndex = CInt(.Parity)
                    cmbStopBit.SelectedIndex = CInt(.StopBit)
                    cmbFlow.SelectedIndex = CInt(.Flow)
                    SerialInterfaceCombo.SelectedIndex = CInt(.TypCon)
                End With


                'Packet length 
                If .PacketLength < 20 Then
                    chkPacket.Checked = False
                    nudPakLen.Enabled = False
                    ' When the length is under 20, this model shows 20 in the disabled box instead
                    ' of the 0 used by the V1_0 branch.
                    nudPakLen.Value = 20
                Else
                    chkPacket.Checked = True
                    nudPakLen.Enabled = True
                    nudPakLen.Value = .PacketLength
                End If

                'Force transmit
                If .ForceTransmit < 10 Then
                    ' The threshold here is 10. For example, 5 leaves the box unchecked, disables
                    ' the field and shows 10; 25 checks the box and shows 25.
                    ForceTransmitCheck.Checked = False
                    nudForc.Enabled = False
                    nudForc.Value = 10
                Else
                    ForceTransmitCheck.Checked = True
                    nudForc.Enabled = True
                    nudForc.Value = .ForceTransmit
                End If

                'Delimiter

                nudDlmHex1.Value = .DelimiterHex1
                nudDlmHex2.Value = .DelimiterHex2
                cmbStripChar.SelectedIndex = CInt(.StripChar)
                ' NotUse changes neither delimiter radio, and a value outside the three cases
                ' changes nothing, so the radios keep their earlier state in those cases.
                Select Case .DelimiterCtrl
                    Case ModuleBaseV1_2.enmDelimiterCtrl.NotUse
                        chkDelimit.Checked = False
                        DelimiterGroup.Enabled = False

                    Case ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1
                        chkDelimit.Checked = True
                        DelimiterGroup.Enabled = True
                        Delimiter1Radio.Checked = True

                    Case ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1_2
                        chkDelimit.Checked = True
                        DelimiterGroup.Enabled = True
                        Delimiter12Radio.Checked = True

                End Select

                ' Visibility of the second delimiter follows whatever Delimiter12Radio currently
                ' holds. After NotUse, that can be a state left from an earlier refresh.
                If Delimiter12Radio.Checked = True Then
                    nudDlmHex2.Visible = True
                    labelDlm2.Visible = True
                    lbDelRange.Visible = True
                Else
                    nudDlmHex2.Visible = False
                    labelDlm2.Visible = False
                    lbDelRange.Visible = False
                End If

                lblMduName.Text = .ModuleName
                ModuleVersionLabel.Text = .ModuleVer

                For i As Integer = 0 To 5
                    txtMac(i).Text = Func.BytToHex(.MacAddressBytArr(i))
                Next

                txtSerial.Text = .SerialNumber

            End With
        End If
    End Sub

    ''' <summary>
    ''' When the button reads "Connect", the click opens the port and loads the config; when it
    ''' reads "Disconnect", it closes the port. Any other text only toggles the cursor and form
    ''' enabling.
    ''' </summary>
    Private Sub tsbCon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbUsbCon.Click
        Try
            ' The Finally block at the end restores the cursor and calls EnableFrm(True) on every
            ' exit, including the Exit Sub lines and the outer Catch.
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)
            If tsbUsbCon.Text = "Connect" Then
                ' If OpenPort returns False, the sub returns right away without calling
                ' DisplayConON.
                If OpenPort() = False Then
                    Exit Sub
                Else
                    ' The connected display is set before the config read, so if ReadModuleConfig
                    ' returns False it stays set and the port remains open; only a message is
                    ' shown.
                    Call DisplayConON(True)
                    ShowFormVersion()
                    ' RefreshControl depends on the values that ReadModuleConfig has just loaded
                    ' into Data.mduUSB, so it runs only when that call returns True.
                    If Data.mduUSB.ReadModuleConfig() = True Then
                        Call RefreshControl()
                        MessageBox.Show("Connect module succeeded.", "Connect module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ShowTssl("Connect module succeeded.")
                    Else
                        MessageBox.Show("Not Successfully. Load Config Module", "Load Config Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ShowTssl("Not Successfully. Load Config Module")
                    End If

                End If
            ElseIf tsbUsbCon.Text = "Disconnect" Then
                ' A failed close whose VB Err number is 57 is retried once with a second Close.
                ' Any other exception is shown in a message box, and DisplayConON(False) runs in
                ' every case.
                Try
                    If Me.SerialPort1.IsOpen Then
                        Me.SerialPort1.Close()
                    End If
                Catch portErr As Exception When Err.Number = 57
                    Me.SerialPort1.Close()
                Catch exp As Exception
                    MessageBox.Show(exp.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Call DisplayConON(False)
                End Try
            End If
        Catch exp As Exception
            ' Any exception in the connect or disconnect path arrives here. The port is closed
            ' with the same number-57 retry, and the original exception's message is then shown
            ' both in a message box and through ShowTssl.
            Try
                If Me.SerialPort1.IsOpen Then
                    Me.SerialPort1.Close()
                End If
            Catch portErr As Exception When Err.Number = 57
                Me.SerialPort1.Close()
            Catch exp2 As Exception
                MessageBox.Show(exp2.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Call DisplayConON(False)
                MessageBox.Show(exp.Message, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ShowTssl(exp.Message)
            End Try

            ' Exit Sub inside the Catch still runs the outer Finally, so the form and cursor are
            ' restored after an error too.
            Exit Sub
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Each tick only sets timeOutFlag to True. Nothing here clears the flag or stops the timer, so
    ''' the flag stays True until other code assigns it.
    ''' </summary>
    Private Sub tmrTmOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTmOut.Tick
        'just set flag to inform Application Time-Out
        timeOutFlag = True
    End Sub


End Class
