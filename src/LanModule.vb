' Keeps a LAN module's configuration both as properties and as a 132-byte image, and exchanges it
' with the device over UDP port 8888 through frmMain's shared udpClient. To read, ReadModule asks
' SendCommand for the whole image and passes it to FillDataCfg, which unpacks fixed offsets into
' properties and keeps the received array as the image. To write, WriteModule has GetDataWrite
' pack the properties back into the same offsets and then sends the image as one Write. Reset,
' default and save are header-only commands, and the first byte of the reply decides whether they
' succeeded. Failures are shown in message boxes and returned as False or Nothing.
Imports System.Net.Sockets
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' Lớp Module mạng Lan
''' </summary>
Public Class LanModule
    Inherits ModuleBaseV1_0
    Implements ILanMduable

    ''' <summary>
    ''' Backing flag for isReadFinish. The constructor resets it to False, and no method in this
    ''' class changes it.
    ''' </summary>
    Dim m_isReadFinish As Boolean = False
    ''' <summary>
    ''' Đọc thông số của Module này thành công
    ''' </summary>
    Public Property isReadFinish() As Boolean Implements ILanMduable.isReadFinish
        Get
            Return m_isReadFinish
        End Get
        Set(ByVal value As Boolean)
            m_isReadFinish = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the title for error dialogs from the object's text form and the KeyIP it talks to,
    ''' giving "Error!  Obj &lt;text&gt;(&lt;KeyIP&gt;) - " followed by the program name.
    ''' </summary>
    Public Overrides ReadOnly Property strErrTitle() As String
        Get
            Return "Error!  Obj " & Me.ToString & "(" & Me.KeyIP & ") - " & frmMain.ProgramName
        End Get
    End Property
    ''' <summary>
    ''' Khởi tạo module.
    ''' </summary>
    Public Sub New(ByVal Order As Byte, ByVal KeyIP As String)
        m_Order = Order
        m_KeyIP = KeyIP
        Me.isReadFinish = False
    End Sub
    ''' <summary>
    ''' Configuration image with indices 0–131, moved whole from address 0 by ReadModule and
    ''' WriteModule. FillDataCfg swaps in the received array, so bytes that GetDataWrite never fills
    ''' keep their last-read values and go back unchanged on the next write. These are the gaps,
    ''' ModuleName at 104 and ModuleVer at 120.
    ''' </summary>
    Dim m_bytData(131) As Byte

    ''' <summary>
    ''' Lấy dữ liệu byte
    ''' </summary>
    Public Function GetDataWrite() As Boolean

        Try
            With Me
                ' Name is fitted to 16 bytes (0–15) by Func.GetBytes. The four-byte addresses
                ' follow at 16, 20 and 24, the DHCP byte sits at 28, and 29–31 are left untouched.
                Array.ConstrainedCopy(Func.GetBytes(.Name, 16), 0, m_bytData, 0, 16)

                Array.ConstrainedCopy(.IPAddressBytArr, 0, m_bytData, 16, 4)
                Array.ConstrainedCopy(.DefaultGatewayBytArr, 0, m_bytData, 20, 4)
                Array.ConstrainedCopy(.NetmaskBytArr, 0, m_bytData, 24, 4)
                m_bytData(28) = .EnableDHCP

                ' The serial port settings take one byte each at 32–37. Bytes 38–39 are skipped so
                ' the two 16-bit fields start at 40 and 42.
                With .PortCfg
                    m_bytData(32) = .BaudRate
                    m_bytData(33) = .DataBit
                    m_bytData(34) = .Parity
                    m_bytData(35) = .StopBit
                    m_bytData(36) = .Flow
                    m_bytData(37) = .TypCon
                End With
                Array.ConstrainedCopy(Func.GetBytes(.PacketLength), 0, m_bytData, 40, 2)
                Array.ConstrainedCopy(Func.GetBytes(.ForceTransmit), 0, m_bytData, 42, 2)
                m_bytData(44) = .DelimiterHex1
                m_bytData(45) = .DelimiterHex2
                m_bytData(46) = .StripChar
                m_bytData(47) = .DelimiterCtrl
                ' Only the first TCP server and client entries are stored: listen port 48–49,
                ' keep-alive 50–51, remote IP 52–55, connect byte 56, remote port 58–59, with 57
                ' skipped. The client's own AliveTMout is not packed.
                Array.ConstrainedCopy(Func.GetBytes(m_TcpServers(0).ListenPort), 0, m_bytData, 48, 2)
                Array.ConstrainedCopy(Func.GetBytes(m_TcpServers(0).AliveTMout), 0, m_bytData, 50, 2)
                Array.ConstrainedCopy(m_TcpClients(0).RemoteIPBytArr, 0, m_bytData, 52, 4)
                m_bytData(56) = .ConnectAt
                Array.ConstrainedCopy(Func.GetBytes(m_TcpClients(0).RemotePort), 0, m_bytData, 58, 2)

                ' The four IPv4 range bounds go at 60, 64, 68 and 72, the UDP ports at 76 and 78,
                ' and the connect mode at 80. Bytes 81–95 keep whatever the image already held.
                Array.ConstrainedCopy(.DesIPLowBytArr, 0, m_bytData, 60, 4)
                Array.ConstrainedCopy(.DesIPUpBytArr, 0, m_bytData, 64, 4)
                Array.ConstrainedCopy(.SourceIPLowBytArr, 0, m_bytData, 68, 4)
                Array.ConstrainedCopy(.SourceIPUpBytArr, 0, m_bytData, 72, 4)

                Array.ConstrainedCopy(Func.GetBytes(.SourceUDPPort), 0, m_bytData, 76, 2)
                Array.ConstrainedCopy(Func.GetBytes(.DestUDPPort), 0, m_bytData, 78, 2)
                m_bytData(80) = .ConnectMode

                ' The MAC occupies 96–101 and the serial 128–131, the same addresses
                ' WriteMacAddress and WriteSerialNumber write on their own.
                Array.ConstrainedCopy(.MacAddressBytArr, 0, m_bytData, 96, 6)
                Array.ConstrainedCopy(Func.GetBytes(.SerialNumber, 4), 0, m_bytData, 128, 4)
            End With

            Return True
        Catch ex As Exception
            MessageBox.Show("Error Function GetDataWrite(): " & ex.Message, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Tách dữ liệu Cfg ra theo từng biến Cfg2
    ''' </summary>
    ''' <param name="bytIn">Mảng byte dữ liệu</param>
    Public Function FillDataCfg(ByVal bytIn As Byte()) As Boolean Implements ILanMduable.FillDataCfg
        Try
            With Me
                .Name = Func.ToStr(bytIn, 0, 16)

                Array.ConstrainedCopy(bytIn, 16, .IPAddressBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 20, .DefaultGatewayBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 24, .NetmaskBytArr, 0, 4)
                .EnableDHCP = bytIn(28)
                With .PortCfg
                    .BaudRate = bytIn(32)
                    .DataBit = bytIn(33)
                    .Parity = bytIn(34)
                    .StopBit = bytIn(35)
                    .Flow = bytIn(36)
                    .TypCon = bytIn(37)
                End With
                .PacketLength = Func.ToUInt16(bytIn, 40)
                .ForceTransmit = Func.ToUInt16(bytIn, 42)
                .DelimiterHex1 = bytIn(44)
                .DelimiterHex2 = bytIn(45)
                .StripChar = bytIn(46)
                .DelimiterCtrl = bytIn(47)

                m_TcpServers(0).ListenPort = Func.ToUInt16(bytIn, 48)
                m_TcpServers(0).AliveTMout = Func.ToUInt16(bytIn, 50)
                Array.ConstrainedCopy(bytIn, 52, m_TcpClients(0).RemoteIPBytArr, 0, 4)
                .ConnectAt = bytIn(56)
                m_TcpClients(0).RemotePort = Func.ToUInt16(bytIn, 58)
                ' The client keep-alive is read from the same offset 50 as the server's, so both
                ' get one value.
                m_TcpClients(0).AliveTMout = Func.ToUInt16(bytIn, 50)


                Array.ConstrainedCopy(bytIn, 60, .DesIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 64, .DesIPUpBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 68, .SourceIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytIn, 72, .SourceIPUpBytArr, 0, 4)

                .SourceUDPPort = Func.ToUInt16(bytIn, 76)
                .DestUDPPort = Func.ToUInt16(bytIn, 78)
                .ConnectMode = bytIn(80)

                Array.ConstrainedCopy(bytIn, 96, .MacAddressBytArr, 0, 6)

                ' ModuleName (104–119) and ModuleVer (120–127) are only read here. GetDataWrite
                ' never packs them, so they go back to the device only as untouched bytes of the
                ' kept image.
                .ModuleName = Func.ToStr(bytIn, 104, 16)
                .ModuleVer = Func.ToStr(bytIn, 120, 8)
                .SerialNumber = Func.ToStr(bytIn, 128, 4)
            End With

            ' Keeps the caller's array itself, not a copy, as the image. Later GetDataWrite calls
            ' write into it, and its length becomes the size ReadModule and WriteModule send.
            m_bytData = bytIn

            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Function FillDataCfg: " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Ghi địa chỉ Mac
    ''' </summary>
    ''' <param name="NewMacAddress">Mảng 6 byte địa chỉ Mac</param>
    Public Function WriteMacAddress(ByVal NewMacAddress As Byte()) As Boolean Implements ILanMduable.WriteMacAddress
        ' Sends a Write of size 6 at address 96, the MAC's place in the image, without updating
        ' m_bytData or MacAddressBytArr; those show the new value only after the next ReadModule.
        ' The packet carries NewMacAddress's full length while the size field says 6, so it should
        ' hold exactly 6 bytes.
        Dim bytRes() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Write, 96, 6, NewMacAddress)
        If bytRes Is Nothing Then
            MessageBox.Show("Module can not write data. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            ' Only Ack returns True. NoAck and any other first byte show a message and return
            ' False.
            If bytRes(0) = ILanMduable.enmPID.NoAck Then
                MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf bytRes(0) = ILanMduable.enmPID.Ack Then
                'Thành công, khi nào thực hiện lệnh Save Module mới ghi vào flash!
                Return True
            End If
            MessageBox.Show("Module cann't write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End If
    End Function
    ''' <summary>
    ''' Ghi số Serial
    ''' </summary>
    ''' <param name="NewSerialNumber">Số serial, có chiều dài từ 1 đến 4 ký tự</param>
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements ILanMduable.WriteSerialNumber
        ' Same reply handling as WriteMacAddress, here for the 4-byte serial at 128, with the
        ' string requested from Func.GetBytes as 4 bytes.
        Dim bytRes() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Write, 128, 4, Func.GetBytes(NewSerialNumber, 4))
        If bytRes Is Nothing Then
            MessageBox.Show("Module can not write data. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            If bytRes(0) = ILanMduable.enmPID.NoAck Then
                MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf bytRes(0) = ILanMduable.enmPID.Ack Then
                'Thành công, khi nào thực hiện lệnh Save Module mới ghi vào flash!
                Return True
            End If
            MessageBox.Show("Module cann't write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End If
    End Function
    ''' <summary>
    ''' Hàm hỗ trợ gửi và nhận dữ liệu tới img
    ''' </summary>
    ''' <param name="IP">Địa chỉ IP Img đích đến</param>
    ''' <param name="PidMode">Command. PID-Read, PID-Write, PID-ResetSystem, PID-SaveConfig, PID-Default</param>
    ''' <param name="address">Địa chỉ bắt đầu Read/Write</param>
    ''' <param name="size">Độ dài byte dữ liệu Read/Write</param>
    ''' <param name="dataIn">Mảng dữ liệu byte truyền đi</param>
    ''' <returns>Mảng dữ liệu đọc được có kích thước size, hoặc gói trả lời của module. Lỗi trả về Nothing</returns>
    Private Function SendCommand(ByVal IP As String, ByVal PidMode As ILanMduable.enmPID, ByVal address As UInt16, ByVal size As UInt16, ByVal dataIn As Byte()) As Byte()

        Try
            Dim temp() As Byte
            Select Case PidMode
                Case ILanMduable.enmPID.Read
                    ' Upper bound 4 gives 5 bytes: the PID plus the two header fields and no
                    ' payload.
                    ReDim temp(4)

                    Array.ConstrainedCopy(Func.GetBytes(address + &H101), 0, temp, 1, 2)
                    Array.ConstrainedCopy(Func.GetBytes(size + &H101), 0, temp, 3, 2)
                Case ILanMduable.enmPID.Write
                    ' Upper bound dataIn.Length + 4 gives the 5-byte header plus the payload. The
                    ' payload's length, not size, sets the packet length, and a Nothing dataIn
                    ' throws into the outer handler.
                    ReDim temp(dataIn.Length + 4)
                    Array.ConstrainedCopy(Func.GetBytes(address + &H101), 0, temp, 1, 2)
                    Array.ConstrainedCopy(Func.GetBytes(size + &H101), 0, temp, 3, 2)
                    Array.ConstrainedCopy(dataIn, 0, temp, 5, dataIn.Length)
                Case ILanMduable.enmPID.ResetSystem, ILanMduable.enmPID.SaveConfig, ILanMduable.enmPID.Default_
                    ' Six bytes: &H101 and &H102 encode start 0 and size 1 under the same offset,
                    ' followed by one data byte of 1, so these commands have the shape of a
                    ' one-byte write.
                    ReDim temp(5)
                    Array.ConstrainedCopy(Func.GetBytes(CType(&H101, UInt16)), 0, temp, 1, 2)
                    Array.ConstrainedCopy(Func.GetBytes(CType(&H102, UInt16)), 0, temp, 3, 2)
                    temp(5) = 1
                Case Else
                    MessageBox.Show("PidMode unavailable", "SendCommand - " & frmMain.ProgramName)
                    SendCommand = Nothing
                    Exit Function
            End Select
            ' The PID is set after the Select because every branch leaves byte 0 free for it.
            temp(0) = PidMode
            ' The same shared socket sends the request and receives the reply, and port 8888 is
            ' used in both directions.
            frmMain.udpClient.Send(temp, temp.Length, IP, 8888)

            Console.WriteLine("Waiting for response")
            ' Blocks until a message returns on this socket from a remote host.
            Dim group As System.Net.IPAddress = New System.Net.IPAddress(Func.GetBytesIP(IP))
            Dim RemoteIpEndPoint As New IPEndPoint(group, 8888)
            temp = Nothing
            Try
                temp = frmMain.udpClient.Receive(RemoteIpEndPoint)
            Catch ex As Exception When Err.Number = 5
                MessageBox.Show("No response", "SendCommand - " & frmMain.ProgramName)
                Console.WriteLine("No response")
                SendCommand = Nothing
                Exit Function

            Catch ex As SocketException
                MessageBox.Show("Error! " & Err.Number.ToString & ": " & ex.Message, "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                SendCommand = Nothing
                Exit Function
            End Try

            Select Case PidMode
                Case ILanMduable.enmPID.Read
                    ' Length is checked first so the header reads below cannot index past a short
                    ' reply. A Read of 132 bytes expects exactly 137.
                    If temp.Length <> size + 5 Then
                        MessageBox.Show("PacketLength incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> PacketLength incorrect!")
                        SendCommand = Nothing
                        Exit Function
                    End If

                    If temp(0) <> ILanMduable.enmPID.Response Then
                        MessageBox.Show("Packet Indentifier isn't Response.", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> Packet Indentifier isn't Response.")
                        SendCommand = Nothing
                        Exit Function
                    End If

                    ' The device must echo the offset-encoded address and size. For ReadModule's
                    ' request at 0 for 132 bytes, that means 257 and 389.
                    If Func.ToUInt16(temp, 1) <> address + &H101 Then
                        MessageBox.Show("StartAddress incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> StartAddress incorrect!")
                        SendCommand = Nothing
                        Exit Function
                    End If

                    If Func.ToUInt16(temp, 3) <> size + &H101 Then
                        MessageBox.Show("PacketSize incorrect!", "SendCommand - " & frmMain.ProgramName)
                        Console.WriteLine("Receive >> PacketSize incorrect!")
                        SendCommand = Nothing
                        Exit Function
                    End If

                    ' Upper bound size - 1 makes exactly size bytes, copied from just after the
                    ' 5-byte header.
                    Dim bytRes(size - 1) As Byte

                    Array.Copy(temp, 5, bytRes, 0, size)
                    SendCommand = bytRes
                Case ILanMduable.enmPID.Write, ILanMduable.enmPID.ResetSystem, ILanMduable.enmPID.SaveConfig, ILanMduable.enmPID.Default_
                    ' Replies to write-type commands are returned unchecked, and callers compare
                    ' byte 0 with Ack and NoAck.
                    SendCommand = temp
                Case Else
                    MessageBox.Show("PidMode unavailable", "SendCommand - " & frmMain.ProgramName)
                    SendCommand = Nothing
                    Exit Function
            End Select


            Exit Function
        Catch ex As Exception
            ' Catches send failures, address parsing in Func.GetBytesIP, a Nothing payload and any
            ' error the inner Try lets through.
            MessageBox.Show("Error! " & Err.Number.ToString & ": " & ex.Message, "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            SendCommand = Nothing
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Read module from hardware
    ''' </summary>
    ''' <returns>Success (true) or Fail (false)</returns>
    Public Function ReadModule() As Boolean Implements ILanMduable.ReadModule
        ' Requests the whole image from address 0 using m_bytData's current length, which is 132
        ' until FillDataCfg replaces the array, then unpacks it. Returns False on any SendCommand
        ' or FillDataCfg failure, whose messages were already shown.
        Dim bytData() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Read, 0, m_bytData.Length, Nothing)
        If bytData Is Nothing Then Return False
        If FillDataCfg(bytData) = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Địa chỉ IP dự phòng. Nó giúp phần mềm vẫn kết nối được với Device khi đã cài IP tĩnh.
    ''' </summary>

    Dim m_KeyIP As String
    ''' <summary>
    ''' Destination of every command this object sends, so changing it redirects later reads and
    ''' writes.
    ''' </summary>
    Public Property KeyIP() As String Implements ILanMduable.KeyIP
        Get
            Return m_KeyIP
        End Get
        Set(ByVal Value As String)
            m_KeyIP = Value
        End Set
    End Property
    Dim m_Order As Byte
    ''' <summary>
    ''' Thứ tự Module trong mảng Module. m_Modules(Order)
    ''' </summary>
    Public ReadOnly Property Order() As Byte Implements ILanMduable.Order
        Get
            Return m_Order
        End Get
    End Property

    ''' <summary>
    ''' Reset module to Hardware
    ''' </summary>
    Public Function ResetModule() As Boolean Implements ILanMduable.ResetModule

        ' Header-only ResetSystem command. Ack returns True, while no reply, NoAck or any other
        ' first byte shows a message and returns False. Only the no-reply case also updates the
        ' status text through frmMain.ShowTssl.
        Dim bytRes() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.ResetSystem, 0, 0, Nothing)
        If bytRes Is Nothing Then
            MessageBox.Show("Module cann't reset. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        Else
            If bytRes(0) = ILanMduable.enmPID.Ack Then
                Return True
            ElseIf bytRes(0) = ILanMduable.enmPID.NoAck Then
                MessageBox.Show("Module cann't reset.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            MessageBox.Show("Module cann't reset.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Set default module
    ''' </summary>
    Public Function SetDefaultModule() As Boolean Implements ILanMduable.SetDefaultModule

        ' Same flow as ResetModule, using the Default_ command and its own messages.
        Dim bytRes() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Default_, 0, 0, Nothing)
        If bytRes Is Nothing Then
            MessageBox.Show("Module cann't set default. Module isn't response.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        Else
            If bytRes(0) = ILanMduable.enmPID.Ack Then
                Return True
            ElseIf bytRes(0) = ILanMduable.enmPID.NoAck Then
                MessageBox.Show("Module cann't set default.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            MessageBox.Show("Module cann't set default.", "Set default module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Save module to hardware
    ''' </summary>
    Public Function SaveModule() As Boolean Implements ILanMduable.SaveModule

        ' Same flow as ResetModule, using the SaveConfig command.
        Dim bytRes() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.SaveConfig, 0, 0, Nothing)
        If bytRes Is Nothing Then
            MessageBox.Show("Module cann't save. Module isn't response.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Module isn't response.")
            Return False
        Else
            If bytRes(0) = ILanMduable.enmPID.Ack Then
                Return True
            ElseIf bytRes(0) = ILanMduable.enmPID.NoAck Then
                MessageBox.Show("Module cann't save.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            MessageBox.Show("Module cann't save.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Write module to PIC
    ''' </summary>
    Public Function WriteModule() As Boolean Implements ILanMduable.WriteModule
        'Get data Write
        If GetDataWrite() = False Then Return False

        Dim bytRes() As Byte = SendCommand(KeyIP, ILanMduable.enmPID.Write, 0, m_bytData.Length, m_bytData)
        If bytRes Is Nothing Then
            ' No extra message here, since SendCommand already showed one before returning
            ' Nothing.
            Return False
        Else
            If bytRes(0) = ILanMduable.enmPID.NoAck Then
                MessageBox.Show("Write isn't complete. Module response No_Ack", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf bytRes(0) = ILanMduable.enmPID.Ack Then
                'Thành công, khi nào thực hiện lệnh Save Module mới ghi vào flash!
                Return True
            End If
            MessageBox.Show("Module can not write data. Module isn't response Ack.", "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End If

    End Function
    ''' <summary>
    ''' Tên Device
    ''' </summary>
    Public Shadows Property Name() As String Implements ILanMduable.Name

        Get
            ' Both accessors go straight to the base property, so the ILanMduable member and the
            ' base member share one stored value.
            Return MyBase.Name
        End Get

        Set(ByVal Value As String)
            MyBase.Name = Value
        End Set

    End Property
    ''' <summary>
    ''' MAC Address
    ''' </summary>
    Public Shadows Property MacAddress() As String Implements ILanMduable.MacAddress

        Get
            ' Forwards both accessors to the base property to satisfy ILanMduable.MacAddress.
            Return MyBase.MacAddress
        End Get
        Set(ByVal Value As String)
            MyBase.MacAddress = Value
        End Set

    End Property
    ''' <summary>
    ''' Giá trị mặt nạ mạng (Subnetmask)
    ''' </summary>
    ''' <returns>Chuỗi giá trị mặt nạ mạng</returns>
    Public Shadows Property Netmask() As String Implements ILanMduable.Netmask

        Get
            ' Netmask, DefaultGateway, PortCfg and IPAddress follow the same forwarding pattern.
            Return MyBase.Netmask
        End Get

        Set(ByVal Value As String)
            MyBase.Netmask = Value
        End Set

    End Property

    Public Shadows Property DefaultGateway() As String Implements ILanMduable.DefaultGateway

        Get
            Return MyBase.DefaultGateway
        End Get

        Set(ByVal Value As String)
            MyBase.DefaultGateway = Value
        End Set

    End Property

    ''' <summary>
    ''' Có sử dụng cấp IP động hay không
    ''' </summary>
    Public Shadows Property EnableDHCP() As Byte Implements ILanMduable.EnableDHCP

        Get
            ' Narrows the base value with CType, which throws if the value cannot fit in a Byte.
            Return CType(MyBase.EnableDHCP, Byte)
        End Get

        Set(ByVal Value As Byte)
            MyBase.EnableDHCP = Value
        End Set

    End Property
    ''' <summary>
    ''' Cấu hình Port
    ''' </summary>
    Public Shadows Property PortCfg() As clsPortCfg Implements ILanMduable.PortCfg
        Get
            ' Returns the base clsPortCfg value that GetDataWrite and FillDataCfg read and fill
            ' through With .PortCfg.
            Return MyBase.PortCfg
        End Get
        Set(ByVal Value As clsPortCfg)
            MyBase.PortCfg = Value
        End Set
    End Property
    ''' <summary>
    ''' Địa chỉ IP
    ''' </summary>
    Public Shadows Property IPAddress() As String Implements ILanMduable.IPAddress
        Get
            Return MyBase.IPAddress
        End Get
        Set(ByVal Value As String)
            MyBase.IPAddress = Value
        End Set
    End Property

End Class
