' Keeps the configuration of one network module reachable at KeyIP and moves it to and from the
' device as a 290-byte image held in m_bytData. ReadModule asks the device for the whole image
' through SendCommand and hands it to FillDataCfg, which spreads the fixed byte offsets over the
' inherited properties and then keeps a copy of the raw image. WriteModule runs GetDataWrite to
' pack the properties back into that same buffer at the same offsets and sends it. Because
' GetDataWrite only overwrites the fields it knows, the bytes it never sets keep whatever the last
' read stored. SendCommand is the single place that builds UDP frames, sends them over frmMain's
' udpClient to port 8888 and checks the replies; the reset, default, save, MAC and serial number
' calls are thin wrappers that judge the reply's first byte as Ack or NoAck.
Option Strict On
Option Explicit On

Public Class LanModuleV11
    Inherits ModuleBaseV1_1
    Implements ILanMduable

    ''' <summary>
    ''' Backing field for isReadFinish; the constructor sets it False and no other method in this
    ''' class changes it.
    ''' </summary>
    Dim m_isReadFinish As Boolean = False

    ''' <summary>
    ''' Position given to the constructor, exposed only read-only through Order.
    ''' </summary>
    Private m_Order As Byte
    ''' <summary>
    ''' Address of the device; every command here is sent to it, and it appears in strErrTitle.
    ''' </summary>
    Private m_KeyIP As String

    ''' <summary>
    ''' Configuration image of 290 bytes (indices 0 to 289), the same size ReadModule requests and
    ''' WriteModule sends. FillDataCfg overwrites it with each image read, and GetDataWrite patches
    ''' known fields into it. Fields the class never writes, such as the module name at 256 and the
    ''' version at 272, are therefore sent back exactly as last read, or as zeros if nothing was
    ''' read.
    ''' </summary>
    Private m_bytData(289) As Byte

#Region "ILanMduable"
    ''' <summary>
    ''' These properties only forward to the inherited members, so the base values satisfy
    ''' ILanMduable.
    ''' </summary>
    Public Property Name As String Implements ILanMduable.Name
        Get
            Return MyBase.Name
        End Get
        Set(value As String)
            MyBase.Name = value
        End Set
    End Property

    Public Property MacAddress As String Implements ILanMduable.MacAddress
        Get
            Return MyBase.MacAddress
        End Get
        Set(value As String)
            MyBase.MacAddress = value
        End Set
    End Property

    Public Property Netmask As String Implements ILanMduable.Netmask
        Get
            Return MyBase.Netmask
        End Get
        Set(value As String)
            MyBase.Netmask = value
        End Set
    End Property

    Public Property DefaultGateway As String Implements ILanMduable.DefaultGateway
        Get
            Return MyBase.DefaultGateway
        End Get
        Set(value As String)
            MyBase.DefaultGateway = value
        End Set
    End Property

    ''' <summary>
    ''' The interface exposes DHCP as a raw Byte, so it is cast to and from the base enmEnable
    ''' value; the byte at offset 28 of the image passes through here unchanged.
    ''' </summary>
    Public Property EnableDHCP As Byte Implements ILanMduable.EnableDHCP
        Get
            Return CByte(MyBase.EnableDHCP)
        End Get
        Set(value As Byte)
            MyBase.EnableDHCP = CType(value, enmEnable)
        End Set
    End Property

    Public Property PortCfg As clsPortCfg Implements ILanMduable.PortCfg
        Get
            Return MyBase.PortCfg
        End Get
        Set(value As clsPortCfg)
            MyBase.PortCfg = value
        End Set
    End Property

    Public Property IPAddress As String Implements ILanMduable.IPAddress
        Get
            Return MyBase.IPAddress
        End Get
        Set(value As String)
            MyBase.IPAddress = value
        End Set
    End Property

    Public Property isReadFinish As Boolean Implements ILanMduable.isReadFinish
        Get
            Return m_isReadFinish
        End Get
        Set(value As Boolean)
            m_isReadFinish = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Caption for error dialogs, combining the object's type text with its KeyIP so the failing
    ''' module can be told apart.
    ''' </summary>
    Public Overrides ReadOnly Property strErrTitle As String
        Get
            Return "Error!  Obj " & Me.ToString & "(" & KeyIP & ") - " & frmMain.ProgramName
        End Get
    End Property

    ''' <summary>
    ''' The order and key IP are fixed at creation; KeyIP may later be changed through its property,
    ''' Order cannot.
    ''' </summary>
    Public Sub New(Order As Byte, KeyIP As String)
        Me.m_Order = Order
        Me.m_KeyIP = KeyIP
        isReadFinish = False
    End Sub

    ''' <summary>
    ''' Serializes the current properties into m_bytData at the offsets FillDataCfg reads, so the
    ''' two methods must stay in step. Returns False after showing a message if any copy throws, for
    ''' example when a byte array property is shorter than the count copied.
    ''' </summary>
    Public Function GetDataWrite() As Boolean
        Try
            With Me
                'set all parameter
                Array.ConstrainedCopy(Func.GetBytes(.Name, 16), 0, m_bytData, 0, 16)
                Array.ConstrainedCopy(.IPAddressBytArr, 0, m_bytData, 16, 4)
                Array.ConstrainedCopy(.DefaultGatewayBytArr, 0, m_bytData, 20, 4)
                Array.ConstrainedCopy(.NetmaskBytArr, 0, m_bytData, 24, 4)

                m_bytData(28) = .EnableDHCP
                m_bytData(29) = CByte(.ConnectAt)
                ' Only the first server's keep-alive timeout is written, into offsets 30-31;
                ' FillDataCfg loads this one value into both the first server and the first
                ' client.
                Array.ConstrainedCopy(Func.GetBytes(TcpServers(0).AliveTMout), 0, m_bytData, 30, 2)

                Dim Order As Integer
                ' Each client's slot is chosen by its own Order, not by loop position. Order 0
                ' puts the IP at 32 and the port at 88; Order 7 puts them at 60 and 102. Orders 0
                ' to 7 fill 32-63 and 88-103 exactly, and a larger Order would spill into the
                ' source IP at 64 or the enable byte at 104.
                For Each tcpClient As clsTcpClient In m_TcpClients
                    With tcpClient
                        Order = .Order

                        Array.ConstrainedCopy(.RemoteIPBytArr, 0, m_bytData, 32 + Order * 4, 4)
                        Array.ConstrainedCopy(Func.GetBytes(.RemotePort), 0, m_bytData, 88 + Order * 2, 2)
                    End With
                Next

                ' Source and destination ranges occupy 64 to 79; the listen port and the two UDP
                ' ports then take two bytes each at 80, 82 and 84.
                Array.ConstrainedCopy(.SourceIPLowBytArr, 0, m_bytData, 64, 4)
                Array.ConstrainedCopy(.SourceIPUpBytArr, 0, m_bytData, 68, 4)
                Array.ConstrainedCopy(.DesIPLowBytArr, 0, m_bytData, 72, 4)
                Array.ConstrainedCopy(.DesIPUpBytArr, 0, m_bytData, 76, 4)

                Array.ConstrainedCopy(Func.GetBytes(TcpServers(0).ListenPort), 0, m_bytData, 80, 2)
                Array.ConstrainedCopy(Func.GetBytes(.SourceUDPPort), 0, m_bytData, 82, 2)
                Array.ConstrainedCopy(Func.GetBytes(.DestUDPPort), 0, m_bytData, 84, 2)

                ' Byte 104 holds either the client or the server enable value depending on the
                ' mode, and IIf evaluates both properties before choosing. FillDataCfg reads the
                ' mode at 105 first so it knows where to route this byte back.
                m_bytData(104) = CByte(IIf(.ConnectMode = enmConnectMode.TCP_Client, .TcpClientsEnable, Me.TcpServersEnable))
                m_bytData(105) = CByte(.ConnectMode)

                ' Serial port settings go one byte each into 128-133, so every enum value must fit
                ' in a Byte or CByte throws.
                Dim PortCfg As clsPortCfg = .PortCfg
                m_bytData(128) = CByte(PortCfg.BaudRate)
                m_bytData(129) = CByte(PortCfg.DataBit)
                m_bytData(130) = CByte(PortCfg.Parity)
                m_bytData(131) = CByte(PortCfg.StopBit)
                m_bytData(132) = CByte(PortCfg.Flow)
                m_bytData(133) = CByte(PortCfg.TypCon)

                ' Offset 134 is always written as 1, and FillDataCfg never reads it back.
                m_bytData(134) = &H1

                ' Packet length and force-transmit are 16-bit values at 136 and 138; the delimiter
                ' and strip settings fill the single bytes 140 to 143.
                Array.ConstrainedCopy(Func.GetBytes(.PacketLength), 0, m_bytData, 136, 2)
                Array.ConstrainedCopy(Func.GetBytes(.ForceTransmit), 0, m_bytData, 138, 2)
                m_bytData(140) = .DelimiterHex1
                m_bytData(141) = .DelimiterHex2
                m_bytData(142) = CByte(.StripChar)
                m_bytData(143) = CByte(.DelimiterCtrl)

                ' The serial number (4 bytes at 280) and the MAC (6 bytes at 284) end the image at
                ' index 289. These are the same addresses, &H118 and &H11C, that WriteSerialNumber
                ' and WriteMacAddress target on their own.
                Array.ConstrainedCopy(Func.GetBytes(.SerialNumber, 4), 0, m_bytData, 280, 4)
                Array.ConstrainedCopy(.MacAddressBytArr, 0, m_bytData, 284, 6)
            End With
            Return True
        Catch ex As Exception
            MessageBox.Show("Error Function GetDataWrite(): " & ex.Message, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Parses a configuration image into the properties using the layout GetDataWrite writes, then
    ''' keeps the raw bytes in m_bytData. bytIn must hold at least 290 bytes, since the last copy
    ''' takes m_bytData.Length bytes; a shorter array throws, and the exception is caught, shown and
    ''' returned as False.
    ''' </summary>
    Public Function FillDataCfg(ByVal bytIn() As Byte) As Boolean Implements ILanMduable.FillDataCfg
        Try
            With Me
                .Name = Func.ToStr(bytIn, 0, 16)
                Array.ConstrainedCopy(bytIn, 16, .IPAddressBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 20, .DefaultGatewayBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 24, .NetmaskBytArr, 0, 4)

                .EnableDHCP = bytIn(28)
                .ConnectAt = CType(bytIn(29), enmConnectAt)

                ' One stored timeout feeds both the first server and the first client, so both
                ' lists must have an element 0.
                TcpServers(0).AliveTMout = Func.ToUInt16(bytIn, 30)
                TcpClients(0).AliveTMout = Func.ToUInt16(bytIn, 30)

                Dim Order As Integer
                ' Reads back the per-client slots at 32 + Order*4 and 88 + Order*2, the same
                ' formula GetDataWrite uses.
                For Each tcpClient As clsTcpClient In m_TcpClients
                    With tcpClient
                        Order = .Order

                        Array.ConstrainedCopy(bytIn, 32 + Order * 4, .RemoteIPBytArr, 0, 4)
                        .RemotePort = Func.ToUInt16(bytIn, 88 + Order * 2)
                    End With
                Next

                Array.ConstrainedCopy(bytIn, 64, .SourceIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 68, .SourceIPUpBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 72, .DesIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 76, .DesIPUpBytArr, 0, 4)

                TcpServers(0).ListenPort = Func.ToUInt16(bytIn, 80)
                .SourceUDPPort = Func.ToUInt16(bytIn, 82)
                .DestUDPPort = Func.ToUInt16(bytIn, 84)

                ' The mode must be set before the test below, because byte 104 means the client
                ' enable value in TCP_Client mode and the server enable value in every other mode.
                .ConnectMode = CType(bytIn(105), enmConnectMode)
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    .TcpClientsEnable = bytIn(104)
                Else
                    .TcpServersEnable = bytIn(104)
                End If

                ' Changes the PortCfg object returned by the property in place; the values from
                ' 128-133 are cast to the enums without range checks.
                With PortCfg
                    .BaudRate = CType(bytIn(128), clsPortCfg.enmBaudRate)
                    .DataBit = CType(bytIn(129), clsPortCfg.enmDataBit)
                    .Parity = CType(bytIn(130), clsPortCfg.enmParity)
                    .StopBit = CType(bytIn(131), clsPortCfg.enmStopBit)
                    .Flow = CType(bytIn(132), clsPortCfg.enmFlow)
                    .TypCon = CType(bytIn(133), clsPortCfg.ConnectionType)
                End With

                .PacketLength = Func.ToUInt16(bytIn, 136)
                .ForceTransmit = Func.ToUInt16(bytIn, 138)
                .DelimiterHex1 = bytIn(140)
                .DelimiterHex2 = bytIn(141)
                .StripChar = CType(bytIn(142), ModuleBaseV1_1.enmStripChar)
                .DelimiterCtrl = CType(bytIn(143), ModuleBaseV1_1.enmDelimiterCtrl)

                ' Name (256-271) and version (272-279) only ever come from the device.
                .ModuleName = Func.ToStr(bytIn, 256, 16)
                .ModuleVer = Func.ToStr(bytIn, 272, 8)

                .SerialNumber = Func.ToStr(bytIn, 280, 4)
                Array.ConstrainedCopy(bytIn, 284, .MacAddressBytArr, 0, 6)

                ' Keeping the whole input lets a later write resend bytes that no property covers.
                Array.ConstrainedCopy(bytIn, 0, m_bytData, 0, m_bytData.Length)
            End With
            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Function FillDataCfg: " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes only the six MAC bytes at image address &amp;H11C (284), the MAC offset in the full
    ''' image, and accepts the write only when the reply's first byte is Ack. NewMacAddress is sent
    ''' as given, so its length has to agree with the size of 6 placed in the header.
    ''' </summary>
    Public Function WriteMacAddress(ByVal NewMacAddress() As Byte) As Boolean Implements ILanMduable.WriteMacAddress
        Dim bytRec() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Write, &H11C, &H6, NewMacAddress)
        If bytRec Is Nothing Then
            MessageBox.Show("Module can not write data. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' NoAck and any other first byte both fail; they are separated only to show different
        ' messages.
        If bytRec(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If bytRec(0) <> ILanMduable.enmPID.Ack Then
            MessageBox.Show("Module cann't write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True
    End Function

    '<RC0.8>
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements ILanMduable.WriteSerialNumber
        ' Same pattern for the 4-byte serial number at &H118 (280); the text is passed through
        ' Func.GetBytes with a length of 4, matching the size field.
        Dim bytRec() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Write, &H118, &H4, Func.GetBytes(NewSerialNumber, 4))
        If bytRec Is Nothing Then
            MessageBox.Show("Module can not write data. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If bytRec(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If bytRec(0) <> ILanMduable.enmPID.Ack Then
            MessageBox.Show("Module cann't write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True
    End Function
    '</RC0.8>

    Private Function SendCommand(ByVal IP As String, PidMode As ILanMduable.enmPID, ByVal address As UInt16, ByVal size As UInt16, ByVal dataIn() As Byte) As Byte()
        Try
            Dim bytSend() As Byte
            Select Case PidMode
                Case ILanMduable.enmPID.Read
                    'prepare frame....
                    ReDim bytSend(4)
                    ' For example, ReadModule's address 0 and size 290 go out as 257 and 547.
                    Array.ConstrainedCopy(Func.GetBytes(CType(address + 257, UInt16)), 0, bytSend, 1, &H2)
                    Array.ConstrainedCopy(Func.GetBytes(CType(size + 257, UInt16)), 0, bytSend, &H3, &H2)

                Case ILanMduable.enmPID.Write
                    ' Write frames are the 5-byte header plus dataIn, so dataIn cannot be Nothing
                    ' here. The size field is whatever the caller passed and is not recomputed
                    ' from dataIn.
                    ReDim bytSend(dataIn.Length + &H4)
                    Array.ConstrainedCopy(Func.GetBytes(CType(address + 257, UInt16)), 0, bytSend, 1, 2)
                    Array.ConstrainedCopy(Func.GetBytes(CType(size + 257, UInt16)), 0, bytSend, &H3, 2)
                    Array.ConstrainedCopy(dataIn, 0, bytSend, 5, dataIn.Length)

                ' Control commands are 6 bytes long. The fixed header values &H101 and &H102 equal
                ' address 0 and size 1 under the +257 encoding, followed by one data byte of 1, so
                ' the address and size arguments are ignored.
                Case ILanMduable.enmPID.ResetSystem, ILanMduable.enmPID.SaveConfig, ILanMduable.enmPID.Default_
                    ReDim bytSend(5)
                    Array.ConstrainedCopy(Func.GetBytes(CType(&H101, UInt16)), 0, bytSend, 1, &H2)
                    Array.ConstrainedCopy(Func.GetBytes(CType(&H102, UInt16)), 0, bytSend, &H3, &H2)
                    bytSend(5) = &H1

                Case Else
                    MessageBox.Show("PidMode unavailable", "SendCommand - " & frmMain.ProgramName)
                    Return Nothing
            End Select
            ' The PID is stamped last because every case above leaves byte 0 empty.
            bytSend(0) = CByte(PidMode)

            ' Sends through frmMain's udpClient to UDP port 8888 at the given IP.
            frmMain.udpClient.Send(bytSend, bytSend.Length, IP, 8888)

            Console.WriteLine("Waiting for response")

            ' UdpClient.Receive overwrites this endpoint with the actual sender and does not
            ' filter by it, so the checks below are what tie the reply to this request.
            Dim ipEndPoint As New Net.IPEndPoint(New Net.IPAddress(Func.GetBytesIP(IP)), 8888)
            Dim buffer() As Byte = Nothing

            Try
                ' Blocks until a datagram arrives or the call throws.
                buffer = frmMain.udpClient.Receive(ipEndPoint)
            Catch ex As Exception When Err.Number = 5
                MessageBox.Show("No response", "SendCommand - " & frmMain.ProgramName)
                Console.WriteLine("No response")
                Return Nothing
            Catch ex As System.Net.Sockets.SocketException
                MessageBox.Show("Error! " & Err.Number.ToString & ": " & ex.Message, "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End Try

            Select Case PidMode
                Case ILanMduable.enmPID.Read

                    ' A Read reply must be exactly the 5-byte header plus size bytes, for example
                    ' 295 bytes for the 290-byte image.
                    If buffer.Length <> size + &H5 Then
                        MessageBox.Show("PacketLength incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> PacketLength incorrect!")
                        Return Nothing
                    End If

                    If buffer(0) <> ILanMduable.enmPID.Response Then
                        MessageBox.Show("Packet Indentifier isn't Response.", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> Packet Indentifier isn't Response.")
                        Return Nothing
                    End If

                    ' The reply must echo both encoded header fields of the request, compared with
                    ' the same +257 offset.
                    If Func.ToUInt16(buffer, 1) <> address + 257 Then
                        MessageBox.Show("StartAddress incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> StartAddress incorrect!")
                        Return Nothing
                    End If

                    If Func.ToUInt16(buffer, 3) <> size + 257 Then
                        MessageBox.Show("PacketSize incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> PacketSize incorrect!")
                        Return Nothing
                    End If

                    ' VB array bounds are inclusive, so size - 1 gives exactly size bytes, copied
                    ' from just after the header.
                    Dim bytRet(size - &H1) As Byte
                    Array.Copy(buffer, &H5, bytRet, 0, size)

                    Return bytRet

                ' Replies to non-read modes are not checked here; callers inspect byte 0 for Ack
                ' or NoAck.
                Case ILanMduable.enmPID.Write, ILanMduable.enmPID.ResetSystem, ILanMduable.enmPID.SaveConfig, ILanMduable.enmPID.Default_
                    Return buffer

                Case Else
                    MessageBox.Show("PidMode unavailable", "SendCommand - " & frmMain.ProgramName)
                    Return Nothing
            End Select

        Catch ex As Exception
            MessageBox.Show("Error! " & Err.Number.ToString & ": " & ex.Message, "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole image from address 0 and parses it; both failure paths already show their
    ''' own messages, so this method only returns False.
    ''' </summary>
    Public Function ReadModule() As Boolean Implements ILanMduable.ReadModule
        Dim bytRec() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Read, &H0, CType(m_bytData.Length, UInt16), Nothing)
        If bytRec Is Nothing Then
            Return False
        End If

        If Not FillDataCfg(bytRec) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Changing KeyIP redirects every later command to the new address.
    ''' </summary>
    Public Property KeyIP As String Implements ILanMduable.KeyIP
        Get
            Return Me.m_KeyIP
        End Get
        Set(value As String)
            Me.m_KeyIP = value
        End Set
    End Property

    Public ReadOnly Property Order As Byte Implements ILanMduable.Order
        Get
            Return Me.m_Order
        End Get
    End Property

    ''' <summary>
    ''' Sends the ResetSystem control frame; only an Ack first byte counts as success, and a missing
    ''' reply also updates the status text through frmMain.ShowTssl.
    ''' </summary>
    Public Function ResetModule() As Boolean Implements ILanMduable.ResetModule
        Dim bytRec() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.ResetSystem, &H0, &H0, Nothing)
        If bytRec Is Nothing Then
            MessageBox.Show("Module cann't reset. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        End If

        If bytRec(0) = ILanMduable.enmPID.Ack Then
            Return True
        End If

        If bytRec(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Module cann't reset.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        MessageBox.Show("Module cann't reset.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    ''' <summary>
    ''' Same control-frame pattern as ResetModule, using the Default_ PID.
    ''' </summary>
    Public Function SetDefaultModule() As Boolean Implements ILanMduable.SetDefaultModule
        Dim bytRec() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Default_, &H0, &H0, Nothing)
        If bytRec Is Nothing Then
            MessageBox.Show("Module cann't set default. Module isn't response.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        End If

        If bytRec(0) = ILanMduable.enmPID.Ack Then
            Return True
        End If

        If bytRec(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Module cann't set default.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        MessageBox.Show("Module cann't set default.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    ''' <summary>
    ''' Same control-frame pattern, using the SaveConfig PID.
    ''' </summary>
    Public Function SaveModule() As Boolean Implements ILanMduable.SaveModule
        Dim bytRec() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.SaveConfig, &H0, &H0, Nothing)
        If bytRec Is Nothing Then
            MessageBox.Show("Module cann't save. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        End If

        If bytRec(0) = ILanMduable.enmPID.Ack Then
            Return True
        End If

        If bytRec(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Module cann't save.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        MessageBox.Show("Module cann't save.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    ''' <summary>
    ''' Packs the properties into m_bytData and sends all 290 bytes to address 0 in one Write frame
    ''' of 295 bytes; nothing is sent if packing fails.
    ''' </summary>
    Public Function WriteModule() As Boolean Implements ILanMduable.WriteModule
        If Not GetDataWrite() Then
            Return False
        End If

        Dim bytRec() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Write, &H0, CType(m_bytData.Length, UInt16), m_bytData)
        If bytRec Is Nothing Then
            Return False
        End If

        ' A NoAck reply and any other non-Ack byte are both failures, reported with different
        ' messages.
        If bytRec(0) = ILanMduable.enmPID.NoAck Then
            MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If bytRec(0) <> ILanMduable.enmPID.Ack Then
            MessageBox.Show("Module can not write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True
    End Function

End Class
