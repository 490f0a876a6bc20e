''' <summary>
''' Stand-in RC33 modules on this machine, for trying and testing the utility without hardware.
'''   lan BROADCAST LAYOUT@IP ...  one module per loopback IP on UDP port 8888, and a hub on
'''                                BROADCAST:8888 that hands every request sent there to all of them
'''                                (point Initial.cnf ZALDEDOR/Common/Broadcast at it);
'''   usb LAYOUT ...               module N on a socat pseudo-terminal pair whose program end is
'''                                /tmp/rc33-usb-N, entered in Mono's registry as a USB driver does.
''' LAYOUT is V1.0, V1.1 or V1.2. It runs until Enter or the end of its input.
''' </summary>
Module Program

    ''' <summary>The key the utility reads as clsDataCfg.UsbKey.</summary>
    Const UsbKey As String = "SYSTEM\CurrentControlSet\Enum\USB\VID_0000&PID_0033"
    Const SerialComm As String = "HARDWARE\DEVICEMAP\SERIALCOMM"
    ''' <summary>Where Mono keeps Registry.LocalMachine.</summary>
    Const MachineRegistry As String = "/etc/mono/registry/LocalMachine/"

    Private ReadOnly Sockets As New Dictionary(Of StandInModule, UdpClient)
    Private ReadOnly Socats As New List(Of Process)

    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 OrElse (args(0) <> "lan" AndAlso args(0) <> "usb") OrElse (args(0) = "lan" AndAlso args.Length < 3) Then
            Console.Error.WriteLine("usage: ModuleStandIn.exe lan BROADCAST-IP LAYOUT@IP [LAYOUT@IP ...]")
            Console.Error.WriteLine("       ModuleStandIn.exe usb LAYOUT [LAYOUT ...]      LAYOUT: V1.0, V1.1 or V1.2")
            Return 2
        End If
        AddHandler Console.CancelKeyPress, Sub() CleanUp()
        If args(0) = "lan" Then StartLan(args) Else StartUsb(args)
        Console.WriteLine("ready")
        Console.ReadLine()
        CleanUp()
        Return 0
    End Function

    Private Sub Start(ByVal work As ThreadStart)
        Dim worker As New Thread(work)
        worker.IsBackground = True
        worker.Start()
    End Sub

#Region "LAN"
    Private Sub StartLan(ByVal args() As String)
        Dim modules As New List(Of StandInModule)
        For i As Integer = 2 To args.Length - 1
            Dim parts() As String = args(i).Split("@"c)
            Dim mdu As New StandInModule(parts(0), False, parts(1), i - 1)
            modules.Add(mdu)
            Listen(mdu)
            Console.WriteLine("{0} module at {1}", mdu.Layout, mdu.IP)
        Next
        Dim hub As New UdpClient(New IPEndPoint(IPAddress.Parse(args(1)), 8888))
        Start(Sub()
                  Do
                      Dim sender As New IPEndPoint(IPAddress.Any, 0)
                      Dim req() As Byte = hub.Receive(sender)
                      For Each mdu As StandInModule In modules
                          Reply(mdu, req, sender)
                      Next
                  Loop
              End Sub)
    End Sub

    ''' <summary>Binds the module's own socket and answers what is sent to it.</summary>
    Private Sub Listen(ByVal mdu As StandInModule)
        Dim socket As New UdpClient(New IPEndPoint(IPAddress.Parse(mdu.IP), 8888))
        SyncLock Sockets
            Sockets(mdu) = socket
        End SyncLock
        Start(Sub()
                  Try
                      Do
                          Dim sender As New IPEndPoint(IPAddress.Any, 0)
                          Reply(mdu, socket.Receive(sender), sender)
                      Loop
                  Catch ex As Exception When TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is SocketException
                  End Try
              End Sub)
    End Sub

    ''' <summary>Answers from the module's own address; after a reset it moves to the IP its image holds.</summary>
    Private Sub Reply(ByVal mdu As StandInModule, ByVal req() As Byte, ByVal sender As IPEndPoint)
        SyncLock mdu
            Dim answer() As Byte = mdu.AnswerLan(req)
            If answer Is Nothing Then Return
            Sockets(mdu).Send(answer, answer.Length, sender)
            Dim newIP As String = mdu.ImageIP
            If req(0) = &H96 AndAlso answer(0) = &H93 AndAlso newIP <> mdu.IP AndAlso newIP.StartsWith("127.") Then
                Sockets(mdu).Close()
                Console.WriteLine("{0} module moves from {1} to {2}", mdu.Layout, mdu.IP, newIP)
                mdu.IP = newIP
                Listen(mdu)
            End If
        End SyncLock
    End Sub
#End Region

#Region "USB"
    Private Sub StartUsb(ByVal args() As String)
        ClearRegistry()
        For i As Integer = 1 To args.Length - 1
            Dim programEnd As String = "/tmp/rc33-usb-" & i
            Dim moduleEnd As String = programEnd & ".module"
            File.Delete(programEnd) : File.Delete(moduleEnd)
            Socats.Add(Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={1}", programEnd, moduleEnd)))
            Do Until File.Exists(programEnd) AndAlso File.Exists(moduleEnd)
                Thread.Sleep(50)
            Loop
            Dim mdu As New StandInModule(args(i), True, "127.0.0." & (i + 1), i)
            Register(i, programEnd)
            Serve(mdu, moduleEnd)
            Console.WriteLine("{0} module on {1}", mdu.Layout, programEnd)
        Next
    End Sub

    ''' <summary>
    ''' Enters module n as a USB serial driver does: UsbKey\RC33_000n\Device Parameters\PortName and
    ''' a \Device\USBSER value in SERIALCOMM. Mono opens keys by their lower-case folder names but
    ''' lists folders as they are, so an upper-case folder stands beside the key to be listed. The
    ''' USB key's folders are written directly, as the stand-in owns that whole key.
    ''' </summary>
    Private Sub Register(ByVal n As Integer, ByVal portName As String)
        Dim instance As String = "RC33_" & n.ToString("0000")
        Dim parameters As String = UsbFolder() & "/" & instance.ToLower & "/device parameters"
        Directory.CreateDirectory(UsbFolder() & "/" & instance)
        Directory.CreateDirectory(parameters)
        File.WriteAllText(parameters & "/values.xml", String.Format("<values><value name=""PortName"" type=""string"">{0}</value></values>", portName))
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SerialComm)
            key.SetValue("\Device\USBSER" & n.ToString("000"), portName)
        End Using
    End Sub

    Private Function UsbFolder() As String
        Return MachineRegistry & UsbKey.ToLower.Replace("\", "/")
    End Function

    Private Sub ClearRegistry()
        If Directory.Exists(UsbFolder) Then Directory.Delete(UsbFolder, True)
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(SerialComm)
            For Each name As String In key.GetValueNames
                If name.StartsWith("\Device\USBSER") Then key.DeleteValue(name)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Reads the module's end of the line. A frame is what arrives before a pause of 50 ms; it is
    ''' answered on the same line.
    ''' </summary>
    Private Sub Serve(ByVal mdu As StandInModule, ByVal moduleEnd As String)
        Dim received As New Concurrent.BlockingCollection(Of Byte())
        Dim reader As New FileStream(moduleEnd, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim writer As New FileStream(moduleEnd, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Start(Sub()
                  Dim buffer(4095) As Byte
                  Try
                      Do
                          Dim count As Integer = reader.Read(buffer, 0, buffer.Length)
                          If count > 0 Then received.Add(buffer.Take(count).ToArray)
                      Loop
                  Catch ex As IOException ' the line is gone: socat has ended
                  End Try
              End Sub)
        Start(Sub()
                  Dim frame As New List(Of Byte)
                  Do
                      Dim chunk() As Byte = Nothing
                      If received.TryTake(chunk, 50) Then
                          frame.AddRange(chunk)
                      ElseIf frame.Count > 0 Then
                          Dim answer() As Byte = mdu.AnswerSerial(frame.ToArray)
                          frame.Clear()
                          If answer IsNot Nothing Then writer.Write(answer, 0, answer.Length) : writer.Flush()
                      End If
                  Loop
              End Sub)
    End Sub
#End Region

    Private Sub CleanUp()
        For Each socat As Process In Socats
            If Not socat.HasExited Then socat.Kill()
        Next
        If Socats.Count > 0 Then ClearRegistry()
    End Sub

End Module
