' Reads and writes a module's configuration over frmMain.SerialPort1 as fixed-size numbered
' blocks, mapping each block's byte offsets onto this object's properties. Both directions go
' through SendCommand, which retries SendCommandBase. SendCommandBase builds a packet from head
' byte 0x23, packet identifier, block number, block size, payload and 0x0D, then sends it. It
' polls the port until the expected reply length arrives or frmMain.timeOutFlag is set, and then
' validates the echoed fields. GetDataWrite packs properties into the same offsets that
' ReadModuleConfig unpacks, so those two methods and SizeBlock must change together.
Imports System
Imports System.IO.Ports

Public Class UsbModuleV1
    Inherits ModuleBaseV1_0
    Implements IUsbMduable

#Region "Variables & Constants"

    ''' <summary>
    ''' Byte count of each block, indexed by block number: block 1 is 29, 2 is 6, 3 is 8, 4 is 32, 5
    ''' is 1, 6 is 28 and 7 is 6, with index 0 at zero. Packets carry this value as their size byte
    ''' and replies are length-checked against it, so it must match the offsets used when packing
    ''' and unpacking; a block number above 7 throws IndexOutOfRangeException.
    ''' </summary>
    Private ReadOnly SizeBlock() As Byte = {0, &H1D, 6, 8, &H20, 1, &H1C, 6}

#End Region 'Variables & Constants

#Region "Properties"
    ''' <summary>
    ''' Dialog title built from this object's ToString and the program name.
    ''' </summary>
    Public Overrides ReadOnly Property strErrTitle As String
        Get
            Return "Error!  Obj " & ToString() & " - " & frmMain.ProgramName
        End Get
    End Property
#End Region 'Properties

#Region "__Write__"
    ''' <summary>
    ''' Packs the current property values for one block into a buffer sized by SizeBlock, at the
    ''' same offsets ReadModuleConfig reads back; WriteBlockData sends the result as the write
    ''' payload.
    ''' </summary>
    Public Function GetDataWrite(ByVal block As Byte) As Byte()
        Dim result As Byte() = Nothing
        ' New Byte(n) has upper index n, so the buffer holds SizeBlock(block) bytes, e.g. 29 for
        ' block 1 with offsets 0 to 28 filled. The whole buffer is sent, so the packet length
        ' follows from it.
        result = New Byte(SizeBlock(block) - 1) {}

        Select Case block
            Case 1
                With Me
                    ' Block 1 layout: name in bytes 0-15, IP 16-19, netmask 20-23, gateway 24-27,
                    ' DHCP flag at 28.
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, result, 0, 16)
                    Array.ConstrainedCopy(.IPAddressBytArr, 0, result, 16, 4)
                    Array.ConstrainedCopy(.NetmaskBytArr, 0, result, 20, 4)
                    Array.ConstrainedCopy(.DefaultGatewayBytArr, 0, result, 24, 4)
                    result(28) = .EnableDHCP
                End With

            Case 2
                With Me.PortCfg
                    result(0) = .BaudRate
                    result(1) = .DataBit
                    result(2) = .Parity
                    result(3) = .StopBit
                    result(4) = .Flow
                    result(5) = .TypCon
                End With

            Case 3
                With Me
                    ' Two-byte values go through GetBytes, so their byte order is whatever
                    ' GetBytes produces and must match ToUInt16 in ReadModuleConfig.
                    Array.ConstrainedCopy(GetBytes(.PacketLength), 0, result, 0, 2)
                    Array.ConstrainedCopy(GetBytes(.ForceTransmit), 0, result, 2, 2)
                    result(4) = .DelimiterHex1
                    result(5) = .DelimiterHex2
                    result(6) = .StripChar
                    result(7) = .DelimiterCtrl
                End With

            Case 4
                With Me
                    ' Only the first TCP server and client are packed; offsets 9-10, 27-28 and
                    ' 29-30 hold two-byte ports, the four IP ranges start at 11, 15, 19 and 23,
                    ' and the mode byte closes the 32-byte block at 31.
                    Array.ConstrainedCopy(GetBytes(.TcpServers(0).ListenPort), 0, result, 0, 2)
                    Array.ConstrainedCopy(GetBytes(.TcpServers(0).AliveTMout), 0, result, 2, 2)
                    Array.ConstrainedCopy(.TcpClients(0).RemoteIPBytArr, 0, result, 4, 4)
                    result(8) = .ConnectAt
                    Array.ConstrainedCopy(GetBytes(.TcpClients(0).RemotePort), 0, result, 9, 2)
                    Array.ConstrainedCopy(.DesIPLowBytArr, 0, result, 11, 4)
                    Array.ConstrainedCopy(.DesIPUpBytArr, 0, result, 15, 4)
                    Array.ConstrainedCopy(.SourceIPLowBytArr, 0, result, 19, 4)
                    Array.ConstrainedCopy(.SourceIPUpBytArr, 0, result, 23, 4)
                    Array.ConstrainedCopy(GetBytes(.SourceUDPPort), 0, result, 27, 2)
                    Array.ConstrainedCopy(GetBytes(.DestUDPPort), 0, result, 29, 2)
                    result(31) = .ConnectMode
                End With

            Case 5
                ' Block 5 is one byte written as 2; ReadModuleConfig does not read this block and
                ' WriteAllData does not send it.
                result(0) = 2

            Case 6
                With Me
                    ' Block 6 holds 16 bytes of module name, 8 of version and 4 of serial number,
                    ' the same layout WriteSerialNumber rebuilds on its own.
                    Array.ConstrainedCopy(GetBytes(.ModuleName, 16), 0, result, 0, 16)
                    Array.ConstrainedCopy(GetBytes(.ModuleVer, 8), 0, result, 16, 8)
                    Array.ConstrainedCopy(GetBytes(.SerialNumber, 4), 0, result, 24, 4)
                End With

            Case 7
                ' Block 7 is the 6-byte MAC address, copied as stored.
                Array.ConstrainedCopy(Me.MacAddressBytArr, 0, result, 0, 6)

            ' Block 0 reaches here with an empty buffer that is still returned; a block above 7
            ' throws on SizeBlock before the Select.
            Case Else
                MessageBox.Show("Warning! Func GetDataWrite : Block" & block.ToString & "incorrect.", "Warning! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
        Return result
    End Function
#End Region '__Write__

#Region "__Commnication__"

#Region "__TCP__"
    ''' <summary>
    ''' Reads blocks 1, 2, 3, 4, 6 and 7 in that order, each through SendCommand with up to three
    ''' attempts and a 10-second wait, and copies each payload into properties. The first block that
    ''' still fails returns False with the earlier blocks already applied, so a partial load can
    ''' remain in the properties.
    ''' </summary>
    Public Function ReadModuleConfig() As Boolean Implements IUsbMduable.ReadModuleConfig
        Try
            frmMain.ToolStripStatusLabel3.Text = "Module is loading data. Please wait."
            Dim bytRecv As Byte()

            '============================ Block 1 ============================
            bytRecv = Me.SendCommand(IUsbMduable.enmPID.Read, 1, Nothing, 10000, 3)
            If bytRecv Is Nothing Then Return False

            With Me
                'READ BLOCK 1 OF MODULE
                .Name = ToStr(bytRecv, 0, 16)
                ' Copies into the arrays the properties already hold, so each must exist with at
                ' least 4 bytes or the copy throws and the general handler returns False.
                Array.ConstrainedCopy(bytRecv, 16, .IPAddressBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 20, .NetmaskBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 24, .DefaultGatewayBytArr, 0, 4)
                .EnableDHCP = bytRecv(28)
            End With

            '============================ Block 2 ============================
            bytRecv = Me.SendCommand(IUsbMduable.enmPID.Read, 2, Nothing, 10000, 3)
            If bytRecv Is Nothing Then Return False

            With Me.PortCfg
                'READ BLOCK 2 OF MODULE
                .BaudRate = bytRecv(0)
                .DataBit = bytRecv(1)
                .Parity = bytRecv(2)
                .StopBit = bytRecv(3)
                .Flow = bytRecv(4)
                .TypCon = bytRecv(5)
            End With

            '============================ Block 3 ============================
            bytRecv = Me.SendCommand(IUsbMduable.enmPID.Read, 3, Nothing, 10000, 3)
            If bytRecv Is Nothing Then Return False

            With Me
                'READ BLOCK 3 OF MODULE
                .PacketLength = ToUInt16(bytRecv, 0)
                .ForceTransmit = ToUInt16(bytRecv, 2)
                .DelimiterHex1 = bytRecv(4)
                .DelimiterHex2 = bytRecv(5)
                .StripChar = bytRecv(6)
                .DelimiterCtrl = bytRecv(7)
            End With


            '============================ Block 4 ============================
            bytRecv = Me.SendCommand(IUsbMduable.enmPID.Read, 4, Nothing, 10000, 3)
            If bytRecv Is Nothing Then Return False

            With Me
                'READ BLOCK 4 OF MODULE
                'TCP SERVER 1
                m_TcpServers(0).ListenPort = ToUInt16(bytRecv, 0)
                m_TcpServers(0).AliveTMout = ToUInt16(bytRecv, 2)
                'TCP CLIENT 1
                Array.ConstrainedCopy(bytRecv, 4, m_TcpClients(0).RemoteIPBytArr, 0, 4)
                .ConnectAt = bytRecv(8)
                Me.TcpClients(0).RemotePort = ToUInt16(bytRecv, 9)

                Array.ConstrainedCopy(bytRecv, 11, .DesIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 15, .DesIPUpBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 19, .SourceIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 23, .SourceIPUpBytArr, 0, 4)
                .SourceUDPPort = ToUInt16(bytRecv, 27)
                .DestUDPPort = ToUInt16(bytRecv, 29)

                .ConnectMode = bytRecv(31)
            End With

            '============================ Block 6 ============================
            bytRecv = Me.SendCommand(IUsbMduable.enmPID.Read, 6, Nothing, 10000, 3)
            If bytRecv Is Nothing Then Return False

            With Me
                'READ BLOCK 6 OF MODULE
                .ModuleName = ToStr(bytRecv, 0, 16)
                .ModuleVer = ToStr(bytRecv, 16, 8)
                .SerialNumber = ToStr(bytRecv, 24, 4)
            End With

            '============================ Block 7 ============================
            bytRecv = Me.SendCommand(IUsbMduable.enmPID.Read, 7, Nothing, 10000, 3)
            If bytRecv Is Nothing Then Return False
            With Me
                'READ BLOCK 7 OF MODULE
                Array.ConstrainedCopy(bytRecv, 0, .MacAddressBytArr, 0, 6)
            End With

            Return True
        Catch exc As Exception When Err.Number = 57
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch exc As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & exc.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Public Function GetModuleName() As String Implements IUsbMduable.GetModuleName
        ' Reads all of block 6 to return only its first 16 bytes; a failed read or conversion
        ' gives an empty string.
        Dim bytRecv As Byte() = Me.SendCommand(IUsbMduable.enmPID.Read, 6, Nothing, 10000, 3)
        If bytRecv Is Nothing Then Return ""

        'READ BLOCK 6 OF MODULE
        Try
            Return ToStr(bytRecv, 0, 16)
        Catch exc As Exception
            Return ""
        End Try
    End Function

    Public Function GetModuleVersion() As String Implements IUsbMduable.GetModuleVersion
        ' Reads all of block 6 and returns bytes 16-23; a failed read or conversion gives an empty
        ' string.
        Dim bytRecv As Byte() = Me.SendCommand(IUsbMduable.enmPID.Read, 6, Nothing, 10000, 3)
        If bytRecv Is Nothing Then Return ""

        'READ BLOCK 6 OF MODULE
        Try
            Return ToStr(bytRecv, 16, 8)
        Catch exc As Exception
            Return ""
        End Try
    End Function

    Public Function SaveConfig() As Boolean Implements IUsbMduable.SaveConfig
        ' The block argument is not used for this command, since SendCommandBase sends fixed 1,1,1
        ' bytes. SendCommand already retries on NoAck, so NoAck here means every attempt was
        ' refused.
        Dim bytRecv As Byte() = Me.SendCommand(IUsbMduable.enmPID.SaveConfig, 0, Nothing, 10000, 3)
        If bytRecv Is Nothing Then Return False

        ' Only an Ack first byte counts as success.
        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then Return False
        If bytRecv(0) = IUsbMduable.enmPID.Ack Then Return True
        Return False
    End Function

    Public Function ResetSystem() As Boolean Implements IUsbMduable.ResetSystem
        ' Same exchange as SaveConfig with the reset identifier.
        Dim bytRecv As Byte() = Me.SendCommand(IUsbMduable.enmPID.ResetSystem, 0, Nothing, 10000, 3)
        If bytRecv Is Nothing Then Return False

        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then Return False
        If bytRecv(0) = IUsbMduable.enmPID.Ack Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Rewrites the whole of block 6, resending the current ModuleName and ModuleVer with the new
    ''' serial in bytes 24-27. The SerialNumber property itself is left unchanged until block 6 is
    ''' read again.
    ''' </summary>
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IUsbMduable.WriteSerialNumber
        Const Block As Integer = 6
        Dim bytRecv As Byte()
        Dim bytData As Byte() = Nothing
        bytData = New Byte(Me.SizeBlock(Block) - 1) {}

        With Me
            Array.ConstrainedCopy(GetBytes(.ModuleName, 16), 0, bytData, 0, 16)
            Array.ConstrainedCopy(GetBytes(.ModuleVer, 8), 0, bytData, 16, 8)
            Array.ConstrainedCopy(GetBytes(NewSerialNumber, 4), 0, bytData, 24, 4)
        End With

        bytRecv = Me.SendCommand(IUsbMduable.enmPID.Write, Block, bytData, 10000, 3)
        If bytRecv Is Nothing Then Return False
        If bytRecv(0) = IUsbMduable.enmPID.Ack Then Return True
        ' A first byte that is neither Ack nor NoAck reaches End Function, which returns the
        ' default False.
        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then Return False
    End Function

    ''' <summary>
    ''' Sends the array as given as block 7; the header still declares size 6 from SizeBlock, while
    ''' the packet length follows NewMacAddress.Length.
    ''' </summary>
    Public Function WriteMacAddress(ByVal NewMacAddress() As Byte) As Boolean Implements IUsbMduable.WriteMacAddress
        Const Block As Integer = 7

        Dim bytRecv As Byte() = Me.SendCommand(IUsbMduable.enmPID.Write, Block, NewMacAddress, 10000, 3)
        If bytRecv Is Nothing Then Return False

        If bytRecv(0) = IUsbMduable.enmPID.Ack Then Return True
        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then
            frmMain.ShowTssl("Module isn't Ack.")
            Return False
        End If
    End Function

    Public Function LoadDefault() As Boolean Implements IUsbMduable.LoadDefault
        ' Same exchange as SaveConfig with the default-settings identifier.
        Dim bytRecv As Byte() = Me.SendCommand(IUsbMduable.enmPID.Default_, 0, Nothing, 10000, 3)
        If bytRecv Is Nothing Then Return False

        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then Return False
        If bytRecv(0) = IUsbMduable.enmPID.Ack Then Return True
        Return False
    End Function

#End Region '__TCP__

    ''' <summary>
    ''' Calls SendCommandBase until an attempt succeeds or TryNum attempts are used up, and returns
    ''' the last attempt's result. A read fails only on Nothing; other commands also retry on NoAck,
    ''' so after three refusals the caller gets the one-byte NoAck array. With TryNum 3, two
    ''' timeouts and then a good reply make three calls and return that reply.
    ''' </summary>
    Public Function SendCommand(ByVal PidMode As IUsbMduable.enmPID, ByVal Block As Byte, ByVal bytData As Byte(), Optional ByVal TimeOut As Integer = 10000, Optional ByVal TryNum As Byte = 3) As Byte()
        Dim bytRecv As Byte() = Nothing
        Do
            bytRecv = Me.SendCommandBase(PidMode, Block, bytData, TimeOut)
            If PidMode = IUsbMduable.enmPID.Read Then
                If bytRecv Is Nothing Then
                    TryNum -= 1
                Else
                    TryNum = 0
                End If
            Else
                If bytRecv Is Nothing OrElse bytRecv(0) = IUsbMduable.enmPID.NoAck Then
                    TryNum -= 1
                Else
                    TryNum = 0
                End If
            End If
        Loop While TryNum <> 0

        Return bytRecv
    End Function ' SendCommand

    ''' <summary>
    ''' Frames and sends one packet, then polls the port on the UI thread until the reply is
    ''' complete or frmMain.timeOutFlag is set, and validates it. A read returns just the block
    ''' payload; write and control commands return a one-byte array holding Ack or NoAck. A closed
    ''' port, timeout, malformed reply or exception returns Nothing after a status message.
    ''' </summary>
    Public Function SendCommandBase(ByVal PidMode As IUsbMduable.enmPID, ByVal Block As Byte, ByVal bytData As Byte(), Optional ByVal TimeOut As Integer = 10000) As Byte()
        Try
            If Not frmMain.SerialPort1.IsOpen Then
                frmMain.ShowTssl("Device port isn't open")
                Return Nothing
            End If

            Const HeadData As Byte = 35 ' &H23
            Const CtrlData As Byte = 13 ' &HD
            Dim SendCommand As Byte() ' Command Packet
            Dim Length As Integer = 0 ' Length Packet
            ' <Param1:HeadData> + <Param2:Block> + <Param3:SizeBlock> + <Param4:bytData> + <Param5:CtrlData>
            Select Case PidMode
                Case IUsbMduable.enmPID.Read
                    ' The expected reply is the block plus five framing bytes, e.g. 34 for block 1
                    ' (29 + 5); the request itself is five bytes with no payload.
                    Length = Me.SizeBlock(Block) + 5

                    frmMain.ToolStripStatusLabel3.Text = String.Format("Module is reading Block {0}.", Block.ToString)
                    SendCommand = New Byte(4) {}
                    SendCommand(0) = HeadData
                    SendCommand(1) = PidMode
                    SendCommand(2) = Block
                    SendCommand(3) = Me.SizeBlock(Block)
                    SendCommand(4) = CtrlData

                Case IUsbMduable.enmPID.Write
                    ' A write request is the payload plus five framing bytes, e.g. 11 for block 2,
                    ' and the acknowledgement is expected to be 5 bytes. A Nothing bytData throws
                    ' on Length and ends in the general handler.
                    Length = 5
                    frmMain.ToolStripStatusLabel3.Text = String.Format("Module is writeing Block {0}.", Block.ToString)
                    SendCommand = New Byte(bytData.Length + 4) {}
                    SendCommand(0) = HeadData
                    SendCommand(1) = PidMode
                    SendCommand(2) = Block
                    SendCommand(3) = Me.SizeBlock(Block)
                    Array.ConstrainedCopy(bytData, 0, SendCommand, 4, bytData.Length)
                    SendCommand(SendCommand.Length - 1) = CtrlData

                Case IUsbMduable.enmPID.ResetSystem, IUsbMduable.enmPID.SaveConfig, IUsbMduable.enmPID.Default_
                    ' These commands send six bytes with fixed 1,1,1 after the identifier,
                    ' ignoring Block, and expect a five-byte reply.
                    Length = 5
                    SendCommand = New Byte(5) {}
                    SendCommand(0) = HeadData
                    SendCommand(1) = PidMode
                    SendCommand(2) = 1
                    SendCommand(3) = 1
                    SendCommand(4) = 1
                    SendCommand(5) = CtrlData

                Case Else
                    MessageBox.Show("PidMode not use", "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return Nothing
            End Select

            ' Discards unread input so leftover bytes from an earlier exchange are not counted
            ' toward this reply.
            frmMain.SerialPort1.ReadExisting()
            ' The packet is written before TimeOut is checked, so a TimeOut of 0 sends and returns
            ' Nothing without reading, which SendCommand counts as a failed attempt.
            frmMain.SerialPort1.Write(SendCommand, 0, SendCommand.Length)

            ' wait data return
            If TimeOut = 0 Then Return Nothing

            Dim bytRecv As Byte()
            With frmMain
                ' The timer is stopped whenever a partial chunk arrives and enabled again while
                ' the port is idle; only timeOutFlag ending the loop is treated as a timeout.
                .tmrTmOut.Interval = TimeOut
                .timeOutFlag = False
                .tmrTmOut.Enabled = True
                bytRecv = Nothing
                Dim Offset As Integer = 0
                Dim intLenRecv As Integer = 0

                Do While Not .timeOutFlag
                    intLenRecv = .SerialPort1.BytesToRead
                    If intLenRecv <> 0 Then
                        ' Grows the buffer by each chunk while keeping earlier bytes; Offset marks
                        ' where the next chunk lands.
                        ReDim Preserve bytRecv(Offset + intLenRecv - 1)
                        If intLenRecv <> .SerialPort1.Read(bytRecv, Offset, intLenRecv) Then
                            .ShowTssl("Data Incorrect")
                            Return Nothing
                        End If

                        Offset += intLenRecv
                        ' Stops once at least Length bytes are held; a final chunk can overshoot,
                        ' e.g. 14 bytes for a 13-byte block 3 reply, and the exact length checks
                        ' below then reject it.
                        If bytRecv.Length >= Length Then
                            Exit Do
                        Else
                            .tmrTmOut.Enabled = False
                        End If
                    Else
                        .tmrTmOut.Enabled = True
                    End If
                    ' Lets the form process pending window messages while this loop polls.
                    Application.DoEvents()
                Loop
                .tmrTmOut.Enabled = False


                If .timeOutFlag Then
                    .ShowTssl("Module isn't response.")
                    Return Nothing
                Else
                    .ToolStripStatusLabel3.Text = "" ' clear status progress
                End If
            End With

            ' Each reply is checked for exact length, head byte and identifier, then for the block
            ' number and size echoed back; the trailing byte is not checked.
            Select Case PidMode
                Case IUsbMduable.enmPID.Read
                    ' Length is<Param1:HeadData> + <Param2:Block> + <Param3:SizeBlock> + <Param4:BlockData> + <Param5:CtrlData>
                    If bytRecv.Length <> Me.SizeBlock(Block) + 5 Then
                        frmMain.ShowTssl(String.Format("Receive >> PacketLength incorrect! , Block: {0}, bytRecv.Length: {1}, Me.SizeBlock(Block): {2}", Block.ToString, bytRecv.Length.ToString, Me.SizeBlock(Block).ToString))
                        Return Nothing
                    End If

                    If bytRecv(0) <> HeadData Then
                        frmMain.ShowTssl("Receive >> HeadData incorrect.")
                        Return Nothing
                    End If

                    Select Case bytRecv(1)
                        Case IUsbMduable.enmPID.Response
                            If bytRecv(2) <> Block Then
                                frmMain.ShowTssl("Receive >> Block incorrect!")
                                Return Nothing
                            End If

                            If bytRecv(3) <> Me.SizeBlock(Block) Then
                                frmMain.ShowTssl("Receive >> SizeBlock incorrect!")
                                Return Nothing
                            End If

                            ' The payload starts at byte 4, e.g. an 11-byte block 2 reply yields
                            ' bytRecv(4) to bytRecv(9).
                            Dim bytData1 As Byte() = New Byte(Me.SizeBlock(Block) - 1) {}
                            Array.Copy(bytRecv, 4, bytData1, 0, bytData1.Length)
                            Return bytData1

                        Case Else
                            frmMain.ShowTssl("Receive >> Packet Indentifier is incorrect.")
                            Return Nothing
                    End Select

                Case IUsbMduable.enmPID.Write
                    If bytRecv.Length <> 5 Then
                        frmMain.ShowTssl("Receive >> PacketLength incorrect!")
                        Return Nothing
                    End If

                    If bytRecv(0) <> HeadData Then
                        frmMain.ShowTssl("Receive >> HeadData incorrect.")
                        Return Nothing
                    End If

                    ' NoAck comes back as a one-byte array rather than Nothing, so callers can
                    ' tell a refusal from a transport failure and SendCommand retries it.
                    Dim result As Byte() = New Byte(0) {}
                    Select Case bytRecv(1)
                        Case IUsbMduable.enmPID.NoAck
                            result(0) = IUsbMduable.enmPID.NoAck
                            frmMain.ShowTssl("Receive >> No Ack!")
                            Return result

                        Case IUsbMduable.enmPID.Ack
                            If bytRecv(2) <> Block Then
                                frmMain.ShowTssl("Receive >> Block incorrect!")
                                Return Nothing
                            End If

                            If bytRecv(3) <> Me.SizeBlock(Block) Then
                                frmMain.ShowTssl("Receive >> SizeBlock incorrect!")
                                Return Nothing
                            End If

                            result(0) = bytRecv(1)
                            Return result

                        Case Else
                            frmMain.ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
                            Return Nothing
                    End Select

                Case IUsbMduable.enmPID.ResetSystem, IUsbMduable.enmPID.SaveConfig, IUsbMduable.enmPID.Default_
                    If bytRecv.Length <> 5 Then
                        frmMain.ShowTssl("Receive >> PacketLength incorrect!")
                        Return Nothing
                    End If

                    If bytRecv(0) <> HeadData Then
                        frmMain.ShowTssl("Receive >> HeadData incorrect.")
                        Return Nothing
                    End If

                    Dim result As Byte() = New Byte(0) {}
                    Select Case bytRecv(1)
                        Case IUsbMduable.enmPID.NoAck
                            result(0) = IUsbMduable.enmPID.NoAck
                            frmMain.ShowTssl("Receive >> No Ack!")
                            Return result

                        Case IUsbMduable.enmPID.Ack
                            ' Control commands expect the 1,1 echo that was sent in place of a
                            ' block number and size.
                            If bytRecv(2) <> 1 Then
                                frmMain.ShowTssl("Receive >> Block incorrect!")
                                Return Nothing
                            End If

                            If bytRecv(3) <> 1 Then
                                frmMain.ShowTssl("Receive >> SizeBlock incorrect!")
                                Return Nothing
                            End If

                            result(0) = bytRecv(1)
                            Return result

                        Case Else
                            frmMain.ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
                            Return Nothing
                    End Select
                Case Else
                    MessageBox.Show("PidMode not use", "Error! Func SendPacket - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return Nothing
            End Select

        Catch exc As Exception When Err.Number = 57
            ' VB error number 57 is reported as a connection failure that asks for the port to be
            ' reopened; other exceptions report their message.
            frmMain.ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
            Return Nothing

        Catch exc As Exception
            frmMain.ShowTssl("Error! SendCommand : " & exc.Message)
            Return Nothing
        End Try
    End Function ' SendCommandBase

    ''' <summary>
    ''' Writes blocks 1 to 4 in order and stops at the first failure, leaving the earlier blocks
    ''' already written on the module. Blocks 5 to 7 are not sent here, and SaveConfig is not
    ''' called.
    ''' </summary>
    Public Function WriteAllData() As Boolean Implements IUsbMduable.WriteAllData
        For i As Integer = 1 To 4
            If Not Me.WriteBlockData(i) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Sends the current properties for one block through GetDataWrite. NoAck after all retries
    ''' returns False, as does any other first byte through the default return value.
    ''' </summary>
    Public Function WriteBlockData(ByVal block As Byte) As Boolean
        Dim bytData As Byte() = Me.GetDataWrite(block)

        Dim bytRecv As Byte() = Me.SendCommand(IUsbMduable.enmPID.Write, block, bytData, 10000, 3)
        If bytRecv Is Nothing Then Return False

        If bytRecv(0) = IUsbMduable.enmPID.Ack Then Return True
        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then Return False
    End Function
#End Region '__Commnication__

End Class
