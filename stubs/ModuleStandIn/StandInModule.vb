''' <summary>
''' Stand-in for one RC33 module (a device, not rebuilt here): it keeps its configuration image in
''' memory and answers the requests the utility sends, over LAN (UDP) or USB (serial line), in the
''' layout of its version: "V1.0", "V1.1" or "V1.2" (whose image reports version V2.0.0).
''' Writes change the image, Default brings the factory settings back (the module's identity
''' stays), Reset applies the IP address the image holds (LAN). A request in a form the module does
''' not speak gets no answer.
''' </summary>
Public Class StandInModule

    Public ReadOnly Layout As String
    Public ReadOnly Usb As Boolean
    Public Image() As Byte
    Private ReadOnly Factory() As Byte

    ''' <summary>The LAN address the module answers from.</summary>
    Public IP As String

    ''' <summary>The serial number a V1.2 module answers to: the one it had at its last start.</summary>
    Private station As String

    ''' <summary>Block sizes of the serial block protocols, block 1 first.</summary>
    Private ReadOnly Blocks() As Integer

    ''' <summary>Where the image holds module name, version, serial number and MAC, which Default keeps.</summary>
    Private ReadOnly IdentityAt, IdentityLength As Integer

    Public Sub New(ByVal layout As String, ByVal usb As Boolean, ByVal ip As String, ByVal number As Integer)
        Me.Layout = layout
        Me.Usb = usb
        Me.IP = ip
        If usb AndAlso layout = "V1.0" Then Blocks = {29, 6, 8, 32, 1, 28, 6}
        If usb AndAlso layout = "V1.1" Then Blocks = {32, 48, 28, 16, 28, 6}
        IdentityAt = If(layout = "V1.2", 0, If(usb, If(layout = "V1.0", 76, 124), If(layout = "V1.0", 96, 256)))
        IdentityLength = If(layout = "V1.2", 128, If(layout = "V1.0" AndAlso Not usb, 36, 34))
        Factory = FactoryImage(number)
        Image = CType(Factory.Clone, Byte())
        station = Func.ToStr(Image, 24, 4)
    End Sub

#Region "Factory images"
    Private Sub PutIP(ByVal img() As Byte, ByVal offset As Integer, ByVal ipText As String)
        Array.Copy(Func.GetBytesIP(ipText), 0, img, offset, 4)
    End Sub

    Private Sub PutU16(ByVal img() As Byte, ByVal offset As Integer, ByVal value As Integer)
        Array.Copy(Func.GetBytes(CUShort(value)), 0, img, offset, 2)
    End Sub

    Private Sub PutStr(ByVal img() As Byte, ByVal offset As Integer, ByVal text As String, ByVal length As Integer)
        Array.Copy(Func.GetBytes(text, length), 0, img, offset, length)
    End Sub

    ''' <summary>Port settings 115200, 8 bits, no parity, 1 stop bit, no flow, RS-485.</summary>
    Private Sub PutPort(ByVal img() As Byte, ByVal offset As Integer)
        Array.Copy(New Byte() {5, 1, 0, 0, 0, 1}, 0, img, offset, 6)
    End Sub

    ''' <summary>Packet length 64, force transmit 100, delimiters CR and LF, not stripped, one used.</summary>
    Private Sub PutPacket(ByVal img() As Byte, ByVal offset As Integer)
        PutU16(img, offset, 64)
        PutU16(img, offset + 2, 100)
        Array.Copy(New Byte() {13, 10, 0, 1}, 0, img, offset + 4, 4)
    End Sub

    Private Function FactoryImage(ByVal n As Integer) As Byte()
        Dim name As String = If(Usb, "USB-", "LAN-") & Layout
        Dim serial As String = n.ToString("0000")
        Dim mac() As Byte = {0, &H1A, &H2B, &H3C, CByte(If(Usb, 1, 0)), CByte(n)}
        Dim img() As Byte
        Select Case Layout & If(Usb, " usb", " lan")
            Case "V1.0 lan"
                img = New Byte(131) {}
                PutStr(img, 0, name, 16) : PutIP(img, 16, IP) : PutIP(img, 20, "127.0.0.1") : PutIP(img, 24, "255.0.0.0")
                PutPort(img, 32) : PutPacket(img, 40)
                PutU16(img, 48, 5000) : PutU16(img, 50, 60) : PutIP(img, 52, "127.0.0.1") : PutU16(img, 58, 6000)
                PutIP(img, 60, "127.0.0.1") : PutIP(img, 64, "127.0.0.1") : PutIP(img, 68, "127.0.0.1") : PutIP(img, 72, "127.0.0.1")
                PutU16(img, 76, 7000) : PutU16(img, 78, 7001) : img(80) = 1
                Array.Copy(mac, 0, img, 96, 6)
                PutStr(img, 104, "RC33", 16) : PutStr(img, 120, "V1.0.0", 8) : PutStr(img, 128, serial, 4)
            Case "V1.1 lan", "V1.1 usb"
                ' USB blocks 1 to 3 match the LAN image's first bytes; port, packet and identity sit lower.
                Dim port As Integer = If(Usb, 108, 128), identity As Integer = If(Usb, 124, 256)
                img = New Byte(identity + 33) {}
                PutStr(img, 0, name, 16) : PutIP(img, 16, IP) : PutIP(img, 20, "127.0.0.1") : PutIP(img, 24, "255.0.0.0")
                PutU16(img, 30, 60)
                For i As Integer = 0 To 7
                    PutIP(img, 32 + i * 4, "127.0.0.1") : PutU16(img, 88 + i * 2, 6000 + i)
                Next
                PutIP(img, 64, "127.0.0.1") : PutIP(img, 68, "127.0.0.1") : PutIP(img, 72, "127.0.0.1") : PutIP(img, 76, "127.0.0.1")
                PutU16(img, 80, 5000) : PutU16(img, 82, 7000) : PutU16(img, 84, 7001)
                img(104) = 1 : img(105) = 1
                PutPort(img, port) : img(port + 6) = 1 : PutPacket(img, port + 8)
                PutStr(img, identity, "RC33", 16) : PutStr(img, identity + 16, "V1.1.0", 8) : PutStr(img, identity + 24, serial, 4)
                Array.Copy(mac, 0, img, identity + 28, 6)
            Case "V1.2 lan", "V1.2 usb"
                img = New Byte(399) {}
                PutStr(img, 0, "RC33", 16) : PutStr(img, 16, "V2.0.0", 8) : PutStr(img, 24, serial, 4)
                Array.Copy(mac, 0, img, 28, 6)
                PutStr(img, 128, name, 16) : PutIP(img, 144, IP) : PutIP(img, 148, "127.0.0.1") : PutIP(img, 152, "255.0.0.0")
                PutIP(img, 156, "127.0.0.1") : PutIP(img, 160, "127.0.0.1")
                img(166) = 1 : img(168) = 1 : img(169) = 1
                For i As Integer = 0 To 3
                    PutU16(img, 192 + i * 2, 60) : PutU16(img, 208 + i * 2, 5000 + i) : PutU16(img, 216 + i * 2, 1)
                    PutIP(img, 288 + i * 4, "127.0.0.1") : PutU16(img, 320 + i * 2, 6000 + i)
                Next
                PutIP(img, 336, "127.0.0.1") : PutIP(img, 340, "127.0.0.1") : PutU16(img, 352, 7000)
                PutPort(img, 384) : PutPacket(img, 392)
            Case "V1.0 usb"
                img = New Byte(109) {}
                PutStr(img, 0, name, 16) : PutIP(img, 16, IP) : PutIP(img, 20, "255.0.0.0") : PutIP(img, 24, "127.0.0.1")
                PutPort(img, 29) : PutPacket(img, 35)
                PutU16(img, 43, 5000) : PutU16(img, 45, 60) : PutIP(img, 47, "127.0.0.1") : PutU16(img, 52, 6000)
                PutIP(img, 54, "127.0.0.1") : PutIP(img, 58, "127.0.0.1") : PutIP(img, 62, "127.0.0.1") : PutIP(img, 66, "127.0.0.1")
                PutU16(img, 70, 7000) : PutU16(img, 72, 7001) : img(74) = 1 : img(75) = 2
                PutStr(img, 76, "RC33", 16) : PutStr(img, 92, "V1.0.0", 8) : PutStr(img, 100, serial, 4)
                Array.Copy(mac, 0, img, 104, 6)
            Case Else
                Throw New ArgumentException("No such module layout: " & Layout)
        End Select
        Return img
    End Function
#End Region

#Region "LAN"
    ''' <summary>
    ''' A LAN request: PID, the station (V1.2 only: serial number or "FFFF"), address + 257 and
    ''' size + 257, high byte first, then the data. The reply repeats that header.
    ''' </summary>
    Public Function AnswerLan(ByVal req() As Byte) As Byte()
        Dim head As Integer = If(Layout = "V1.2", 9, 5)
        If req.Length < head Then Return Nothing
        If Layout = "V1.2" Then
            Dim addressed As String = Func.ToStr(req, 1, 4)
            If addressed <> "FFFF" AndAlso addressed <> station Then Return Nothing
        End If
        Dim address As Integer = Func.ToUInt16(req, head - 4) - 257
        Dim size As Integer = Func.ToUInt16(req, head - 2) - 257
        Dim inRange As Boolean = address >= 0 AndAlso size >= 0 AndAlso address + size <= Image.Length
        Dim reply As New List(Of Byte)(req.Take(head))
        Select Case req(0)
            Case &H91 ' Read
                If req.Length <> head Then Return Nothing
                If Not inRange Then Return Answer(reply, &H94)
                reply.AddRange(Image.Skip(address).Take(size))
                Return Answer(reply, &H95)
            Case &H92 ' Write
                If req.Length <> head + size Then Return Nothing
                If Not inRange Then Return Answer(reply, &H94)
                Array.Copy(req, head, Image, address, size)
                Return Answer(reply, &H93)
            Case &H96, &H97, &H98 ' Reset, Save, Default
                If req.Length <> head + 1 Then Return Nothing
                Control(req(0))
                Return Answer(reply, &H93)
        End Select
        Return Nothing
    End Function

    Private Function Answer(ByVal reply As List(Of Byte), ByVal pid As Byte) As Byte()
        reply(0) = pid
        Return reply.ToArray
    End Function

    ''' <summary>The IP the image holds, when DHCP is off.</summary>
    Public Function ImageIP() As String
        Dim ipAt As Integer = If(Layout = "V1.2", 144, 16)
        If Image(If(Layout = "V1.2", 164, 28)) = 1 Then Return IP
        Return String.Join(".", Image.Skip(ipAt).Take(4))
    End Function

    Private Sub Control(ByVal pid As Byte)
        If pid = &H98 Then
            Dim identity() As Byte = Image
            Image = CType(Factory.Clone, Byte())
            Array.Copy(identity, IdentityAt, Image, IdentityAt, IdentityLength)
        End If
        If pid = &H96 Then station = Func.ToStr(Image, 24, 4)
        Console.WriteLine("{0} {1}: {2}", Layout, If(Usb, "usb", IP), If(pid = &H96, "reset", If(pid = &H97, "save", "default")))
    End Sub
#End Region

#Region "USB"
    ''' <summary>
    ''' A serial frame. V1.0 and V1.1: &amp;H23, PID, block, size, data, &amp;HD, where a V1.1 write
    ''' has one byte more before &amp;HD; V1.2: text
    ''' "#FF" + command + CR, answered after "REG>" (or the command and "&gt;") and closed by CR.
    ''' </summary>
    Public Function AnswerSerial(ByVal frame() As Byte) As Byte()
        If frame.Length < 5 OrElse frame(0) <> &H23 OrElse frame(frame.Length - 1) <> 13 Then Return Nothing
        If Layout = "V1.2" Then
            Dim reply As String = AnswerText(Text.Encoding.ASCII.GetString(frame, 1, frame.Length - 2))
            If reply Is Nothing Then Return Nothing
            Return Text.Encoding.ASCII.GetBytes(reply & vbCr)
        End If
        Dim pid As Byte = frame(1), block As Integer = frame(2), size As Integer = frame(3)
        If pid >= &H96 AndAlso pid <= &H98 Then
            If frame.Length <> 6 OrElse block <> 1 OrElse size <> 1 OrElse frame(4) <> 1 Then Return Nothing
            Control(pid)
            Return {&H23, &H93, 1, 1, 13}
        End If
        If block < 1 OrElse block > Blocks.Length OrElse size <> Blocks(block - 1) Then Return Nothing
        Dim offset As Integer = Blocks.Take(block - 1).Sum
        If pid = &H91 AndAlso frame.Length = 5 Then
            Return New Byte() {&H23, &H95, CByte(block), CByte(size)}.Concat(Image.Skip(offset).Take(size)).Concat({13}).ToArray
        ElseIf pid = &H92 Then
            Dim dataLength As Integer = frame.Length - 5
            If dataLength <> size + If(Layout = "V1.1", 1, 0) Then Return {&H23, &H94, CByte(block), CByte(size), 13}
            Array.Copy(frame, 4, Image, offset, size)
            Return {&H23, &H93, CByte(block), CByte(size), 13}
        End If
        Return Nothing
    End Function

    Private Function AnswerText(ByVal command As String) As String
        If Not command.StartsWith("FF") Then Return Nothing
        command = command.Substring(2)
        Select Case command
            Case "SVCR" : Control(&H97) : Return "SVCR>OK"
            Case "REST" : Control(&H96) : Return "REST>OK"
            Case "FACT" : Control(&H98) : Return "FACT>OK"
        End Select
        If command.Length < 12 OrElse Not (command.StartsWith("RREG") OrElse command.StartsWith("WREG")) Then Return Nothing
        Dim address As Integer = Func.HexToInt(command.Substring(4, 4))
        Dim size As Integer = Func.HexToInt(command.Substring(8, 4))
        If address + size > Image.Length Then Return command.Substring(0, 4) & ">ERR"
        If command.StartsWith("RREG") Then
            Dim data As String = Func.BytArrToHex(Image, address, size, False)
            Return "RREG>" & data & Func.CheckSum(data)
        End If
        Dim body As String = command.Substring(4)
        If body.Length <> 8 + size * 2 + 2 OrElse Not Func.TestCheckSum(body) Then Return "WREG>ERR"
        Array.Copy(Func.HexToBytArr(body.Substring(8, size * 2)), 0, Image, address, size)
        Return "WREG>OK"
    End Function
#End Region

End Class
