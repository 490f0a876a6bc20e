' Holds one LAN module's configuration as a 400-byte image and exchanges it with the device over
' UDP broadcast. ReadModule asks SendCommand for the whole image and hands it to FillDataCfg.
' FillDataCfg unpacks fixed byte offsets into the base-class properties and keeps the received
' array as m_bytData. WriteModule runs GetDataWrite to pack the properties back into that same
' array at the same offsets, then sends it. Reset, default, save, MAC and serial writes are short
' commands through SendCommand whose reply is judged by its first byte (Ack or NoAck). Every
' command addresses the module by its SerialNumber and uses the shared frmMain.udpClient for both
' send and receive.
Imports System.Net
Imports System.Net.Sockets


Public Class LanModule2
    Inherits ModuleBaseV1_2
    Implements ILanMduable
    ''' <summary>
    ''' Backing flag for isReadFinish; within this class it is only set, to False, by the
    ''' constructor.
    ''' </summary>
    Private m_isReadFinish As Boolean = False
    ''' <summary>
    ''' Position value passed to the constructor and exposed read-only through Order; nothing here
    ''' changes it later.
    ''' </summary>
    Private m_Order As Byte
    Private m_KeyIP As String
    ''' <summary>
    ''' Configuration image with indexes 0 to 399, zero-filled until first used. GetDataWrite writes
    ''' into it and FillDataCfg replaces it with the array it was given. Its length is the size that
    ''' ReadModule and WriteModule request.
    ''' </summary>
    Private m_bytData(399) As Byte

    ''' <summary>
    ''' This and the following Shadows properties only forward to the base members so ILanMduable
    ''' can be implemented over the base-class storage. Only EnableDHCP converts its value.
    ''' </summary>
    Public Shadows Property Name() As String Implements ILanMduable.Name
        Get
            Return MyBase.Name
        End Get
        Set(ByVal value As String)
            MyBase.Name = value
        End Set
    End Property
    Public Shadows Property MacAddress() As String Implements ILanMduable.MacAddress
        Get
            Return MyBase.MacAddress
        End Get
        Set(ByVal value As String)
            MyBase.MacAddress = value
        End Set
    End Property
    Public Shadows Property Netmask() As String Implements ILanMduable.Netmask
        Get
            Return MyBase.Netmask
        End Get
        Set(ByVal value As String)
            MyBase.Netmask = value
        End Set
    End Property
    Public Shadows Property DefaultGateway() As String Implements ILanMduable.DefaultGateway
        Get
            Return MyBase.DefaultGateway
        End Get
        Set(ByVal value As String)
            MyBase.DefaultGateway = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the base enmEnable value as a raw byte so it can be stored directly at image byte
    ''' 164.
    ''' </summary>
    Public Shadows Property EnableDHCP() As Byte Implements ILanMduable.EnableDHCP
        Get
            Return CByte(MyBase.EnableDHCP)
        End Get
        Set(ByVal value As Byte)
            ' Any byte is cast into enmEnable without a range check, so a device value that
            ' matches no member is kept as is.
            MyBase.EnableDHCP = CType(value, enmEnable)
        End Set
    End Property
    Public Shadows Property PortCfg() As clsPortCfg Implements ILanMduable.PortCfg
        Get
            Return MyBase.PortCfg
        End Get
        Set(ByVal value As clsPortCfg)
            MyBase.PortCfg = value
        End Set
    End Property
    Public Shadows Property IPAddress() As String Implements ILanMduable.IPAddress
        Get
            Return MyBase.IPAddress
        End Get
        Set(ByVal value As String)
            MyBase.IPAddress = value
        End Set
    End Property

    ' Read classModule --- Start
    Public Property isReadFinish() As Boolean Implements ILanMduable.isReadFinish
        Get
            Return Me.m_isReadFinish
        End Get
        Set(ByVal value As Boolean)
            Me.m_isReadFinish = value
        End Set
    End Property
    Public Overrides ReadOnly Property strErrTitle() As String
        Get
            ' Message-box title naming the object and its KeyIP, in the form "Error!  Obj
            ' <ToString>(<KeyIP>) - <ProgramName>".
            Return "Error!  Obj " & Me.ToString & "(" & KeyIP & ") - " & frmMain.ProgramName
        End Get
    End Property
    ''' <summary>
    ''' Only stores the identifiers; the image stays zero-filled until ReadModule or GetDataWrite
    ''' fills it.
    ''' </summary>
    Public Sub New(ByVal Order As Byte, ByVal KeyIP As String)
        Me.m_Order = Order
        Me.m_KeyIP = KeyIP
        Me.isReadFinish = False
    End Sub
    ''' <summary>
    ''' Packs the current properties into m_bytData at the same offsets FillDataCfg reads, so a read
    ''' followed by a write round-trips those fields. Bytes it never sets, such as 0..23, 171..191,
    ''' 224..255 and 344..351, keep whatever the image already held.
    ''' </summary>
    Public Function GetDataWrite() As Boolean
        Try
            With Me
                ' Write Identification
                Array.ConstrainedCopy(Func.GetBytes(.SerialNumber, 4), 0, Me.m_bytData, 24, 4)
                Array.ConstrainedCopy(Me.MacAddressBytArr, 0, Me.m_bytData, 28, 6)
                Array.ConstrainedCopy(Func.GetBytes(.Name, 16), 0, Me.m_bytData, 128, 16)
                ' Write Network Config
                Array.ConstrainedCopy(.IPAddressBytArr, 0, Me.m_bytData, 144, 4)
                Array.ConstrainedCopy(.DefaultGatewayBytArr, 0, Me.m_bytData, 148, 4)
                Array.ConstrainedCopy(.NetmaskBytArr, 0, Me.m_bytData, 152, 4)
                Array.ConstrainedCopy(.PrimaryDNSServerBytArr, 0, Me.m_bytData, 156, 4)
                Array.ConstrainedCopy(.SecondaryDNSServerBytArr, 0, Me.m_bytData, 160, 4)
                Me.m_bytData(164) = .EnableDHCP
                Me.m_bytData(165) = .EnableDNS
                Me.m_bytData(166) = .EnableUserDNS
                ' Write Commnicate mode
                ' Write ConnectMode
                Me.m_bytData(168) = .ConnectMode
                ' Write Enable/Disable
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    ' Byte 169 holds the enable flag of whichever mode is active. If ConnectMode
                    ' matches none of the three modes, byte 169 keeps its previous value.
                    Me.m_bytData(169) = .TcpClientsEnable
                ElseIf .ConnectMode = enmConnectMode.TCP_Server Then
                    Me.m_bytData(169) = .TcpServersEnable
                ElseIf .ConnectMode = enmConnectMode.UDP Then
                    Me.m_bytData(169) = .UdpEnable
                End If
                ' Write ConnectAt
                Me.m_bytData(170) = .ConnectAt
                ' Write Common TCP Server Port
                If .ConnectMode = enmConnectMode.TCP_Server Then
                    ' In server mode each server's AliveTMout goes into a 2-byte slot at 192 +
                    ' Order*2; Order 2, for example, lands at 196..197. Bytes 200..207 are then
                    ' zeroed in both branches.
                    For Each objTcpServer As clsTcpServer In Me.m_TcpServers
                        With objTcpServer
                            Dim Order As Integer = .Order
                            ' Write ServerAlive TMout
                            Array.ConstrainedCopy(Func.GetBytes(.AliveTMout), 0, Me.m_bytData, 192 + Order * 2, 2)
                        End With
                    Next
                    ' Write ClientAlive TMout
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 200, 2)
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 202, 2)
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 204, 2)
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 206, 2)
                Else
                    ' In client or UDP mode the client objects fill the same 192 + Order*2 slots
                    ' instead. Which list those slots describe therefore depends on ConnectMode at
                    ' write time.
                    For Each objTcpClient As clsTcpClient In Me.m_TcpClients
                        With objTcpClient
                            Dim Order As Integer = .Order
                            ' Write ServerAlive TMout
                            Array.ConstrainedCopy(Func.GetBytes(.AliveTMout), 0, Me.m_bytData, 192 + Order * 2, 2)
                        End With
                    Next
                    ' Write ClientAlive TMout
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 200, 2)
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 202, 2)
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 204, 2)
                    Array.ConstrainedCopy(Func.GetBytes(0), 0, Me.m_bytData, 206, 2)
                End If
                ' Listen ports are written for every server whatever the mode, at 208 + Order*2.
                ' Order 1, for example, uses 210..211.
                For Each objTcpServer As clsTcpServer In Me.m_TcpServers
                    With objTcpServer
                        Dim Order As Integer = .Order
                        ' Write ServerListeningPort[Order As Integer]
                        Array.ConstrainedCopy(Func.GetBytes(.ListenPort), 0, Me.m_bytData, 208 + Order * 2, 2)
                    End With
                Next
                ' Write ServerTxThreadNo
                Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 216, 2)
                ' Bytes 216..223 always receive four 2-byte values of 1. The hostname at 256..287
                ' then comes from TcpClients item 0 in every mode, so an empty client list throws
                ' and the Catch returns False.
                Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 218, 2)
                Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 220, 2)
                Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 222, 2)
                ' Write Common Remote Hostname
                Array.ConstrainedCopy(Func.GetBytes(Me.m_TcpClients.Item(0).RemoteHostName, 32), 0, Me.m_bytData, 256, 32)
                ' Write Common Remote IP (Mode: TCP_Client/UDP)
                Dim emptyIP() As Byte = {0, 0, 0, 0}
                ' Remote slot n uses IP bytes 288 + n*4 and port bytes 320 + n*2. In TCP_Server
                ' mode neither branch runs, so 288..335 keep their previous contents.
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    ' Write RemoteIp OF RemoduleEnable
                    For Each objTcpClient As clsTcpClient In Me.m_TcpClients
                        With objTcpClient
                            Dim Order As Integer = .Order
                            ' Order 3, for example, writes the IP to 300..303 and the port to 320
                            ' + 6 = 326..327.
                            Array.ConstrainedCopy(.RemoteIPBytArr, 0, Me.m_bytData, 288 + Order * 4, 4)
                            Array.ConstrainedCopy(Func.GetBytes(.RemotePort), 0, Me.m_bytData, 320 + Order * 2, 2)
                        End With
                    Next
                    ' Write InvalidPort
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 304, 4)
                    ' Slots 4 to 7 (IP bytes 304..319, ports 328..335) get a zero address and a
                    ' port value of 1. Slot 4's IP starts at 288 + 4*4 = 304 and its port at 320 +
                    ' 4*2 = 328.
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 328, 2)
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 308, 4)
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 330, 2)
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 312, 4)
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 332, 2)
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 316, 4)
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 334, 2)
                ElseIf .ConnectMode = enmConnectMode.UDP Then
                    ' UDP entries use exactly the same slot layout as the clients and get the same
                    ' filler for slots 4 to 7.
                    For Each objUdpMode As clsUdp In Me.m_UdpModes
                        With objUdpMode
                            Dim Order As Integer = .Order
                            ' Write RemoteIp OF RemoduleEnable
                            Array.ConstrainedCopy(.RemoteIPBytArr, 0, Me.m_bytData, 288 + Order * 4, 4)
                            ' Write UDPPort OF RemoduleEnable
                            Array.ConstrainedCopy(Func.GetBytes(.RemotePort), 0, Me.m_bytData, 320 + Order * 2, 2)
                        End With
                    Next
                    ' Write InvalidPort
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 304, 4)
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 328, 2)
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 308, 4)
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 330, 2)
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 312, 4)
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 332, 2)
                    Array.ConstrainedCopy(emptyIP, 0, Me.m_bytData, 316, 4)
                    Array.ConstrainedCopy(Func.GetBytes(1), 0, Me.m_bytData, 334, 2)
                End If
                ' Lower and upper destination addresses occupy 336..343 in every mode, and the UDP
                ' source port follows at 352..353.
                Array.ConstrainedCopy(.DesIPLowBytArr, 0, Me.m_bytData, 336, 4)
                Array.ConstrainedCopy(.DesIPUpBytArr, 0, Me.m_bytData, 340, 4)
                ' Write UDP Source Port
                Array.ConstrainedCopy(Func.GetBytes(.SourceUDPPort), 0, Me.m_bytData, 352, 2)
                ' Port Cfg
                With .PortCfg
                    ' Write BaudRate
                    Me.m_bytData(384) = .BaudRate
                    ' Write DataBit
                    Me.m_bytData(385) = .DataBit
                    ' Write Parity
                    Me.m_bytData(386) = .Parity
                    ' Write StopBit
                    Me.m_bytData(387) = .StopBit
                    ' Write Flow
                    Me.m_bytData(388) = .Flow
                    ' Write TypCon
                    Me.m_bytData(389) = .TypCon
                End With
                ' Packetlength
                Array.ConstrainedCopy(Func.GetBytes(.PacketLength), 0, Me.m_bytData, 392, 2)
                ' Write Forcetransmit
                Array.ConstrainedCopy(Func.GetBytes(.ForceTransmit), 0, Me.m_bytData, 394, 2)
                ' DelimiterHex2
                Me.m_bytData(396) = .DelimiterHex1
                ' Serial settings fill 384..389. The framing bytes end at 399, the last index of
                ' the 400-byte image.
                Me.m_bytData(397) = .DelimiterHex2
                Me.m_bytData(398) = .StripChar
                ' Ctrl
                Me.m_bytData(399) = .DelimiterCtrl

            End With
            ' True only means no exception was thrown while packing; nothing is sent here.
            Return True
        Catch ex As Exception
            ' Any exception, such as a short source array, is shown in a message box and returns
            ' False. Fields copied before the failure stay in the image.
            MessageBox.Show("Error Function GetDataWrite(): " & ex.Message, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reverse of GetDataWrite over the same offsets. bytIn must reach index 399; a shorter array
    ''' throws, and the Catch returns False after the fields read so far have already been applied.
    ''' </summary>
    Public Function FillDataCfg(ByVal bytIn() As Byte) As Boolean Implements ILanMduable.FillDataCfg
        Try
            With Me
                ' Identification
                .ModuleName = Func.ToStr(bytIn, 0, 16)
                .ModuleVer = Func.ToStr(bytIn, 16, 8)
                .SerialNumber = Func.ToStr(bytIn, 24, 4)
                ' Copies into the existing MacAddressBytArr, which must already hold at least 6
                ' bytes; the same applies to the other address arrays below.
                Array.ConstrainedCopy(bytIn, 28, .MacAddressBytArr, 0, 6)
                .Name = Func.ToStr(bytIn, 128, 16)
                'Network config
                Array.ConstrainedCopy(bytIn, 144, .IPAddressBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 148, .DefaultGatewayBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 152, .NetmaskBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 156, .PrimaryDNSServerBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 160, .SecondaryDNSServerBytArr, 0, 4)
                .EnableDHCP = bytIn(164)
                .EnableDNS = bytIn(165)
                .EnableUserDNS = bytIn(166)
                ' Connect mode
                .ConnectMode = bytIn(168)
                ' Byte 169 goes to the active mode's enable flag. Any mode other than the two TCP
                ' modes is treated as UDP here, unlike GetDataWrite, which writes nothing for an
                ' unknown mode.
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    .TcpClientsEnable = bytIn(169)
                ElseIf .ConnectMode = enmConnectMode.TCP_Server Then
                    .TcpServersEnable = bytIn(169)
                Else
                    .UdpEnable = bytIn(169)
                End If
                .ConnectAt = bytIn(170)

                ' Each server reads its alive timeout and listen port from its own Order slot.
                For Each objTcpServer As clsTcpServer In Me.m_TcpServers
                    With objTcpServer
                        Dim Order As Integer = .Order
                        .AliveTMout = Func.ToUInt16(bytIn, 192 + Order * 2)
                        .ListenPort = Func.ToUInt16(bytIn, 208 + Order * 2)
                    End With
                Next
                Me.TcpClients.Item(0).RemoteHostName = Func.ToStr(bytIn, 256, 32)
                ' Clients read their timeouts from the same 192 + Order*2 slots the servers just
                ' used, so a client and a server with equal Order receive the same value. Item 0
                ' must exist for the hostname line.
                For Each objTcpClient As clsTcpClient In Me.m_TcpClients
                    With objTcpClient
                        Dim Order As Integer = .Order
                        Array.ConstrainedCopy(bytIn, 288 + Order * 4, .RemoteIPBytArr, 0, 4)
                        .AliveTMout = Func.ToUInt16(bytIn, 192 + Order * 2)
                        .RemotePort = Func.ToUInt16(bytIn, 320 + Order * 2)
                    End With
                Next
                ' UDP entries share the 288 and 320 slots with the clients, so both lists receive
                ' identical addresses and ports whatever the mode.
                For Each objUdpClient As clsUdp In Me.m_UdpModes
                    With objUdpClient
                        Dim Order As Integer = .Order
                        Array.ConstrainedCopy(bytIn, 288 + Order * 4, .RemoteIPBytArr, 0, 4)
                        .RemotePort = Func.ToUInt16(bytIn, 320 + Order * 2)
                    End With
                Next
                Array.ConstrainedCopy(bytIn, 336, .DesIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 340, .DesIPUpBytArr, 0, 4)

                .SourceUDPPort = Func.ToUInt16(bytIn, 352)

                ' Values are written into the existing PortCfg object, which therefore must not be
                ' Nothing.
                With PortCfg
                    .BaudRate = bytIn(384)
                    .DataBit = bytIn(385)
                    .Parity = bytIn(386)
                    .StopBit = bytIn(387)
                    .Flow = bytIn(388)
                    .TypCon = bytIn(389)
                End With
                .PacketLength = Func.ToUInt16(bytIn, 392)
                .ForceTransmit = Func.ToUInt16(bytIn, 394)
                .DelimiterHex1 = bytIn(396)
                .DelimiterHex2 = bytIn(397)
                .StripChar = bytIn(398)
                .DelimiterCtrl = bytIn(399)
                ' The image becomes bytIn itself, not a copy. Later GetDataWrite calls write into
                ' the caller's array and preserve every byte they do not set.
                m_bytData = bytIn
                Return True
            End With
        Catch ex As Exception
            ' Shows the full exception text, including the stack, and reports failure.
            MessageBox.Show("Error! Function FillDataCfg: " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ' Read classModule --- End
    Private Function SendCommand(ByVal Station As String, ByVal PidMode As ILanMduable.enmPID, ByVal address As UInt16, ByVal size As UInt16, ByVal dataIn() As Byte) As Byte()
        ' Builds a request, broadcasts it to port 8888 through frmMain.udpClient and waits for a
        ' reply from the same station. Layout: byte 0 PidMode, bytes 1..4 station, 5..6 address +
        ' 257, 7..8 size + 257, payload from 9. Returns Nothing on any failure, only the data
        ' bytes for Read, or the whole reply for the other modes.
        Try
            ' The station string, passed through Func.StrToHex and Func.HexToBytArr, supplies four
            ' bytes. They go into the request and every accepted reply must repeat them.
            Dim StationArr() As Byte = Func.HexToBytArr(Func.StrToHex(Station, 4))
            Dim packet() As Byte
            Select Case PidMode
                Case ILanMduable.enmPID.Read
                    ' Read requests are 9 bytes with no payload. A full read with address 0 and
                    ' size 400 carries header values 257 and 657.
                    ReDim packet(8)
                    ' address + 257 is computed as Integer and then narrowed, so an address above
                    ' 65278 makes CUShort overflow, which the outer Catch reports.
                    Array.ConstrainedCopy(Func.GetBytes(CUShort(address + 257)), 0, packet, 5, 2)
                    Array.ConstrainedCopy(Func.GetBytes(CUShort(size + 257)), 0, packet, 7, 2)
                Case ILanMduable.enmPID.Write
                    ' Write requests are dataIn.Length + 9 bytes, so dataIn must not be Nothing
                    ' here. A 6-byte write at address 28 gives header values 285 and 263 and a
                    ' 15-byte packet.
                    ReDim packet(dataIn.Length + 8)
                    Array.ConstrainedCopy(Func.GetBytes(CUShort(address + 257)), 0, packet, 5, 2)
                    Array.ConstrainedCopy(Func.GetBytes(CUShort(size + 257)), 0, packet, 7, 2)
                    Array.ConstrainedCopy(dataIn, 0, packet, 9, dataIn.Length)
                Case ILanMduable.enmPID.ResetSystem, ILanMduable.enmPID.SaveConfig, ILanMduable.enmPID.Default_
                    ' Reset, save and default share a fixed 10-byte packet with header values 257
                    ' and 258 and a single payload byte of 1; address and size are ignored.
                    ReDim packet(9)
                    Array.ConstrainedCopy(Func.GetBytes(CUShort(257)), 0, packet, 5, 2)
                    Array.ConstrainedCopy(Func.GetBytes(CUShort(258)), 0, packet, 7, 2)
                    packet(9) = 1
                Case Else
                    MessageBox.Show("PidMode unavailable", "Error! Func SendPacket - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Exit Function returns Nothing, which every caller treats as no response.
                    Exit Function
            End Select
            packet(0) = PidMode
            Array.ConstrainedCopy(StationArr, 0, packet, 1, 4)

            ' SendPacket
            frmMain.udpClient.Send(packet, packet.Length, frmMain.BroadcastIP, 8888)

            ' Receive response
            Console.WriteLine("Waiting for response")
            ' Keeps reading until a packet passes every check. Rejected packets are dropped and
            ' Receive waits again, so replies from other stations or with wrong headers do not
            ' fail the call.
            Do
                ' The endpoint is filled in by Receive, but its contents are never checked.
                Dim sender As New IPEndPoint(System.Net.IPAddress.Any, 8888)
                packet = Nothing
                Try
                    packet = frmMain.udpClient.Receive(sender)
                    If packet.Length < 9 Then
                        Console.WriteLine("Receive >> Station size incorrect!")
                        GoTo NextPacket
                    End If
                    ' A packet whose first byte equals the request's PID is skipped, so only a
                    ' packet with a different identifier ends the wait.
                    If packet(0) = PidMode Then
                        GoTo NextPacket
                    End If
                    ' Each of the four station bytes must match StationArr in order.
                    If packet(1) <> StationArr(0) Then
                        Console.WriteLine("Receive >> Station incorrect!")
                        GoTo NextPacket
                    End If
                    If packet(2) <> StationArr(1) Then
                        Console.WriteLine("Receive >> Station incorrect!")
                        GoTo NextPacket
                    End If
                    If packet(3) <> StationArr(2) Then
                        Console.WriteLine("Receive >> Station incorrect!")
                        GoTo NextPacket
                    End If
                    If packet(4) <> StationArr(3) Then
                        Console.WriteLine("Receive >> Station incorrect!")
                        GoTo NextPacket
                    End If
                    ' Leaves the loop with packet holding the accepted reply.
                    Exit Do
NextPacket:
                Catch When Err.Number = 5
                    MessageBox.Show("No response", "SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Console.WriteLine("No response")
                    Return Nothing
                Catch ex As SocketException
                    MessageBox.Show("Error! " & Err.Number.ToString & ": " & ex.ToString, "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                End Try
            Loop

            ' Return Response
            Select Case PidMode
                Case ILanMduable.enmPID.Read
                    ' A read reply must be exactly size + 9 bytes, carry the Response identifier
                    ' and echo the requested address and size values, each with 257 added.
                    If packet.Length <> size + 9 Then
                        MessageBox.Show("PacketLength incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> PacketLength incorrect!")
                        Return Nothing
                    End If
                    If packet(0) <> ILanMduable.enmPID.Response Then
                        MessageBox.Show("Packet Indentifier isn't Response.", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> Packet Indentifier isn't Response.")
                        Return Nothing
                    End If
                    If Func.ToUInt16(packet, 5) <> address + 257 Then
                        MessageBox.Show("StartAddress incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> StartAddress incorrect!")
                        Return Nothing
                    End If
                    If Func.ToUInt16(packet, 7) <> size + 257 Then
                        MessageBox.Show("PacketSize incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> PacketSize incorrect!")
                        Return Nothing
                    End If
                    ' bytRead holds exactly size bytes copied from index 9; for size 400 these are
                    ' reply bytes 9..408.
                    Dim bytRead(0 To (CInt(size - 1))) As Byte
                    Array.Copy(packet, 9, bytRead, 0, size)
                    Console.WriteLine("Read OK")
                    Return bytRead
                ' The whole reply is returned so the caller can check byte 0 for Ack or NoAck.
                Case ILanMduable.enmPID.Write, ILanMduable.enmPID.ResetSystem, ILanMduable.enmPID.SaveConfig, ILanMduable.enmPID.Default_
                    Console.WriteLine(PidMode.ToString & " Receive OK")
                    Return packet
                Case Else
                    Console.WriteLine("PidMode unavailable", "Error! Func SendPacket - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MessageBox.Show("PidMode unavailable", "SendCommand - " & frmMain.ProgramName)
                    Return Nothing
            End Select
        Catch ex As Exception
            ' Any other exception, including a CUShort overflow or a Nothing dataIn, ends in a
            ' message box and Nothing.
            MessageBox.Show("Error! " & Err.Number.ToString & ": " & ex.Message, "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    Public Function ReadModule() As Boolean Implements ILanMduable.ReadModule
        ' Requests m_bytData.Length bytes from address 0, which is 400 on first use. A reply that
        ' passes SendCommand's checks is unpacked by FillDataCfg, which also adopts it as the new
        ' image.
        Dim data() As Byte = SendCommand(Me.SerialNumber, ILanMduable.enmPID.Read, 0, CUShort(m_bytData.Length), Nothing)
        If data Is Nothing Then
            Return False
        End If
        If Me.FillDataCfg(data) = False Then
            Return False
        End If
        Return True
    End Function
    Public Property KeyIP() As String Implements ILanMduable.KeyIP
        Get
            ' KeyIP is used in this class only to label error titles through strErrTitle.
            Return (Me.m_KeyIP)
        End Get
        Set(ByVal value As String)
            Me.m_KeyIP = value
        End Set
    End Property
    Public ReadOnly Property Order() As Byte Implements ILanMduable.Order
        Get
            Return (Me.m_Order)
        End Get
    End Property

    Public Function ResetModule() As Boolean Implements ILanMduable.ResetModule
        ' A Nothing reply is shown as no response, also in the status strip via frmMain.ShowTssl.
        ' Otherwise only an Ack first byte counts as success; NoAck and any other value give the
        ' same failure message.
        Dim packet() As Byte = SendCommand(Me.SerialNumber, ILanMduable.enmPID.ResetSystem, 0, 0, Nothing)
        If packet Is Nothing Then
            MessageBox.Show("Module cann't reset. Module isn't response.", "ResetModule module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        End If
        If packet(0) = ILanMduable.enmPID.Ack Then
            Return True
        ElseIf packet(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Module cann't reset.", "ResetModule module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        Else
            MessageBox.Show("Module cann't reset.", "ResetModule module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
    End Function

    Public Function SetDefaultModule() As Boolean Implements ILanMduable.SetDefaultModule
        ' Same Ack/NoAck handling as ResetModule, sent with the Default_ identifier.
        Dim packet() As Byte = SendCommand(Me.SerialNumber, ILanMduable.enmPID.Default_, 0, 0, Nothing)
        If packet Is Nothing Then
            MessageBox.Show("Module cann't set default. Module isn't response.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        End If
        If packet(0) = ILanMduable.enmPID.Ack Then
            Return True
        ElseIf packet(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Module cann't set default.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        Else
            MessageBox.Show("Module cann't set default.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
    End Function

    Public Function SaveModule() As Boolean Implements ILanMduable.SaveModule
        ' Same Ack/NoAck handling as ResetModule, sent with the SaveConfig identifier.
        Dim packet() As Byte = SendCommand(Me.SerialNumber, ILanMduable.enmPID.SaveConfig, 0, 0, Nothing)
        If packet Is Nothing Then
            MessageBox.Show("Module cann't save. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        End If
        If packet(0) = ILanMduable.enmPID.Ack Then
            Return True
        ElseIf packet(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Module cann't save.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        Else
            MessageBox.Show("Module cann't save.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
    End Function

    Public Function WriteMacAddress(ByVal NewMacAddress() As Byte) As Boolean Implements ILanMduable.WriteMacAddress
        ' Writes straight to the module at address 28, the image's MAC offset, without touching
        ' m_bytData or MacAddress. The whole NewMacAddress array is sent, so its length sets the
        ' packet size while the header declares 6.
        Dim data() As Byte = SendCommand(Me.SerialNumber, ILanMduable.enmPID.Write, 28, 6, NewMacAddress)
        If data Is Nothing Then
            MessageBox.Show("Module can not write data. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
        If data(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        ElseIf data(0) = ILanMduable.enmPID.Ack Then
            Return True
        Else
            MessageBox.Show("Module cann't write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
    End Function
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements ILanMduable.WriteSerialNumber
        ' Writes 4 bytes at address 24, the serial offset. The station used is the current
        ' SerialNumber, which this method leaves unchanged, so later commands still address the
        ' module by the old value.
        Dim data() As Byte = SendCommand(Me.SerialNumber, ILanMduable.enmPID.Write, 24, 4, Func.GetBytes(NewSerialNumber, 4))
        If data Is Nothing Then
            MessageBox.Show("Module can not write data. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
        If data(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        ElseIf data(0) = ILanMduable.enmPID.Ack Then
            Return True
        Else
            MessageBox.Show("Module cann't write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
    End Function
    Public Function WriteModule() As Boolean Implements ILanMduable.WriteModule
        ' GetDataWrite must succeed first so the image reflects the current properties. Bytes it
        ' leaves alone are sent as last read, or as zeros if nothing was ever read.
        If Me.GetDataWrite = False Then
            Return False
        End If
        ' Sends the whole image from address 0, a 409-byte packet for 400 bytes of data.
        ' SaveConfig is not sent here.
        Dim data() As Byte = SendCommand(Me.SerialNumber, ILanMduable.enmPID.Write, 0, CUShort(Me.m_bytData.Length), Me.m_bytData)
        If data Is Nothing Then
            Return False
        End If
        If data(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        ElseIf data(0) = ILanMduable.enmPID.Ack Then
            Return True
        Else
            MessageBox.Show("Module can not write data.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If
    End Function
End Class
