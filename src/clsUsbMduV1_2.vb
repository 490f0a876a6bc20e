' Reads and writes a device's configuration registers over the main form's serial port, using a
' text protocol. SendCommandBase frames each request with "#FF", a read or write prefix and, for
' writes, a checksum. It then waits for a reply ending in a carriage return while watching
' frmMain's timeout timer and flag, and strips the framing. SendCommand repeats it while replies
' come back empty, and CropSendCommand splits long register ranges into device-sized chunks. The
' register map is byte-addressed: ReadModuleConfig reads 400 bytes from address 0 and slices
' fields by offset, and WriteAllData rebuilds the writable fields in six blocks at those same
' offsets.
Imports System.IO.Ports
Imports Microsoft.Win32

''' <summary>
''' The description for USB Mdu based on the latest layout of the RTC. The  
''' different thing from Org is the version of Firmware Layout
''' </summary>
''' <remarks></remarks>
Public Class clsUsbMduV1_2
    Inherits ModuleBaseV1_2
    Implements IUsbMduable


    ''' <summary>
    ''' Builds the title text from the object's ToString and the program name taken from the main
    ''' form.
    ''' </summary>
    Public Overrides ReadOnly Property strErrTitle() As String
        Get
            Return "Error!  Obj " & Me.ToString() & " - " & frmMain.ProgramName
        End Get
    End Property

    ''' <summary>
    ''' Splits a register read or write into requests of at most intCrop bytes. Each request goes
    ''' through SendCommand with its own address and byte count, each four hex digits. Reads return
    ''' the concatenated payloads in address order. Writes return "OK" only if every chunk was
    ''' acknowledged. An empty string means the length check failed or some chunk got no good reply,
    ''' and the chunks already sent are not undone.
    ''' </summary>
    Public Function CropSendCommand(ByVal strMode As String, ByVal strInput As String, ByVal intCrop As Integer) As String
        'strMode : The mode Read Or Write
        'strInput :: Mode W : Address(4 byte - Int32) + amount Byte(4 Byte - Int32) + Data (amount Byte)
        '         :: Mode R : Address(4 byte - Int32) + amount Byte(4 Byte - Int32)
        'intCrop :: Dat cua thiet bi giup dinh nghia kich thuoc cheo (lon nhat) ma no nhan doc/ghi trong mot lan.
        'Output :: Mode W : amount of Ok Mean send success
        'Output :: Mode R : amount of Byte Read


        Dim intAdd, intAmount, intLastBufferAmount, intSCount As Integer
        Dim strSend As String = ""
        Dim strReceive As String = ""
        Dim strData As String = ""
        Dim strAllData As String = ""

        Dim Scount As Integer
        If strMode = "W" Then
            ' For writes, everything after the 8 header characters is the payload, two hex
            ' characters per byte.
            strData = strInput.Substring(8)
        End If
        ' Address and amount are each four hex characters, so both fit in 0..0xFFFF. The amount
        ' counts bytes, not hex characters.
        intAdd = Convert.ToInt32(strInput.Substring(0, 4), 16)
        intAmount = Convert.ToInt32(strInput.Substring(4, 4), 16)

        If strMode = "W" Then
            ' The declared byte count must match the payload exactly. For example, "00180004"
            ' needs 8 hex characters after it, and a mismatch stops before anything is sent.
            If (strInput.Length - 8) <> (intAmount * 2) Then
                MessageBox.Show("Error! CropSendCommand : Size DataReal isn't math Size DataDefine.")
                Return ""
            End If
        End If
        ' A range shorter than the chunk size is sent as one chunk of its own length.
        If intCrop > intAmount Then intCrop = intAmount
        ' Worked example from ReadModuleConfig: amount 0x190 = 400 and crop 128 give remainder 16
        ' and Fix(400/128) = 3, so 4 chunks. They are 0x0000+0x80, 0x0080+0x80, 0x0100+0x80, and a
        ' final 0x0180+0x10.
        intLastBufferAmount = intAmount Mod intCrop
        intSCount = Fix(intAmount / intCrop)
        If intLastBufferAmount <> 0 Then
            intSCount = intSCount + 1
        End If

        If strMode = "R" Then
            For Scount = 1 To intSCount
                If Scount = intSCount And intLastBufferAmount <> 0 Then
                    ' Only the last chunk uses the remainder size. Each chunk's address is the
                    ' start plus crop times the number of chunks already sent.
                    strReceive = SendCommand(strMode, (Hex(intAdd + intCrop * (Scount - 1))).ToString.PadLeft(4, "0") & Hex(intLastBufferAmount).ToString.PadLeft(4, "0"))
                Else
                    strReceive = SendCommand(strMode, (Hex(intAdd + intCrop * (Scount - 1))).ToString.PadLeft(4, "0") & Hex(intCrop).ToString.PadLeft(4, "0"))

                End If
                If strReceive = "" Then
                    Return ""
                End If
                ' Payloads are appended in send order, so offsets into the result match offsets
                ' from the start address.
                strAllData = strAllData & strReceive  ' Add All Receive For Next Use
            Next
        ElseIf strMode = "W" Then
            For Scount = 1 To intSCount
                If Scount = intSCount And intLastBufferAmount <> 0 Then
                    ' The payload slice starts at (Scount - 1) * intCrop * 2 because each byte
                    ' takes two hex characters.
                    strSend = (Hex(intAdd + intCrop * (Scount - 1))).ToString.PadLeft(4, "0") & Hex(intLastBufferAmount).ToString.PadLeft(4, "0") & strData.Substring((Scount - 1) * intCrop * 2, intLastBufferAmount * 2)
                    strReceive = SendCommand(strMode, strSend)
                Else
                    strSend = (Hex(intAdd + intCrop * (Scount - 1))).ToString.PadLeft(4, "0") & Hex(intCrop).ToString.PadLeft(4, "0") & strData.Substring((Scount - 1) * intCrop * 2, intCrop * 2)
                    strReceive = SendCommand(strMode, strSend)

                End If
                ' The first unacknowledged chunk ends the write, and later chunks are never sent.
                If strReceive <> "OK" Then
                    Return ""
                End If
                ' Each accepted chunk replies "OK", so after the loop the result is simply "OK".
                strAllData = strReceive ' So Ok or fail Use For Next
            Next
        End If
        Return strAllData
    End Function

    ''' <summary>
    ''' This function use for writing Serial Number 
    ''' </summary>
    ''' <param name="NewSerialNumber">New Serial Number want to write</param>
    ''' <returns>True mean OK, False Mean Fail</returns>
    ''' <remarks></remarks>
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IUsbMduable.WriteSerialNumber
        Dim strSendingCommand As String = ""
        With Me
            strSendingCommand = StrToHex(NewSerialNumber, 4)
        End With
        ' Writes 4 bytes at register 0x0018, the offset ReadModuleConfig takes SerialNumber from.
        ' This path skips CropSendCommand, so the payload width depends on StrToHex alone.
        If SendCommand("W", "00180004" & strSendingCommand) = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function WriteMacAddress(ByVal NewMacAddress() As Byte) As Boolean Implements IUsbMduable.WriteMacAddress
        Dim strSendingCommand As String = ""
        With Me
            strSendingCommand = BytArrToHex(NewMacAddress, False)
        End With
        ' Writes 6 bytes at register 0x001C, where ReadModuleConfig reads MacAddressBytArr. Any
        ' reply other than "OK" gives False.
        If SendCommand("W", "001C0006" & strSendingCommand) = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function GetModuleName() As String Implements IUsbMduable.GetModuleName
        Try

            ' Reads 16 bytes (0x10) from address 0, the same ModuleName field that
            ' ReadModuleConfig takes at offset 0.
            Dim strRe As String = SendCommand("R", "00000010")
            If strRe = "" Then Return ""
            Return HexSubStr(strRe, 0, 16)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function GetModuleVersion() As String Implements IUsbMduable.GetModuleVersion
        Try
            ' Reads 8 bytes at 0x0010, matching the ModuleVer offset 16 in ReadModuleConfig.
            Dim strRe As String = SendCommand("R", "00100008")
            If strRe = "" Then Return ""
            Return HexSubStr(strRe, 0, 8)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Public Function SaveConfig() As Boolean Implements IUsbMduable.SaveConfig
        ' With an empty type, SendCommandBase sends "#FFSVCR" with no checksum because the code
        ' does not start with "W". The text after ">" in the reply must be exactly "OK".
        Dim strRe As String = SendCommand("", "SVCR")
        If strRe = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function LoadDefault() As Boolean Implements IUsbMduable.LoadDefault
        ' Same command path as SaveConfig, with a different four-letter code.
        Dim strRe As String = SendCommand("", "FACT")
        If strRe = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ResetSystem() As Boolean Implements IUsbMduable.ResetSystem
        ' Same command path as SaveConfig. The device must answer "OK" before closing its reply.
        Dim strRe As String = SendCommand("", "REST")
        If strRe = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Repeats SendCommandBase until it returns something non-empty or the tries run out. With the
    ''' default of 3, at most three attempts are made and the last result is returned. A non-empty
    ''' reply ends the loop at once, even if it came from the "Data Incorrect" path.
    ''' </summary>
    Public Function SendCommand(ByVal strType As String, ByVal strOut As String, Optional ByVal intTmOut As Integer = -1, _
                                 Optional ByVal TryNum As Byte = 3) As String
        's.G SendCommand("", "SVCR") , SendCommand("R", "00000110") ,SendCommand("W", "00000110001212")
        'intTmOut : = 0 : Mean forever
        '         : = else : intToutOut

        Dim strReceivingData As String = ""
        Do
            strReceivingData = Me.SendCommandBase(strType, strOut, intTmOut)
            If strReceivingData = "" Then
                ' Only an empty reply uses up a try. Timeouts, bad checksums and a closed port all
                ' come back empty from SendCommandBase.
                TryNum -= 1
            Else
                TryNum = 0
            End If
        Loop While TryNum <> 0
        Return strReceivingData
    End Function

    ''' <summary>
    ''' Sends one framed request and waits for its carriage-return-terminated reply. For reads, it
    ''' returns the payload hex without checksum. For writes and plain commands, it returns the text
    ''' after the first "&gt;". Protocol errors are raised with Err.Raise inside the Try, caught
    ''' below, shown on the status strip, and returned as "". If the port is closed, nothing is sent
    ''' and "" comes back.
    ''' </summary>
    Public Function SendCommandBase(ByVal strType As String, ByVal strOut As String, Optional ByVal intTmOut As Integer = -1) As String
        's.G SendCommand("", "SVCR") , SendCommand("R", "00000110") ,SendCommand("W", "00000110001212")
        'intTmOut : = 0 : Mean forever
        '         : = else : intToutOut

        Dim strReceive As String = ""
        Dim strEndStr, strInLine As String
        strInLine = ""
        strEndStr = ""

        If frmMain.SerialPort1.IsOpen Then
            strEndStr = Chr(13)
            If strType = "R" Then
                ' Read frames carry no checksum, for example "#FFRREG00000010" asks for 16 bytes
                ' from address 0.
                strOut = "#FFRREG" & strOut
            ElseIf strType = "W" Then
                ' For writes, the checksum covers the whole address, count and data string that
                ' follows "WREG".
                strOut = "#FFWREG" & strOut & CheckSum(strOut)
            Else
                If strOut.Substring(0, 1) = "W" Then
                    ' A raw command starting with "W" is checksummed from its fifth character on,
                    ' past the four-character command name.
                    strOut = "#FF" & strOut & CheckSum(strOut.Substring(4))
                Else
                    strOut = "#FF" & strOut
                End If
            End If
            Try
                ' Reading before writing drains leftover input, so stale bytes are not taken as
                ' part of this reply.
                strReceive = frmMain.SerialPort1.ReadExisting
                frmMain.SerialPort1.Write(strOut & strEndStr)
                If strOut.Length > 100 Then
                    strReceive = strOut.Substring(1, 100)
                Else
                    strReceive = strOut
                End If
                frmMain.ToolStripStatusLabel3.Text = ""
                ' -1 means a 5-second limit, 0 means no timer at all, and any other value is the
                ' timer interval in milliseconds.
                If intTmOut = -1 Then
                    frmMain.tmrTmOut.Interval = 5000
                    frmMain.timeOutFlag = False
                    frmMain.tmrTmOut.Enabled = True
                ElseIf intTmOut = 0 Then
                    frmMain.timeOutFlag = False ' no timer: wait until the reply ends
                    frmMain.tmrTmOut.Enabled = False
                Else
                    frmMain.tmrTmOut.Interval = intTmOut
                    frmMain.timeOutFlag = False
                    frmMain.tmrTmOut.Enabled = True
                End If

                ' The timer is switched off whenever data arrives and back on while reads are
                ' empty, except with intTmOut 0, where it stays off. The timeout therefore measures
                ' silence since the last chunk, not total time.
                While Not frmMain.timeOutFlag ' waiting for Time out  ..
                    ' if TimeOut = 0. Not Receive nor Timeout, but wait 

                    strReceive = frmMain.SerialPort1.ReadExisting
                    ' Chunks are collected in strInLine because a reply can arrive split across
                    ' several ReadExisting calls.
                    strInLine = strInLine & strReceive

                    If strReceive = "" Then
                        frmMain.tmrTmOut.Enabled = (intTmOut <> 0)
                    Else
                        frmMain.tmrTmOut.Enabled = False
                    End If

                    ' Only the newest chunk is checked for the terminator. Application.DoEvents
                    ' lets the form's timer and UI run while this loop spins.
                    If strReceive.EndsWith(strEndStr) Then Exit While
                    Application.DoEvents()
                End While

                ' The timer is stopped whatever ended the wait, so it cannot fire during the next
                ' request.
                frmMain.tmrTmOut.Enabled = False

                ' A timeout is raised as error 5000, which the generic Catch below turns into a
                ' status message and an empty result.
                If frmMain.timeOutFlag = True AndAlso intTmOut <> 0 Then '   if time out and ( timeout not equal 0)
                    Err.Raise(5000, , "TimeOut Error")
                    frmMain.ToolStripStatusLabel3.Text &= "Receive(Time Out or Not Response) "
                Else
                    ' Drops the final character, the carriage return that ended the wait.
                    strInLine = strInLine.Substring(0, strInLine.Length - 1)
                    If strType = "R" Then
                        ' A read reply must contain "REG>". Otherwise error 5001 is raised and the
                        ' caller gets "".
                        If strInLine.IndexOf("REG>", 0) = -1 Then
                            frmMain.ToolStripStatusLabel3.Text &= "Receive(Data Incorrect) "
                            Err.Raise(5001, , "Data Incorrect")
                        Else
                            ' The payload starts after the first ">" in the reply. The checksum is
                            ' verified before it is returned.
                            strReceive = strInLine.Substring(strInLine.IndexOf(">", 0) + 1)
                            If Not TestCheckSum(strReceive) Then
                                frmMain.ToolStripStatusLabel3.Text &= "Receive(CheckSum Incorrect) "
                                Err.Raise(5002, , "Check Sum Fail")
                            Else
                                ' Removes the last two characters, the checksum hex, leaving only
                                ' the register data.
                                strReceive = strReceive.Substring(0, strReceive.Length - 2)
                            End If
                        End If
                    ElseIf strType = "W" Then

                        ' A write counts only if the reply contains "REG>OK". Otherwise error 5001
                        ' ends the call with "".
                        If strInLine.IndexOf("REG>OK", 0) = -1 Then
                            frmMain.ToolStripStatusLabel3.Text &= "Send(Data Incorrect) "
                            Err.Raise(5001, , "Data Incorrect")
                        End If
                        strReceive = strInLine.Substring(strInLine.IndexOf(">", 0) + 1)
                    Else
                        strReceive = strInLine.Substring(strInLine.IndexOf(">", 0) + 1)
                    End If

                    ' The echoed reply shown on the status strip is cut to 100 characters so long
                    ' reads do not flood it.
                    If strInLine.Length < 100 Then
                        frmMain.ToolStripStatusLabel3.Text &= "Recieve(" & strInLine & ") "
                    Else
                        frmMain.ToolStripStatusLabel3.Text &= "Recieve(" & strInLine.Substring(0, 100) & "...) "
                    End If
                    Return strReceive
                End If
            Catch ex As Exception When Err.Number = 57
                frmMain.ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
                Return ""
            Catch ex As Exception
                frmMain.ShowTssl("Error! SendCommand : " & ex.Message)
                Return ""
            End Try
        Else
            ' Without an open port nothing is written, and the initial empty strReceive is
            ' returned.
            frmMain.ShowTssl("Device port not open")
        End If
        Return strReceive
    End Function

    Public Function ReadModuleConfig() As Boolean Implements IUsbMduable.ReadModuleConfig
        Try
            ' Reads the first 400 bytes (0x190) of the register map in 128-byte chunks. Every
            ' offset below is a byte address in that map, the same addresses WriteAllData writes
            ' to.
            Dim strRe As String = Me.CropSendCommand("R", "00000190", 128)
            If strRe = "" Then Return False
            With Me
                ' Bytes 0..31 hold the identity fields: name 16, version 8, serial 4 and MAC 6, at
                ' 0x00, 0x10, 0x18 and 0x1C.
                .ModuleName = HexSubStr(strRe, 0, 16)
                .ModuleVer = HexSubStr(strRe, 16, 8)
                .SerialNumber = HexSubStr(strRe, 24, 4)
                .MacAddressBytArr = HexSubBytArr(strRe, 28, 6)
                ' Offset 128 (0x80) starts the 39-byte network block that WriteAllData sends as
                ' "00800027": name 16, five IPv4 addresses of 4 bytes each, then three flag bytes
                ' at 164..166.
                .Name = HexSubStr(strRe, 128, 16)
                .IPAddressBytArr = HexSubBytArr(strRe, 144, 4)
                .DefaultGatewayBytArr = HexSubBytArr(strRe, 148, 4)
                .NetmaskBytArr = HexSubBytArr(strRe, 152, 4)
                .PrimaryDNSServerBytArr = HexSubBytArr(strRe, 156, 4)
                .SecondaryDNSServerBytArr = HexSubBytArr(strRe, 160, 4)
                .EnableDHCP = HexSubByte(strRe, 164, 1)
                .EnableDNS = HexSubByte(strRe, 165, 1)
                .EnableUserDNS = HexSubByte(strRe, 166, 1)
                ' The connect mode at 0xA8 decides which of the three enable properties takes byte
                ' 169. The other two are left as they were.
                .ConnectMode = HexSubByte(strRe, 168, 1)
                ' Only these three modes are handled here. Any other value leaves all enable
                ' properties untouched.
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    .TcpClientsEnable = HexSubByte(strRe, 169, 1)
                ElseIf .ConnectMode = enmConnectMode.TCP_Server Then
                    .TcpServersEnable = HexSubByte(strRe, 169, 1)
                ElseIf .ConnectMode = enmConnectMode.UDP Then
                    .UdpEnable = HexSubByte(strRe, 169, 1)
                End If
                .ConnectAt = HexSubByte(strRe, 170, 1)

                For Each obj As clsTcpServer In Me.TcpServers
                    With obj
                        ' Each entry's Order picks a 2-byte slot. Keep-alive timeouts start at
                        ' 0xC0 and listen ports at 0xD0, 16 bytes later.
                        .AliveTMout = HexSubUShort(strRe, 192 + (2 * .Order), 2)
                        .ListenPort = HexSubUShort(strRe, 208 + (2 * .Order), 2)
                    End With
                Next

                ' The remote host name is a single 32-byte field at 0x100, kept on the first TCP
                ' client only.
                Me.TcpClients(0).RemoteHostName = HexSubStr(strRe, 256, 32)

                For Each obj As clsTcpClient In Me.TcpClients
                    With obj
                        .AliveTMout = HexSubUShort(strRe, 192 + (2 * .Order), 2)
                        ' Remote IPs start at 288 (0x120) and remote ports at 320 (0x140). TCP
                        ' clients and UDP modes read the same slots, and WriteAllData fills them
                        ' from one or the other depending on ConnectMode.
                        .RemoteIPBytArr = HexSubBytArr(strRe, 288 + (.Order * 4), 4)
                        .RemotePort = HexSubUShort(strRe, 320 + (.Order * 2), 2)
                    End With
                Next

                For Each obj As clsUdp In Me.UdpModes
                    With obj
                        .RemoteIPBytArr = HexSubBytArr(strRe, 288 + (.Order * 4), 4)
                        .RemotePort = HexSubUShort(strRe, 320 + (.Order * 2), 2)
                    End With
                Next

                ' 336..343 hold the lower and upper destination IP bounds, and 352 the source UDP
                ' port. The gap between them is written as zeros by WriteAllData.
                .DesIPLowBytArr = HexSubBytArr(strRe, 336, 4)
                .DesIPUpBytArr = HexSubBytArr(strRe, 340, 4)
                .SourceUDPPort = HexSubUShort(strRe, 352, 2)
                With .PortCfg
                    ' Serial port settings are single bytes at 0x180..0x185, matching the 6-byte
                    ' "01800006" write.
                    .BaudRate = HexSubByte(strRe, 384, 1)
                    .DataBit = HexSubByte(strRe, 385, 1)
                    .Parity = HexSubByte(strRe, 386, 1)
                    .StopBit = HexSubByte(strRe, 387, 1)
                    .Flow = HexSubByte(strRe, 388, 1)
                    .TypCon = HexSubByte(strRe, 389, 1)
                End With
                ' Packet length and force-transmit are 2-byte values at 0x188 and 0x18A, followed
                ' by four single bytes up to 0x18F.
                .PacketLength = HexSubUShort(strRe, 392, 2)
                .ForceTransmit = HexSubUShort(strRe, 394, 2)
                .DelimiterHex1 = HexSubByte(strRe, 396, 1)
                .DelimiterHex2 = HexSubByte(strRe, 397, 1)
                .StripChar = HexSubByte(strRe, 398, 1)
                .DelimiterCtrl = HexSubByte(strRe, 399, 1)
            End With
            Return True
        Catch ex As Exception When Err.Number = 57
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the configuration back as six register blocks in address order, stopping at the first
    ''' block that is not acknowledged. Blocks already written stay on the device. Each length in
    ''' the headers must equal the bytes built here, or CropSendCommand rejects the block. The 255
    ''' chunk size keeps every block down to one request.
    ''' </summary>
    Public Function WriteAllData() As Boolean Implements IUsbMduable.WriteAllData
        Try
            Dim strData As String = ""
            With Me
                '========================================================
                strData = StrToHex(.Name, 16)
                strData &= BytArrToHex(.IPAddressBytArr, False)
                strData &= BytArrToHex(.DefaultGatewayBytArr, False)
                strData &= BytArrToHex(.NetmaskBytArr, False)
                strData &= BytArrToHex(.PrimaryDNSServerBytArr, False)
                strData &= BytArrToHex(.SecondaryDNSServerBytArr, False)
                strData &= BytToHex(CByte(.EnableDHCP))
                strData &= BytToHex(CByte(.EnableDNS))
                strData &= BytToHex(CByte(.EnableUserDNS))
                ' 16 bytes of name, plus 5 × 4 bytes of addresses, plus 3 flag bytes, gives 39 =
                ' 0x27.
                If Me.CropSendCommand("W", "00800027" & strData, 255) <> "OK" Then Return False

                '========================================================
                strData = BytToHex(CByte(.ConnectMode))
                ' Byte 0xA9 carries the enable value of the active mode. Any mode other than the
                ' two TCP ones falls through to the UDP value.
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    strData &= BytToHex(.TcpClientsEnable)
                ElseIf .ConnectMode = enmConnectMode.TCP_Server Then
                    strData &= BytToHex(.TcpServersEnable)
                Else
                    strData &= BytToHex(.UdpEnable)
                End If
                strData &= BytToHex(CByte(.ConnectAt))
                ' Three bytes at 0xA8: mode, enable and ConnectAt.
                If Me.CropSendCommand("W", "00A80003" & strData, 255) <> "OK" Then Return False

                '========================================================
                strData = ""
                ' The 0xC0 slots hold the keep-alive timeouts of servers in server mode and of
                ' clients otherwise. ReadModuleConfig reads the same slots into both lists.
                If .ConnectMode = enmConnectMode.TCP_Server Then
                    For Each obj As clsTcpServer In .TcpServers
                        With obj
                            strData &= UShortToHex(.AliveTMout)
                        End With
                    Next
                    ' Eight zero bytes pad the timeout table, so listen ports start 16 bytes after
                    ' 0xC0, at 0xD0.
                    strData &= "0000000000000000" ' This is configure TcpClient
                Else
                    For Each obj As clsTcpClient In .TcpClients
                        With obj
                            strData &= UShortToHex(.AliveTMout)
                        End With
                    Next
                    strData &= "0000000000000000" ' This is configure TcpClient, but we not use it
                End If

                For Each obj As clsTcpServer In .TcpServers
                    With obj
                        strData &= UShortToHex(.ListenPort)
                    End With
                Next
                strData &= "0000000000000000" ' We use Connected hear.  

                ' The 32-byte (0x20) length assumes four entries per list. That gives 4 × 2 + 8 +
                ' 4 × 2 + 8 = 32, and a different count fails the length check.
                If Me.CropSendCommand("W", "00C00020" & strData, 255) <> "OK" Then Return False

                '========================================================
                strData = StrToHex(.TcpClients(0).RemoteHostName, 32)
                ' Remote IP slots come from the TCP clients in client mode and from the UDP modes
                ' in every other mode.
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    For Each obj As clsTcpClient In .TcpClients
                        With obj
                            strData &= BytArrToHex(.RemoteIPBytArr, False)
                        End With
                    Next
                    ' Sixteen filler bytes follow the IP slots. With four entries, 32 + 16 + 16 =
                    ' 64 bytes puts the port table at 0x140, where ReadModuleConfig expects it.
                    strData &= "C0000000C0000000C0000000C0000000"
                Else
                    For Each obj As clsUdp In .UdpModes
                        With obj
                            strData &= BytArrToHex(.RemoteIPBytArr, False)
                        End With
                    Next
                    strData &= "C0000000C0000000C0000000C0000000"
                End If

                ' Ports use the same source choice as the IPs, 2 bytes each, then 8 zero bytes,
                ' reaching offset 336 for the destination bounds.
                If .ConnectMode = enmConnectMode.TCP_Client Then
                    For Each obj As clsTcpClient In .TcpClients
                        With obj
                            strData &= UShortToHex(.RemotePort)
                        End With
                    Next
                    strData &= "0000000000000000"
                Else
                    For Each obj As clsUdp In .UdpModes
                        With obj
                            strData &= UShortToHex(.RemotePort)
                        End With
                    Next
                    strData &= "0000000000000000"
                End If

                ' IP bounds take 8 bytes, then 8 zero bytes, so the source UDP port lands at 352.
                ' Two closing zero bytes bring the block to 100 bytes.
                strData &= BytArrToHex(.DesIPLowBytArr, False)
                strData &= BytArrToHex(.DesIPUpBytArr, False)
                strData &= "0000000000000000"
                strData &= UShortToHex(.SourceUDPPort)
                strData &= "0000"
                ' 0x64 = 100 bytes, starting at 0x100: host name 32, IPs and filler 32, ports and
                ' padding 16, then 20 bytes of bounds, padding and port.
                If Me.CropSendCommand("W", "01000064" & strData, 255) <> "OK" Then Return False

                '========================================================
                With .PortCfg
                    ' Each setting is cast to one byte, the same width ReadModuleConfig reads back
                    ' from 0x180.
                    strData = BytToHex(CByte(.BaudRate))
                    strData &= BytToHex(CByte(.DataBit))
                    strData &= BytToHex(CByte(.Parity))
                    strData &= BytToHex(CByte(.StopBit))
                    strData &= BytToHex(CByte(.Flow))
                    strData &= BytToHex(CByte(.TypCon))
                End With
                ' Six single-byte settings, so the header declares 0x0006.
                If Me.CropSendCommand("W", "01800006" & strData, 255) <> "OK" Then Return False
                '========================================================
                With Me
                    ' 2 + 2 + 1 + 1 + 1 + 1 = 8 bytes, matching "01880008".
                    strData = UShortToHex(.PacketLength)
                    strData &= UShortToHex(.ForceTransmit)
                    strData &= BytToHex(.DelimiterHex1)
                    strData &= BytToHex(.DelimiterHex2)
                    strData &= BytToHex(CByte(.StripChar))
                    strData &= BytToHex(CByte(.DelimiterCtrl))
                End With
                If Me.CropSendCommand("W", "01880008" & strData, 255) <> "OK" Then Return False

            End With
            Return True
        Catch ex As Exception
            ' Any exception while building or sending a block is reported only as False, with no
            ' message shown.
            Return False
        End Try
    End Function

End Class
