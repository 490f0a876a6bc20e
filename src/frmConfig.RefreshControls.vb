' Copies the settings of the module object in mduSelected into this configuration form's controls,
' then keeps the controls that depend on each other consistent as the user edits. RefreshControl
' picks one of three branches by the object's runtime type (V1_0, V1_1, V1_2). Each branch fills
' the network, connection-mode, TCP/UDP, serial, packet/delimiter and identity fields, and newer
' types fill more fields. The event handlers enable or show dependent controls from checkbox,
' radio and combo state. Because RefreshControl sets those same checkboxes, radios and combos,
' their handlers can also run while a refresh is in progress.
Option Strict On

Partial Public Class frmConfig
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' The type tests run in the order V1_0, V1_1, V1_2, so an object that matches more than one
   ''' type takes the first matching branch. If mduSelected is Nothing or matches none of them, no
   ''' control is changed.
   ''' </summary>
   Private Sub RefreshControl()

      If TypeOf mduSelected Is ModuleBaseV1_0 Then 'V1_0
         ' The cast gives the With block typed access, so each leading dot reads a member of this
         ' module.
         Dim mduV10Temp As ModuleBaseV1_0 = CType(mduSelected, ModuleBaseV1_0)
         With mduV10Temp

            'Name, DHCP, IP, Netmask, Gatway, ConnectionMode
            Me.txtName.Text = .Name


            If (.EnableDHCP = ModuleBaseV1_0.enmEnable.Enable) Then
               Me.radOnDhcp.Checked = True
               Me.gpbOffDHCP.Enabled = False
               Me.ipdIP.Text = "0.0.0.0"
               Me.ipdNet.Text = "0.0.0.0"
               Me.ipdDefg.Text = "0.0.0.0"
            Else
               Me.radOffDhcp.Checked = True
               Me.gpbOffDHCP.Enabled = True
               Me.ipdIP.Text = .IPAddress
               Me.ipdNet.Text = .Netmask
               Me.ipdDefg.Text = .DefaultGateway
            End If

            ' The combo positions map UDP to 0, TCP client to 1 and TCP server to 2. Any other
            ' mode leaves cmbOpm on its previous index, which may belong to the module shown
            ' before.
            Select Case .ConnectMode
               Case ModuleBaseV1_0.enmConnectMode.UDP
                  Me.cmbOpm.SelectedIndex = 0
               Case ModuleBaseV1_0.enmConnectMode.TCP_Client
                  Me.cmbOpm.SelectedIndex = 1
               Case ModuleBaseV1_0.enmConnectMode.TCP_Server
                  Me.cmbOpm.SelectedIndex = 2
            End Select

            ' This type fills only slot 0 of each TCP control array, and both count combos are
            ' fixed at their first entry.
            Me.cmbTcpcNum.SelectedIndex = 0
            Me.cmbTcpServerNum.SelectedIndex = 0
            ' NumericUpDown.Value throws ArgumentOutOfRangeException when the value lies outside
            ' the control's Minimum..Maximum. Stored ports and timeouts must therefore fit the
            ' ranges set on these controls.
            Me.nudTcpServerTmouts(0).Value = .TcpServers(0).AliveTMout
            Me.nudTcpServerPorts(0).Value = .TcpServers(0).ListenPort
            Me.ipdTcpcRems(0).Text = .TcpClients(0).RemoteIP
            Me.nudTcpcRemPorts(0).Value = .TcpClients(0).RemotePort

            Me.ipdUdpDes1.Text = .DesIPLow
            Me.ipdUdpDes2.Text = .DesIPUp
            Me.nudUdpSorPort.Value = .SourceUDPPort
            Me.numUdpPort1.Value = .DestUDPPort

            'Serial Port Config
            With .PortCfg
               ' Each stored code is used directly as a combo position, so it must match its
               ' item's place in the list. An index past the end of the list throws.
               Me.cmbBaudRate.SelectedIndex = .BaudRate
               Me.cmbDataBit.SelectedIndex = .DataBit
               Me.cmbParity.SelectedIndex = .Parity
               Me.cmbStopBit.SelectedIndex = .StopBit
               Me.cmbFlow.SelectedIndex = .Flow
               Me.cmbSIf.SelectedIndex = .TypCon
            End With

            'Packet, Delimite
            Me.nudPakLen.Value = .PacketLength
            Me.nudForc.Value = .ForceTransmit
            Me.nudDlmHex1.Value = .DelimiterHex1
            Me.nudDlmHex2.Value = .DelimiterHex2
            Me.cmbStripChar.SelectedIndex = .StripChar

            'MDU Name, MDU Version
            Me.lblMduName.Text = .ModuleName
            Me.lblMduVer.Text = .ModuleVer

            'Mac Addressc
            For i As Integer = 0 To 5
               ' Each of the six MAC bytes is formatted by Func.BytToHex into its own textbox, so
               ' MacAddressBytArr needs at least six elements.
               Me.txtMac(i).Text = Func.BytToHex(.MacAddressBytArr(i))
            Next

            'Serial Number
            Me.txtSerial.Text = .SerialNumber

         End With 'V1_0
      ElseIf TypeOf mduSelected Is ModuleBaseV1_1 Then 'V1_1
         Dim mduV11Temp As ModuleBaseV1_1 = CType(mduSelected, ModuleBaseV1_1)
         With mduV11Temp

            'Name, DHCP, IP, Netmask, Gatway, ConnectionMode
            Me.txtName.Text = .Name


            If (.EnableDHCP = ModuleBaseV1_1.enmEnable.Enable) Then
               Me.radOnDhcp.Checked = True
               Me.gpbOffDHCP.Enabled = False
               Me.ipdIP.Text = "0.0.0.0"
               Me.ipdNet.Text = "0.0.0.0"
               Me.ipdDefg.Text = "0.0.0.0"
            Else
               Me.radOffDhcp.Checked = True
               Me.gpbOffDHCP.Enabled = True
               Me.ipdIP.Text = .IPAddress
               Me.ipdNet.Text = .Netmask
               Me.ipdDefg.Text = .DefaultGateway
            End If

            Select Case .ConnectMode
               Case ModuleBaseV1_1.enmConnectMode.UDP
                  Me.cmbOpm.SelectedIndex = 0
               Case ModuleBaseV1_1.enmConnectMode.TCP_Client
                  Me.cmbOpm.SelectedIndex = 1
               Case ModuleBaseV1_1.enmConnectMode.TCP_Server
                  Me.cmbOpm.SelectedIndex = 2
            End Select

            ' The count combos are still fixed at their first entry, but the loops below fill
            ' every TCP slot that has an entry.
            Me.cmbTcpcNum.SelectedIndex = 0
            Me.cmbTcpServerNum.SelectedIndex = 0
            'TCP_Server
            For Each m As clsTcpServer In .TcpServers
               With m
                  ' Order is used directly as the index into the control arrays, so it must lie
                  ' within their bounds. If two entries share an Order, the later one overwrites
                  ' the earlier.
                  Dim OrderTcps As Integer = .Order
                  Me.nudTcpServerPorts(OrderTcps).Value = .ListenPort
                  Me.nudTcpServerTmouts(OrderTcps).Value = .AliveTMout
               End With 'm
            Next 'TCP_Server

            'TCP_Client
            For Each n As clsTcpClient In .TcpClients
               With n
                  Dim OrderTcpc As Integer = n.Order
                  Me.ipdTcpcRems(OrderTcpc).Text = .RemoteIP
                  Me.nudTcpcRemPorts(OrderTcpc).Value = .RemotePort
               End With 'n
            Next 'TCP_Client

            Me.ipdUdpDes1.Text = .DesIPLow
            Me.ipdUdpDes2.Text = .DesIPUp
            Me.nudUdpSorPort.Value = .SourceUDPPort
            Me.numUdpPort1.Value = .DestUDPPort

            'Serial Port Config
            With .PortCfg
               Me.cmbBaudRate.SelectedIndex = .BaudRate
               Me.cmbDataBit.SelectedIndex = .DataBit
               Me.cmbParity.SelectedIndex = .Parity
               Me.cmbStopBit.SelectedIndex = .StopBit
               Me.cmbFlow.SelectedIndex = .Flow
               Me.cmbSIf.SelectedIndex = .TypCon
            End With

            'Packet, Delimteter
            Me.nudPakLen.Value = .PacketLength
            Me.nudForc.Value = .ForceTransmit
            Me.nudDlmHex1.Value = .DelimiterHex1
            Me.nudDlmHex2.Value = .DelimiterHex2
            Me.cmbStripChar.SelectedIndex = .StripChar
            ' This branch never sets radDlm12 itself, so the second delimiter's visibility follows
            ' whatever state that radio button already holds.
            If Me.radDlm12.Checked Then
               Me.nudDlmHex2.Visible = True
               Me.labelDlm2.Visible = True
            Else
               Me.nudDlmHex2.Visible = False
               Me.labelDlm2.Visible = False
            End If

            'MDU Name, MDU Version
            Me.lblMduName.Text = .ModuleName
            Me.lblMduVer.Text = .ModuleVer

            'Mac Address
            For i As Integer = 0 To 5
               Me.txtMac(i).Text = Func.BytToHex(.MacAddressBytArr(i))
            Next

            'Serial Number
            Me.txtSerial.Text = .SerialNumber


         End With ' V1_1
      ElseIf TypeOf mduSelected Is ModuleBaseV1_2 Then ' V1_2
         Dim mduV12Temp As ModuleBaseV1_2 = CType(mduSelected, ModuleBaseV1_2)
         With mduV12Temp

            'Name, DHCP, IP, Netmask, Gatway, ConnectionMode
            Me.txtName.Text = .Name


            If (.EnableDHCP = ModuleBaseV1_2.enmEnable.Enable) Then
               Me.radOnDhcp.Checked = True
               Me.gpbOffDHCP.Enabled = False
               Me.ipdIP.Text = "0.0.0.0"
               Me.ipdNet.Text = "0.0.0.0"
               Me.ipdDefg.Text = "0.0.0.0"
            Else
               Me.radOffDhcp.Checked = True
               Me.gpbOffDHCP.Enabled = True
               Me.ipdIP.Text = .IPAddress
               Me.ipdNet.Text = .Netmask
               Me.ipdDefg.Text = .DefaultGateway
            End If

            'User Domain Name Server
            If .EnableUserDNS = ModuleBaseV1_2.enmEnable.Enable Then
               Me.radOnUserDNS.Checked = True
               Me.ipdPriDNS.Text = .PrimaryDNSServer
               Me.ipdSeconDNS.Text = .SecondaryDNSServer
               Me.gpbOnUserDNS.Enabled = True
            Else
               Me.radOffUserDNS.Checked = True
               Me.ipdPriDNS.Text = "0.0.0.0"
               Me.ipdSeconDNS.Text = "0.0.0.0"
               Me.gpbOnUserDNS.Enabled = False
            End If

            'Connect Mode
            Select Case .ConnectMode
               Case ModuleBaseV1_2.enmConnectMode.UDP
                  Me.cmbOpm.SelectedIndex = 0
               Case ModuleBaseV1_2.enmConnectMode.TCP_Client
                  Me.cmbOpm.SelectedIndex = 1
               Case ModuleBaseV1_2.enmConnectMode.TCP_Server
                  Me.cmbOpm.SelectedIndex = 2
            End Select

            'TCP_Server and TCP_Client .SelectedIndex = 0 = .TcpServerEnable - 1
            Me.cmbTcpcNum.SelectedIndex = (.TcpClientsEnable - 1)
            ' The enable counts start at 1 and combo indexes start at 0. For example, a
            ' TcpServersEnable of 3 selects index 2, and a count of 0 gives -1, which clears the
            ' selection.
            Me.cmbTcpServerNum.SelectedIndex = (.TcpServersEnable - 1)

            'TCP_Server
            For Each tcpServer As clsTcpServer In .TcpServers
               With tcpServer
                  Dim OrderTcps As Integer = .Order
                  Me.nudTcpServerPorts(OrderTcps).Value = .ListenPort
                  Me.nudTcpServerTmouts(OrderTcps).Value = .AliveTMout
               End With
            Next

            'TCP_Client
            For Each tcpClient As clsTcpClient In .TcpClients
               With tcpClient
                  Dim OrderTcpc As Integer = .Order
                  Me.nudTcpcRemPorts(OrderTcpc).Value = .RemotePort
                  If OrderTcpc <> 0 Then 'Tcpc2 vs Tcpc3
                     Me.ipdTcpcRems(OrderTcpc).Text = .RemoteIP
                  Else 'Tcpc1
                     Me.ipdTcpcRems(OrderTcpc).Text = "0.0.0.0"
                     ' mduV12Temp is named explicitly because inside the inner With block the
                     ' leading dot refers to tcpClient.
                     If mduV12Temp.EnableDNS = ModuleBaseV1_2.enmEnable.Enable Then
                        Me.txtTcpcRem1.Text = .RemoteHostName
                     Else
                        Me.txtTcpcRem1.Text = .RemoteIP
                     End If
                  End If  'Tcpc1
               End With
            Next

            ' UDP
            For Each udpMode As clsUdp In .UdpModes
               With udpMode
                  Dim OrderUdps As Integer = .Order
                  ' UDP entries are placed by Order in the same way as the TCP ones, so the same
                  ' bounds rule applies.
                  Me.nudUdpcRemPorts(OrderUdps).Value = .RemotePort
                  Me.ipdUdpcRems(OrderUdps).Text = .RemoteIP
               End With
            Next
            ' UdpEnable is mapped the same way as the TCP counts. When the index changes,
            ' numUdpCon_SelectedIndexChanged runs and shows the matching number of UDP panels.
            Me.numUdpCon.SelectedIndex = (.UdpEnable - 1)
            ' End UDP

            Me.ipdUdpDes1.Text = .DesIPLow
            Me.ipdUdpDes2.Text = .DesIPUp
            Me.nudUdpSorPort.Value = .SourceUDPPort
            ' End UDP

            'Serial Port Config
            With .PortCfg
               Me.cmbBaudRate.SelectedIndex = .BaudRate
               Me.cmbDataBit.SelectedIndex = .DataBit
               Me.cmbParity.SelectedIndex = .Parity
               Me.cmbStopBit.SelectedIndex = .StopBit
               Me.cmbFlow.SelectedIndex = .Flow
               Me.cmbSIf.SelectedIndex = .TypCon
            End With

            'Packet, Delimteter

            If .PacketLength < 20 Then
               ' A stored length below 20 means packet mode is off: the box is cleared, and the
               ' field is disabled and reset to 20. For example, 0 shows unchecked with 20, while
               ' 64 shows checked with 64.
               Me.chkPacket.Checked = False
               Me.nudPakLen.Enabled = False
               Me.nudPakLen.Value = 20
            Else
               Me.chkPacket.Checked = True
               Me.nudPakLen.Enabled = True
               Me.nudPakLen.Value = .PacketLength
            End If

            ' This uses the same scheme with a threshold of 10. For example, a stored 5 shows
            ' unchecked with 10, while 25 shows checked with 25.
            If .ForceTransmit < 10 Then
               Me.chkTmr.Checked = False
               Me.nudForc.Enabled = False
               Me.nudForc.Value = 10
            Else
               Me.chkTmr.Checked = True
               Me.nudForc.Enabled = True
               Me.nudForc.Value = .ForceTransmit
            End If
            Me.nudDlmHex1.Value = .DelimiterHex1
            Me.nudDlmHex2.Value = .DelimiterHex2
            Me.cmbStripChar.SelectedIndex = .StripChar
            '3 chieu
            Select Case .DelimiterCtrl
               ' NotUse only clears the checkbox, so whichever delimiter radio button was last
               ' selected stays selected.
               Case ModuleBaseV1_2.enmDelimiterCtrl.NotUse ' Not Use(0)
                  Me.chkDelimit.Checked = False
               Case ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1 ' Delimiter 1(1)
                  Me.chkDelimit.Checked = True
                  Me.radDlm1.Checked = True
               Case ModuleBaseV1_2.enmDelimiterCtrl.Delimiter1_2 ' Delimiter 1 -2(2)
                  Me.chkDelimit.Checked = True
                  Me.radDlm12.Checked = True
            End Select

            ' The group's enabled state is set explicitly from the checkbox after the Select Case,
            ' so it is correct even if setting Checked raised no event.
            If Not Me.chkDelimit.Checked Then
               Me.gpbDlm.Enabled = False
            Else
               Me.gpbDlm.Enabled = True
            End If

            ' Unlike the V1_1 branch, this one also toggles lbDelRange with the second delimiter
            ' field.
            If Me.radDlm12.Checked Then
               Me.nudDlmHex2.Visible = True
               Me.labelDlm2.Visible = True
               Me.lbDelRange.Visible = True
            Else
               Me.nudDlmHex2.Visible = False
               Me.labelDlm2.Visible = False
               Me.lbDelRange.Visible = False
            End If

            'MDU Name, MDU Version
            Me.lblMduName.Text = .ModuleName
            Me.lblMduVer.Text = .ModuleVer

            'Mac Address
            For i As Integer = 0 To 5
               Me.txtMac(i).Text = Func.BytToHex(.MacAddressBytArr(i))
            Next

            'Serial Number
            Me.txtSerial.Text = .SerialNumber
         End With
      End If

   End Sub


   ''' <summary>
   ''' An index of -1 (no selection, for example after a count of 0) leaves the panels as they are.
   ''' The loops assume pnlUdpcRems has four panels.
   ''' </summary>
   Private Sub numUdpCon_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numUdpCon.SelectedIndexChanged
      If Me.numUdpCon.SelectedIndex = -1 Then
         Exit Sub
      ElseIf TypeOf mduSelected Is ModuleBaseV1_2 OrElse TypeOf mduSelected Is ModuleBaseV1_1 Then
         ' Panels 0 through the selected index are shown and the rest are hidden. For example,
         ' index 1 shows panels 0 and 1 and hides panels 2 and 3.
         For i As Integer = 0 To 3
            If i <= Me.numUdpCon.SelectedIndex Then
               Me.pnlUdpcRems(i).Visible = True
            Else
               Me.pnlUdpcRems(i).Visible = False
            End If
         Next
      ElseIf TypeOf mduSelected Is ModuleBaseV1_0 Then
         ' V1_0 modules always show only the first UDP panel, whatever the combo holds.
         Me.pnlUdpcRems(0).Visible = True
         For i As Integer = 1 To 3
            Me.pnlUdpcRems(i).Visible = False
         Next
      End If
   End Sub

   ''' <summary>
   ''' This handler also runs when RefreshControl sets a delimiter radio button and the state
   ''' changes. It keeps the second delimiter field, its label and the range label visible only for
   ''' the two-delimiter option.
   ''' </summary>
   Private Sub radDlm12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDlm12.CheckedChanged
      If Me.radDlm12.Checked Then
         Me.nudDlmHex2.Visible = True
         Me.labelDlm2.Visible = True
         Me.lbDelRange.Visible = True
      Else
         Me.nudDlmHex2.Visible = False
         Me.labelDlm2.Visible = False
         Me.lbDelRange.Visible = False
      End If
   End Sub

   ''' <summary>
   ''' Only the enabled state follows the checkbox. The value is left untouched, so re-checking
   ''' restores whatever number was there.
   ''' </summary>
   Private Sub chkPacket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPacket.CheckedChanged
      If Not Me.chkPacket.Checked Then
         Me.nudPakLen.Enabled = False
      Else
         Me.nudPakLen.Enabled = True
      End If
   End Sub

   ''' <summary>
   ''' The force-transmit field is enabled only while the timer checkbox is checked. As with the
   ''' packet length, its value is kept.
   ''' </summary>
   Private Sub chkTmr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTmr.CheckedChanged
      If Not Me.chkTmr.Checked Then
         Me.nudForc.Enabled = False
      Else
         Me.nudForc.Enabled = True
      End If
   End Sub

   ''' <summary>
   ''' Checking the box enables the delimiter group and recomputes the second field's visibility,
   ''' but lbDelRange is not changed here. Unchecking only disables the group and leaves visibility
   ''' as it was.
   ''' </summary>
   Private Sub chkDelimit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelimit.CheckedChanged
      If Me.chkDelimit.Checked Then
         Me.gpbDlm.Enabled = True

         If Me.radDlm12.Checked Then
            Me.nudDlmHex2.Visible = True
            Me.labelDlm2.Visible = True
         Else
            Me.nudDlmHex2.Visible = False
            Me.labelDlm2.Visible = False
         End If

      Else
         Me.gpbDlm.Enabled = False
      End If
   End Sub
End Class
