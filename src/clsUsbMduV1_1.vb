' Talks to a configuration module over frmMain's serial port in fixed-size numbered blocks, and
' maps each block's bytes to and from the inherited module settings. Every exchange goes through
' SendCommand, which retries SendCommandBase. SendCommandBase frames the request and polls the
' port until the form's timeout flag is set or enough bytes arrive. It then checks the header,
' identifier, block and size, and returns either the block's data bytes or a one-byte Ack/NoAck
' result. ReadModuleConfig pulls blocks 1 to 6 into properties, and GetDataWrite builds outgoing
' payloads in the same byte layout for WriteBlockData and WriteAllData. SizeBlock drives framing,
' validation and payload sizing alike, so a block's length must agree in all three.
Option Explicit On

''' <summary>
''' Keeps no port of its own: every exchange uses frmMain's SerialPort1, status labels, tmrTmOut
''' timer and timeOutFlag, which are shared with the form.
''' </summary>
Public Class clsUsbMduV1_1
    Inherits ModuleBaseV1_1
    Implements IUsbMduable

    ''# clsUsbMduV1_1,clsUsbMduV1_3'''''''''''''''''''
#Region "Var"
    ''' <summary>
    ''' Data length of each block, indexed by block number: block 1 has 32 bytes, block 2 has 48,
    ''' block 3 has 28, block 4 has 16, block 5 has 28 and block 6 has 6. Entry 0 keeps the indexes
    ''' aligned with the block numbers.
    ''' </summary>
    Private ReadOnly SizeBlock() As Byte = {&H0, 32, 48, 28, 16, 28, 6}

#End Region

    Public Overrides ReadOnly Property strErrTitle() As String
        Get
            ' Message-box caption built from the object's ToString and the program name.
            Return "Error!  Obj " & Me.ToString() & " - " & frmMain.ProgramName
        End Get
    End Property

    Public Function SaveConfig() As Boolean Implements IUsbMduable.SaveConfig
        ' Block 0 only fills the parameter, because the control packet carries fixed bytes
        ' instead. SendCommand retries on no reply or NoAck, so False means the last attempt got
        ' no reply or a NoAck.
        Dim bytRecv() As Byte = SendCommand(IUsbMduable.enmPID.SaveConfig, 0, Nothing)

        If IsNothing(bytRecv) = True Then
            Return False
        End If

        ' The reply is a one-byte array holding the identifier of the module's answer, and only
        ' Ack counts as success.
        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then
            Return False
        ElseIf bytRecv(0) = IUsbMduable.enmPID.Ack Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ResetSystem() As Boolean Implements IUsbMduable.ResetSystem
        ' Same exchange as SaveConfig with the reset identifier, and True only when the module
        ' answers Ack.
        Dim bytRecv() As Byte = SendCommand(IUsbMduable.enmPID.ResetSystem, 0, Nothing)

        If IsNothing(bytRecv) = True Then
            Return False
        End If

        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then
            Return False
        ElseIf bytRecv(0) = IUsbMduable.enmPID.Ack Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function LoadDefault() As Boolean Implements IUsbMduable.LoadDefault
        ' Same exchange as SaveConfig with the load-default identifier, and True only when the
        ' module answers Ack.
        Dim bytRecv() As Byte = SendCommand(IUsbMduable.enmPID.Default_, 0, Nothing)

        If IsNothing(bytRecv) = True Then
            Return False
        End If

        If bytRecv(0) = IUsbMduable.enmPID.NoAck Then
            Return False
        ElseIf bytRecv(0) = IUsbMduable.enmPID.Ack Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the write payload for one block in the byte layout ReadModuleConfig decodes. The
    ''' array has SizeBlock(block) + 1 bytes because ReDim takes an upper bound, e.g. 33 bytes for
    ''' block 1, and any byte not set below stays zero.
    ''' </summary>
    Public Function GetDataWrite(ByVal block As Byte) As Byte()
        Dim bytData() As Byte = Nothing

        ' A block above 6 indexes past SizeBlock and throws here before the Select is reached;
        ' block 0 gives a one-byte array and falls through to the warning.
        ReDim bytData(Me.SizeBlock(block))

        Select Case block
            Case 1
                With Me
                    ' Block 1 layout: bytes 0–15 are the name, 16–27 the IP, gateway and netmask
                    ' at four bytes each, 28 the DHCP flag, 29 the connect-at value and 30–31 the
                    ' keep-alive timeout.
                    Array.ConstrainedCopy(Func.GetBytes(.Name, 16), 0, bytData, 0, 16)
                    Array.ConstrainedCopy(.IPAddressBytArr, 0, bytData, 16, 4)
                    Array.ConstrainedCopy(.DefaultGatewayBytArr, 0, bytData, 20, 4)
                    Array.ConstrainedCopy(.NetmaskBytArr, 0, bytData, 24, 4)
                    bytData(28) = CByte(.EnableDHCP)
                    bytData(29) = CByte(.ConnectAt)
                    ' Only the first TCP server's timeout is sent, though reading copies the value
                    ' into every server.
                    Array.ConstrainedCopy(Func.GetBytes(.TcpServers(0).AliveTMout), 0, bytData, 30, 2)
                End With

            Case 2
                Dim i As Integer

                ' Each client's four-byte remote IP goes at Order * 4, so Order 2 lands at bytes
                ' 8–11. Offsets 0–31 hold Orders 0 to 7 before the range fields start at 32.
                For Each clientItem In m_TcpClients
                    With clientItem
                        i = .Order
                        Array.ConstrainedCopy(.RemoteIPBytArr, 0, bytData, 0 + i * 4, 4)
                    End With
                Next

                With Me
                    ' Bytes 32–47 hold the source range low and high, then the destination range
                    ' low and high, four bytes each.
                    Array.ConstrainedCopy(.SourceIPLowBytArr, 0, bytData, 32, 4)
                    Array.ConstrainedCopy(.SourceIPUpBytArr, 0, bytData, 36, 4)
                    Array.ConstrainedCopy(.DesIPLowBytArr, 0, bytData, 40, 4)
                    Array.ConstrainedCopy(.DesIPUpBytArr, 0, bytData, 44, 4)
                End With

            Case 3
                With Me
                    ' Bytes 0–1 hold the first server's listen port, 2–3 the source UDP port and
                    ' 4–5 the destination UDP port.
                    Array.ConstrainedCopy(Func.GetBytes(.TcpServers(0).ListenPort), 0, bytData, 0, 2)
                    Array.ConstrainedCopy(Func.GetBytes(.SourceUDPPort), 0, bytData, 2, 2)
                    Array.ConstrainedCopy(Func.GetBytes(.DestUDPPort), 0, bytData, 4, 2)

                    Dim i As Integer

                    For Each clientItem In m_TcpClients
                        With clientItem
                            i = .Order
                            ' Remote ports sit at 8 + Order * 2, e.g. Order 3 at bytes 14–15, so
                            ' Orders 0 to 7 fill bytes 8–23.
                            Array.ConstrainedCopy(Func.GetBytes(.RemotePort), 0, bytData, 8 + i * 2, 2)
                        End With
                    Next

                    ' Byte 24 holds a single enable value whose meaning depends on the connect
                    ' mode in byte 25: it is the clients' flag in TCP client mode and the servers'
                    ' flag otherwise.
                    bytData(24) = CByte(IIf(.ConnectMode = ModuleBaseV1_1.enmConnectMode.TCP_Client, .TcpClientsEnable, .TcpServersEnable))
                    bytData(25) = CByte(.ConnectMode)

                End With

            Case 4
                With Me.PortCfg
                    ' Bytes 0–5 are the serial settings, each enum stored as one byte.
                    bytData(0) = CByte(.BaudRate)
                    bytData(1) = CByte(.DataBit)
                    bytData(2) = CByte(.Parity)
                    bytData(3) = CByte(.StopBit)
                    bytData(4) = CByte(.Flow)
                    bytData(5) = CByte(.TypCon)

                End With
                ' Byte 6 is always sent as 1, and ReadModuleConfig does not read it back.
                bytData(6) = &H1

                With Me
                    ' Bytes 8–9 hold the packet length and 10–11 the forced-transmit value as
                    ' two-byte numbers. The two delimiters, the strip-char setting and the
                    ' delimiter control follow in bytes 12–15.
                    Array.ConstrainedCopy(Func.GetBytes(.PacketLength), 0, bytData, 8, 2)
                    Array.ConstrainedCopy(Func.GetBytes(.ForceTransmit), 0, bytData, 10, 2)
                    bytData(12) = .DelimiterHex1
                    bytData(13) = .DelimiterHex2
                    bytData(14) = CByte(.StripChar)
                    bytData(15) = CByte(.DelimiterCtrl)
                End With

            Case 5
                With Me
                    ' Block 5 layout is a 16-byte module name, an 8-byte version and a 4-byte
                    ' serial number; WriteSerialNumber builds the same layout on its own.
                    Array.ConstrainedCopy(Func.GetBytes(.ModuleName, 16), 0, bytData, 0, 16)
                    Array.ConstrainedCopy(Func.GetBytes(.ModuleVer, 8), 0, bytData, 16, 8)
                    Array.ConstrainedCopy(Func.GetBytes(.SerialNumber, 4), 0, bytData, 24, 4)
                End With

            Case 6
                ' Block 6 carries the six-byte MAC address.
                Array.ConstrainedCopy(Me.MacAddressBytArr, 0, bytData, 0, 6)

            Case Else
                MessageBox.Show("Warning! Func GetDataWrite : Block" & block.ToString() & "incorrect.", "Warning! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select

        ' On the warning path the zero-filled array is still returned.
        Return bytData
    End Function

    Public Function GetModuleName() As String Implements IUsbMduable.GetModuleName
        ' Reads block 5 and takes its first 16 bytes as the name. No reply, or any exception while
        ' converting, returns an empty string.
        Dim bytRecv() As Byte = SendCommand(IUsbMduable.enmPID.Read, 5, Nothing)

        If IsNothing(bytRecv) = True Then
            Return ""
        End If

        Try
            Return Func.ToStr(bytRecv, 0, 16)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Public Function GetModuleVersion() As String Implements IUsbMduable.GetModuleVersion
        ' Same block 5 read as GetModuleName; the version is taken from bytes 16–23.
        Dim bytRecv() As Byte = SendCommand(IUsbMduable.enmPID.Read, 5, Nothing)

        If IsNothing(bytRecv) = True Then
            Return ""
        End If

        Try
            Return Func.ToStr(bytRecv, 16, 8)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Reads blocks 1 to 6 in order, each through SendCommand, and copies the fields into this
    ''' object. A missing reply for any block returns False at once, leaving the blocks read before
    ''' it already applied.
    ''' </summary>
    Public Function ReadModuleConfig() As Boolean Implements IUsbMduable.ReadModuleConfig
        Try
            frmMain.ToolStripStatusLabel3.Text = "Module is loading data. Please wait."

            'block1
            Dim bytRecv() As Byte = SendCommand(IUsbMduable.enmPID.Read, 1, Nothing)
            If IsNothing(bytRecv) = True Then
                Return False
            End If

            With Me
                ' Offsets mirror case 1 of GetDataWrite.
                .Name = Func.ToStr(bytRecv, 0, 16)
                Array.ConstrainedCopy(bytRecv, 16, .IPAddressBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 20, .DefaultGatewayBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 24, .NetmaskBytArr, 0, 4)
                .EnableDHCP = CType(bytRecv(28), ModuleBaseV1_1.enmEnable)
                .ConnectAt = CType(bytRecv(29), ModuleBaseV1_1.enmConnectAt)

                ' The single keep-alive timeout from bytes 30–31 is given to every TCP server.
                For Each serverItem In m_TcpServers
                    With serverItem
                        .AliveTMout = Func.ToUInt16(bytRecv, 30)
                    End With
                Next
            End With

            'block2
            bytRecv = SendCommand(IUsbMduable.enmPID.Read, 2, Nothing)
            If IsNothing(bytRecv) = True Then
                Return False
            End If

            For Each clientItem In m_TcpClients
                With clientItem
                    Dim i As Integer

                    i = .Order
                    ' The remote IP is read back from Order * 4, matching the write layout.
                    Array.ConstrainedCopy(bytRecv, 0 + i * 4, .RemoteIPBytArr, 0, 4)
                End With
            Next

            With Me
                Array.ConstrainedCopy(bytRecv, 32, .SourceIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 36, .SourceIPUpBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 40, .DesIPLowBytArr, 0, 4)
                Array.ConstrainedCopy(bytRecv, 44, .DesIPUpBytArr, 0, 4)
            End With

            'block3
            bytRecv = SendCommand(IUsbMduable.enmPID.Read, 3, Nothing)
            If IsNothing(bytRecv) = True Then
                Return False
            End If

            With Me
                ' Every server receives the same listen port from bytes 0–1.
                For Each serverItem In m_TcpServers
                    With serverItem
                        .ListenPort = Func.ToUInt16(bytRecv, 0)
                    End With
                Next

                .SourceUDPPort = Func.ToUInt16(bytRecv, 2)
                .DestUDPPort = Func.ToUInt16(bytRecv, 4)
            End With

            For Each clientItem In m_TcpClients
                With clientItem
                    Dim i As Integer
                    i = .Order
                    .RemotePort = Func.ToUInt16(bytRecv, 8 + i * 2)
                End With
            Next

            With Me
                ' ConnectMode is taken from byte 25 first because it decides whether byte 24 is
                ' the clients' or the servers' enable value.
                .ConnectMode = CType(bytRecv(25), ModuleBaseV1_1.enmConnectMode)

                If .ConnectMode = ModuleBaseV1_1.enmConnectMode.TCP_Client Then
                    .TcpClientsEnable = bytRecv(24)
                Else
                    .TcpServersEnable = bytRecv(24)
                End If
            End With

            'block4
            bytRecv = SendCommand(IUsbMduable.enmPID.Read, 4, Nothing)
            If IsNothing(bytRecv) = True Then
                Return False
            End If

            With Me.PortCfg
                .BaudRate = CType(bytRecv(0), clsPortCfg.enmBaudRate)
                .DataBit = CType(bytRecv(1), clsPortCfg.enmDataBit)
                .Parity = CType(bytRecv(2), clsPortCfg.enmParity)
                .StopBit = CType(bytRecv(3), clsPortCfg.enmStopBit)
                .Flow = CType(bytRecv(4), clsPortCfg.enmFlow)
                .TypCon = CType(bytRecv(5), clsPortCfg.ConnectionType)
            End With

            With Me
                ' Bytes 6–7 are skipped, and the packet settings start at byte 8.
                .PacketLength = Func.ToUInt16(bytRecv, 8)
                .ForceTransmit = Func.ToUInt16(bytRecv, 10)
                .DelimiterHex1 = CType(bytRecv(12), Byte)
                .DelimiterHex2 = CType(bytRecv(13), Byte)
                .StripChar = CType(bytRecv(14), ModuleBaseV1_1.enmStripChar)
                .DelimiterCtrl = CType(bytRecv(15), ModuleBaseV1_1.enmDelimiterCtrl)
            End With

            'block5
            bytRecv = SendCommand(IUsbMduable.enmPID.Read, 5, Nothing)
            If IsNothing(bytRecv) = True Then
                Return False
            End If

            With Me
                ' Fills the cached name, version and serial number that WriteSerialNumber later
                ' sends back.
                .ModuleName = Func.ToStr(bytRecv, 0, 16)
                .ModuleVer = Func.ToStr(bytRecv, 16, 8)
                .SerialNumber = Func.ToStr(bytRecv, 24, 4)
            End With


            'block6
            bytRecv = SendCommand(IUsbMduable.enmPID.Read, 6, Nothing)
            If IsNothing(bytRecv) = True Then
                Return False
            End If

            With Me
                Array.ConstrainedCopy(bytRecv, 0, .MacAddressBytArr, 0, 6)
            End With


            ' Reached only after all six blocks were read.
            Return True

        Catch ex As Exception When Err.Number = 57
            ' Error number 57 is reported as a connection error, while any other exception shows
            ' its full text; both return False.
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & ex.ToString(), "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Retries SendCommandBase with the same arguments. For reads only a missing result counts as a
    ''' failure, and for other commands a NoAck reply does too. A success sets TryNum to 0 to end
    ''' the loop, and each failure takes one off, so the default 3 gives at most three attempts. The
    ''' last result, Nothing or a NoAck array, is returned. The loop stops only at exactly 0, so
    ''' TryNum must start at 1 or more.
    ''' </summary>
    Public Function SendCommand(ByVal PidMode As IUsbMduable.enmPID, _
                                 ByVal Block As Byte, _
                                 ByVal bytData() As Byte, _
                                 Optional ByVal TimeOut As Integer = 10000, _
                                 Optional ByVal TryNum As Byte = 3) As Byte()
        'Try 3 time
        Dim bytRecv() As Byte = Nothing

        Do
            'if bytRecv Is Nothing, Not response or Response Not Ack
            bytRecv = SendCommandBase(PidMode, Block, bytData, TimeOut)

            If PidMode = IUsbMduable.enmPID.Read Then
                If IsNothing(bytRecv) = True Then
                    TryNum -= 1
                Else
                    TryNum = 0
                End If

            Else
                ' OrElse keeps bytRecv(0) from being read when there was no reply.
                If IsNothing(bytRecv) = True OrElse bytRecv(0) = IUsbMduable.enmPID.NoAck Then
                    TryNum -= 1
                Else
                    TryNum = 0
                End If
            End If

        Loop Until TryNum = 0

        SendCommand = bytRecv

    End Function

    ''' <summary>
    ''' Sends one framed request and waits for its reply. A read returns the block's SizeBlock data
    ''' bytes, and a write or control command returns a one-byte array holding Ack or NoAck. Every
    ''' other outcome returns Nothing after a status message.
    ''' </summary>
    Public Function SendCommandBase(ByVal PidMode As IUsbMduable.enmPID, _
                                               ByVal Block As Byte, _
                                               ByVal bytData() As Byte, _
                                               Optional ByVal TimeOut As Integer = 10000) As Byte()
        Try
            'kiểm tra port đã được mở chưa.
            If frmMain.SerialPort1.IsOpen = False Then
                ' A closed port returns Nothing without sending, which SendCommand counts as a
                ' failed attempt.
                frmMain.ShowTssl("Device port isn't open")
                Return Nothing
            End If

            'Package struct: HeadData(1) + PID (1) + Block (1) + SizeBlock(1) + aryData(SizeBlock) + 1(checksum) + 1(FootData)
            Dim ByteHeadData As Byte = &H23
            Dim ByteFootData As Byte = &HD

            'Create data send
            Dim bytSend() As Byte
            ' Number of reply bytes to wait for: SizeBlock + 5 for reads (header, identifier,
            ' block, size, data, one more byte, footer) and 5 for everything else.
            Dim SizeRecv As Integer = 0

            Select Case PidMode
                Case IUsbMduable.enmPID.Read
                    SizeRecv = SizeBlock(Block) + 5
                    frmMain.ToolStripStatusLabel3.Text = String.Format("Module is reading Block {0}.", Block.ToString())
                    ' A read request is five bytes with no data, e.g. for block 4: header, Read
                    ' identifier, 4, 16, footer.
                    bytSend = New Byte() {ByteHeadData, CByte(PidMode), Block, SizeBlock(Block), ByteFootData}

                Case IUsbMduable.enmPID.Write
                    SizeRecv = 5
                    frmMain.ToolStripStatusLabel3.Text = String.Format("Module is writeing Block {0}.", Block.ToString())

                    ' ReDim to Length + 4 gives Length + 5 bytes: four leading bytes, the payload
                    ' and the footer. With GetDataWrite's 33-byte block 1 payload the packet is 38
                    ' bytes, while the size byte still says 32.
                    ReDim bytSend(bytData.Length + 4)
                    bytSend(0) = ByteHeadData
                    bytSend(1) = CByte(PidMode)
                    bytSend(2) = Block
                    bytSend(3) = SizeBlock(Block)
                    Array.ConstrainedCopy(bytData, 0, bytSend, 4, bytData.Length)

                    bytSend(bytSend.Length - 1) = ByteFootData

                Case _
                   IUsbMduable.enmPID.ResetSystem, IUsbMduable.enmPID.SaveConfig, IUsbMduable.enmPID.Default_
                    SizeRecv = 5
                    ' Control commands send six fixed bytes with 1 in the block, size and data
                    ' positions, and the Ack check below expects 1 echoed in the block and size
                    ' bytes.
                    bytSend = New Byte() {ByteHeadData, CType(PidMode, Byte), &H1, &H1, &H1, ByteFootData}

                Case Else
                    MessageBox.Show("PidMode not use", "Error! Func SendCommand - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return Nothing
            End Select

            ' Discards bytes already waiting so stale input is not taken as the start of this
            ' reply.
            frmMain.SerialPort1.ReadExisting()
            frmMain.SerialPort1.Write(bytSend, 0, bytSend.Length)

            'Get data recv
            If TimeOut = 0 Then
                ' A zero timeout means send only, and the caller gets Nothing.
                Return Nothing
            Else
                frmMain.tmrTmOut.Interval = TimeOut
                frmMain.timeOutFlag = False
                frmMain.tmrTmOut.Enabled = True
            End If

            Dim bytRecv() As Byte = Nothing
            Dim totalReaded As Integer = 0
            Dim lngQty As Integer = 0
            Dim bLength As Integer
            ' Polls until the form's timeout flag is set or enough bytes are buffered.
            While Not frmMain.timeOutFlag
                bLength = frmMain.SerialPort1.BytesToRead

                If bLength Then
                    ' Grows the buffer by exactly the bytes available so Read can append after
                    ' what was already received.
                    ReDim Preserve bytRecv(totalReaded + bLength - 1)

                    lngQty = frmMain.SerialPort1.Read(bytRecv, totalReaded, bLength)

                    If lngQty <> bLength Then
                        frmMain.ShowTssl("Data Incorrect")
                        Return Nothing
                    End If
                    totalReaded += bLength

                    ' At SizeRecv or more bytes the wait ends, and surplus bytes then fail the
                    ' exact length checks below. A partial reply turns the timer off and the idle
                    ' branch turns it back on, so after each chunk the timer is started again once
                    ' the line goes quiet.
                    If bytRecv.Length >= SizeRecv Then
                        Exit While
                    Else
                        frmMain.tmrTmOut.Enabled = False
                    End If
                Else
                    frmMain.tmrTmOut.Enabled = True
                End If

                ' Lets the application process pending messages while polling, so the form stays
                ' responsive during the wait.
                Application.DoEvents()

            End While

            ' Stops the timer whichever way the loop ended.
            frmMain.tmrTmOut.Enabled = False

            ' When the flag is set, the reply is treated as missing even if some bytes arrived.
            If frmMain.timeOutFlag Then
                frmMain.ShowTssl("Module isn't response.")
                Return Nothing
            Else
                frmMain.ToolStripStatusLabel3.Text = "" 'clear tssl
            End If
            'xử lý dữ liệu nhận được
            Select Case PidMode
                Case IUsbMduable.enmPID.Read
                    ' A read reply must be exactly SizeBlock + 5 bytes, e.g. 33 for block 5, with
                    ' the header, the Response identifier and matching block and size bytes. The
                    ' byte before the footer and the footer itself are not checked.
                    If bytRecv.Length <> SizeBlock(Block) + 5 Then
                        frmMain.ShowTssl(String.Format("Receive >> PacketLength incorrect! , Block: {0}, bytRecv.Length: {1}, Me.SizeBlock(Block): {2}", Block.ToString(), bytRecv.Length.ToString(), SizeBlock(Block).ToString()))
                        Return Nothing
                    End If

                    If bytRecv(0) <> ByteHeadData Then
                        frmMain.ShowTssl("Receive >> HeadData incorrect.")
                        Return Nothing
                    End If

                    Select Case bytRecv(1)
                        Case IUsbMduable.enmPID.Response
                            If bytRecv(2) <> Block Then
                                frmMain.ShowTssl("Receive >> Block incorrect!")
                                Return Nothing
                            End If

                            If bytRecv(3) <> SizeBlock(Block) Then
                                frmMain.ShowTssl("Receive >> SizeBlock incorrect!")
                                Return Nothing
                            End If


                            ' Copies out only the data bytes 4 to SizeBlock + 3, so callers index
                            ' block fields from 0.
                            Dim bytTemp(SizeBlock(Block) - 1) As Byte
                            Array.Copy(bytRecv, 4, bytTemp, 0, bytTemp.Length)
                            Return bytTemp

                        Case Else
                            frmMain.ShowTssl("Receive >> Packet Indentifier is incorrect.")
                            Return Nothing
                    End Select


                Case IUsbMduable.enmPID.Write
                    ' A write reply must be five bytes, and only the header is checked before the
                    ' identifier.
                    If bytRecv.Length <> 5 Then
                        frmMain.ShowTssl("Receive >> PacketLength incorrect!")
                        Return Nothing
                    End If

                    If bytRecv(0) <> ByteHeadData Then
                        frmMain.ShowTssl("Receive >> HeadData incorrect.")
                        Return Nothing
                    End If

                    ' The result is a one-byte array holding the answer identifier, which callers
                    ' compare with Ack and NoAck.
                    Dim bytTemp(0) As Byte

                    Select Case bytRecv(1)
                        Case IUsbMduable.enmPID.NoAck
                            ' NoAck is returned without checking block or size so that SendCommand
                            ' can retry on it.
                            bytTemp(0) = IUsbMduable.enmPID.NoAck
                            frmMain.ShowTssl("Receive >> No Ack!")
                            Return bytTemp

                        Case IUsbMduable.enmPID.Ack
                            ' An Ack counts only when it echoes the block number and that block's
                            ' SizeBlock value.
                            If bytRecv(2) <> Block Then
                                frmMain.ShowTssl("Receive >> Block incorrect!")
                                Return Nothing
                            End If

                            If bytRecv(3) <> SizeBlock(Block) Then
                                frmMain.ShowTssl("Receive >> SizeBlock incorrect!")
                                Return Nothing
                            End If

                            bytTemp(0) = bytRecv(1)
                            Return bytTemp

                        Case Else
                            frmMain.ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
                            Return Nothing
                    End Select

                Case _
                    IUsbMduable.enmPID.Default_, IUsbMduable.enmPID.ResetSystem, IUsbMduable.enmPID.SaveConfig

                    If bytRecv.Length <> 5 Then
                        frmMain.ShowTssl("Receive >> PacketLength incorrect!")
                        Return Nothing
                    End If

                    If bytRecv(0) <> ByteHeadData Then
                        frmMain.ShowTssl("Receive >> HeadData incorrect.")
                        Return Nothing
                    End If

                    Dim bytTemp(0) As Byte

                    Select Case bytRecv(1)
                        Case IUsbMduable.enmPID.NoAck
                            bytTemp(0) = IUsbMduable.enmPID.NoAck
                            frmMain.ShowTssl("Receive >> No Ack!")
                            Return bytTemp

                        Case IUsbMduable.enmPID.Ack
                            ' A control Ack must echo the 1s that were sent in the block and size
                            ' bytes.
                            If bytRecv(2) <> 1 Then
                                frmMain.ShowTssl("Receive >> Block incorrect!")
                                Return Nothing
                            End If

                            If bytRecv(3) <> 1 Then
                                frmMain.ShowTssl("Receive >> SizeBlock incorrect!")
                                Return Nothing
                            End If

                            bytTemp(0) = bytRecv(1)
                            Return bytTemp

                        Case Else
                            frmMain.ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
                            Return Nothing
                    End Select

                Case Else
                    MessageBox.Show("PidMode not use", "Error! Func SendPacket - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return Nothing
            End Select

        Catch ex As Exception When Err.Number = 57
            ' Error number 57 is reported as a broken connection that needs the port reopened.
            ' Every exception ends as Nothing, so callers only test for that.
            frmMain.ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
            Return Nothing
        Catch ex As Exception
            frmMain.ShowTssl("Error! SendCommand : " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes blocks 1 to 4 in order and stops at the first failure, leaving earlier blocks already
    ''' written. Blocks 5 and 6 are not included here; WriteSerialNumber and WriteMacAddress write
    ''' them.
    ''' </summary>
    Public Function WriteAllData() As Boolean Implements IUsbMduable.WriteAllData
        For iBlock As Integer = 1 To 4
            If Me.WriteBlockData(iBlock) = False Then
                Return False
            End If
        Next iBlock

        Return True
    End Function

    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IUsbMduable.WriteSerialNumber
        Dim iBlock As Integer = 5
        Dim bytData() As Byte = Nothing
        ' Block 5 is rewritten whole, so the name and version cached by the last ReadModuleConfig
        ' are sent back along with the new serial number.
        ReDim bytData(Me.SizeBlock(iBlock))

        With Me
            Array.ConstrainedCopy(Func.GetBytes(.ModuleName, 16), 0, bytData, 0, 16)
            Array.ConstrainedCopy(Func.GetBytes(.ModuleVer, 8), 0, bytData, 16, 8)
            Array.ConstrainedCopy(Func.GetBytes(NewSerialNumber, 4), 0, bytData, 24, 4)
        End With

        Dim bytRecv() As Byte = Me.SendCommand(IUsbMduable.enmPID.Write, CType(iBlock, Byte), bytData)

        If IsNothing(bytRecv) = True Then
            Return False
        End If

        ' If neither identifier matches, the function ends without a Return and yields False.
        If bytRecv(0) = IUsbMduable.enmPID.Ack Then
            Return True
        ElseIf bytRecv(0) = IUsbMduable.enmPID.NoAck Then
            Return False
        End If
    End Function

    ''' <summary>
    ''' The six address bytes go in a SizeBlock + 1 payload, with the zero byte before the footer
    ''' that every write carries.
    ''' </summary>
    Public Function WriteMacAddress(ByVal NewMacAddress() As Byte) As Boolean Implements IUsbMduable.WriteMacAddress
        ' NewMacAddress needs at least six bytes. The payload is built here rather than by
        ' GetDataWrite so that the new address, not the cached one, is sent.
        Dim iBlock As Integer = 6
        Dim bytData() As Byte = Nothing
        ReDim bytData(Me.SizeBlock(iBlock))
        Array.ConstrainedCopy(NewMacAddress, 0, bytData, 0, 6)

        Dim bytRecv() As Byte = Me.SendCommand(IUsbMduable.enmPID.Write, CType(iBlock, Byte), bytData)

        If IsNothing(bytRecv) = True Then
            Return False
        End If

        If bytRecv(0) = IUsbMduable.enmPID.Ack Then
            Return True
        ElseIf bytRecv(0) = IUsbMduable.enmPID.NoAck Then
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the GetDataWrite payload for one block. Unlike the other writers it shows a message
    ''' box for no reply and for NoAck, so WriteAllData adds no message of its own.
    ''' </summary>
    Public Function WriteBlockData(ByVal block As Byte) As Boolean
        Dim bytData() As Byte = Me.GetDataWrite(block)

        Dim bytRecv() As Byte = Me.SendCommand(IUsbMduable.enmPID.Write, block, bytData)

        If IsNothing(bytRecv) = True Then
            MessageBox.Show(String.Format("Module isn't write data. Module(Block {0}) isn't response.", block.ToString()), "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If bytRecv(0) = IUsbMduable.enmPID.Ack Then
            Return True
        ElseIf bytRecv(0) = IUsbMduable.enmPID.NoAck Then
            MessageBox.Show(String.Format("Write isn't complete. Module(Block {0}) isn't Ack.", block.ToString()), "Write module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Besides the message box, the status label also records the missing Ack.
            frmMain.ShowTssl("Module isn't Ack.")
            Return False
        End If
    End Function

    ''# clsUsbMduV1_1'''''''''''''''''''

End Class
