' Finds RC33 modules on the LAN by UDP broadcast on port 8888 and fills Data.Modules, then shows
' them in the grid and detail panel. StartSearcher runs three query phases in a row (V1.0, V1.1,
' V1.2 layouts), and each keeps listening until a receive times out. Modules are keyed by sender
' IP, and ShowList and the grid click handler both map grid row i to Data(i + 1). frmMain_Load
' reads Initial.cnf first to set FactoryMode and BroadcastIP, so later searches use that address.
Imports System.Net.Sockets
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as the caption of the form and of every error box in this file.
    ''' </summary>
    Public Shared ReadOnly ProgramName As String = "Zaldedor RC33 Utility"

    ''' <summary>
    ''' Where the search and LanModule2 send their requests. Initial.cnf may name another address in
    ''' ZALDEDOR/Common/Broadcast.
    ''' </summary>
    Public BroadcastIP As String = "255.255.255.255"

    ''' <summary>Factory mode, from Initial.cnf ZALDEDOR/Common/Inner: MAC and serial can be written.</summary>
    Friend FactoryMode As Boolean

#Region "Method"
#Region "Module CFG"
    ''' <summary>Search and Read MDU Config</summary>
    Public Sub SearchModule()
        ' StartSearcher handles most of its own errors, so this outer catch only shows a generic
        ' message for anything that escapes it.
        Try
            StartSearcher()
        Catch ex As Exception
            MessageBox.Show("Error! Sub SearchModule", "Search module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub StartSearcher()
        ' Clearing first means each search rebuilds the list from scratch, so modules that stopped
        ' answering disappear.
        Data.Modules.Clear()
        Me.ToolStripStatusLabel3.Text = "Program is searching module. Please wait."

        Try
#Region "Search V1.0"
            Dim groupEP As System.Net.IPEndPoint
            ' The bar has one step per phase: 0 before V1.0, 1 before V1.1, 2 before V1.2 and 3
            ' when done.
            tspb1.Maximum = 3
            tspb1.Value = 0
            tspb1.Visible = True
            ' Receive blocks the UI thread, so the form is repainted explicitly or the progress
            ' bar and status text would not update.
            Me.Refresh()
            ' Sending to the limited broadcast address needs broadcasting enabled on the socket.
            udpClient.EnableBroadcast = True

            ' The first byte is the Read packet identifier; replies are later checked for the
            ' Response identifier.
            Dim req As Byte() = {ILanMduable.enmPID.Read, 1, 1, 1, 133}

            'broadcast = OUTPUT VALUE
            udpClient.Send(req, req.Length, BroadcastIP, 8888)
            Console.WriteLine("Waiting for broadcast V1.0")
            Dim loopCount As Integer = 1
            ' The loop only ends through the timeout catch (Exit Do) or the error catch (Return),
            ' so all replies that arrive before the timeout are handled.
            Do While True
                ' A fresh endpoint is passed ByRef each time; Receive overwrites it with the
                ' sender's address, which becomes the module's key.
                groupEP = New System.Net.IPEndPoint(System.Net.IPAddress.Any, 8888)

                Dim recv() As Byte = Nothing
                Console.WriteLine("loop = " & loopCount.ToString)
                loopCount += 1
                Try
                    'recv  = INPUT VALUE
                    recv = udpClient.Receive(groupEP)
                Catch ex1 As Exception When Err.Number = 5 'Timeout Elapse
                    Exit Do
                Catch ex2 As Exception
                    MessageBox.Show("Error " & Err.Number.ToString & ": " & ex2.ToString, "Error! Sub StartSearcher - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Return also skips the later phases, but the Finally block still hides and
                    ' resets the progress bar.
                    Return
                End Try

                ' Short packets are skipped before logging, because the log line reads bytes 0 to
                ' 4.
                If recv.Length < 5 Then Continue Do
                Console.WriteLine("Receive >> PID = {0}, ADDRESS = {1}, Size = {2}", _
                                  Func.BytToHex(recv(0)), Func.BytArrToHex(recv, 1, 2, False), Func.BytArrToHex(recv, 3, 2, False))

                ' A V1.0 reply is a 5-byte header plus 132 data bytes: buffData(131) holds 132
                ' elements, and 5 + 132 = 137.
                If recv.Length <> 137 Then
                    Console.WriteLine("Receive >> PacketLength incorrect!")
                    Continue Do
                End If
                If recv(0) <> ILanMduable.enmPID.Response Then
                    Console.WriteLine("Receive >> Packet Indentifier isn't Response.")
                    Continue Do
                End If
                If Func.ToUInt16(recv, 1) <> 257 Then
                    Console.WriteLine("Receive >> StartAddress incorrect!")
                    Continue Do
                End If
                If Func.ToUInt16(recv, 3) <> 389 Then
                    Console.WriteLine("Receive >> PacketSize incorrect!")
                    Continue Do
                End If
                Dim buffData() As Byte
                ' Bytes 5 to 136 of the reply become offsets 0 to 131 here; the name field is at
                ' 104 to 119 and the version at 120 to 127.
                ReDim buffData(131)

                Array.ConstrainedCopy(recv, 5, buffData, 0, buffData.Length)

                Dim name As String = Func.ToStr(buffData, 104, 16)
                If name <> "RC33" Then
                    Console.WriteLine("Receive >> Module name incorrect!")
                    Continue Do
                End If
                name = Func.ToStr(buffData, 120, 8)
                If name <> "V1.0.0" Then
                    Console.WriteLine("Receive >> version incorrect!")
                    Continue Do
                End If

                ' The index Count + 1 is 1-based, matching the Data(row + 1) lookups in ShowList
                ' and the grid click handler.
                Dim mdu As New LanModule(Data.Modules.Count + 1, groupEP.Address.ToString)
                Console.WriteLine("groupEP : IP = " & groupEP.Address.ToString)
                ' A reply whose data the module object rejects is dropped and never added to the
                ' list.
                If mdu.FillDataCfg(buffData) = False Then
                    Console.WriteLine("Can't fill data config : IP = " & groupEP.Address.ToString)
                    Continue Do
                End If

                ' The key is the sender IP, so a module that answers twice, or in more than one
                ' phase, is kept only once, and the first phase that accepted it wins.
                If Data.Modules.Contains(groupEP.Address.ToString) = False Then
                    Data.Modules.Add(mdu, groupEP.Address.ToString())
                End If
            Loop
#End Region '=====[ Search V1.0 ]=====
#Region "Search V1.1"
            tspb1.Value = 1
            Me.Refresh()
            ' The V1.1 query sends different request bytes, and its replies are expected in a
            ' longer layout.
            req = {ILanMduable.enmPID.Read, 1, 1, 2, 35}

            'broadcast = OUTPUT VALUE
            udpClient.Send(req, req.Length, BroadcastIP, 8888)
            Console.WriteLine("Waiting for broadcast V1.1")
            loopCount = 1
            Do While True
                groupEP = New System.Net.IPEndPoint(System.Net.IPAddress.Any, 8888)

                Dim recv() As Byte = Nothing
                Console.WriteLine("loop = " & loopCount.ToString)
                loopCount += 1
                Try
                    'recv  = INPUT VALUE
                    recv = udpClient.Receive(groupEP)
                Catch ex1 As Exception When Err.Number = 5 'Timeout Elapse
                    Exit Do
                Catch ex2 As Exception
                    MessageBox.Show("Error " & Err.Number.ToString & ": " & ex2.ToString, "Error! Sub StartSearcher - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If recv.Length < 5 Then Continue Do
                Console.WriteLine("Receive >> PID = {0}, ADDRESS = {1}, Size = {2}", _
                                  Func.BytToHex(recv(0)), Func.BytArrToHex(recv, 1, 2, False), Func.BytArrToHex(recv, 3, 2, False))

                ' 5 header bytes plus the 290 bytes of buffData(289) give 295.
                If recv.Length <> 295 Then
                    Console.WriteLine("Receive >> PacketLength incorrect!")
                    Continue Do
                End If
                If recv(0) <> ILanMduable.enmPID.Response Then
                    Console.WriteLine("Receive >> Packet Indentifier isn't Response.")
                    Continue Do
                End If
                If Func.ToUInt16(recv, 1) <> 257 Then
                    Console.WriteLine("Receive >> StartAddress incorrect!")
                    Continue Do
                End If
                If Func.ToUInt16(recv, 3) <> 547 Then
                    Console.WriteLine("Receive >> PacketSize incorrect!")
                    Continue Do
                End If
                Dim buffData() As Byte
                ReDim buffData(289)

                Array.ConstrainedCopy(recv, 5, buffData, 0, buffData.Length)

                ' In this layout the name sits at offset 256 and the version at 272, the last 24
                ' bytes of the 280 used.
                Dim name As String = Func.ToStr(buffData, 256, 16)
                If name <> "RC33" Then
                    Console.WriteLine("Receive >> Module name incorrect!")
                    Continue Do
                End If
                name = Func.ToStr(buffData, 272, 8)
                If name <> "V1.1.0" Then
                    Console.WriteLine("Receive >> version incorrect!")
                    Continue Do
                End If

                Dim mdu As New LanModuleV11(Data.Modules.Count + 1, groupEP.Address.ToString)
                Console.WriteLine("groupEP : IP = " & groupEP.Address.ToString)
                If mdu.FillDataCfg(buffData) = False Then
                    Console.WriteLine("Can't fill data config : IP = " & groupEP.Address.ToString)
                    Continue Do
                End If

                If Data.Modules.Contains(groupEP.Address.ToString) = False Then
                    Data.Modules.Add(mdu, groupEP.Address.ToString())
                End If
            Loop
#End Region '=====[ Search V1.1 ]=====
#Region "Search V1.2"
            tspb1.Value = 2
            Me.Refresh()
            ' The V1.2 request has four extra bytes after the identifier, so the address and size
            ' fields move from offsets 1 and 3 to 5 and 7.
            req = {ILanMduable.enmPID.Read, &H46, &H46, &H46, &H46, 1, 1, 2, 145}

            'broadcast = OUTPUT VALUE
            udpClient.Send(req, req.Length, BroadcastIP, 8888)
            Console.WriteLine("Waiting for broadcast V1.2")
            loopCount = 1
            Do While True
                groupEP = New System.Net.IPEndPoint(System.Net.IPAddress.Any, 8888)

                Dim recv() As Byte = Nothing
                Console.WriteLine("loop = " & loopCount.ToString)
                loopCount += 1
                Try
                    'recv  = INPUT VALUE
                    recv = udpClient.Receive(groupEP)
                Catch ex1 As Exception When Err.Number = 5 'Timeout Elapse
                    Console.WriteLine("Timeout Elapse")
                    Exit Do
                Catch ex2 As Exception
                    MessageBox.Show("Error " & Err.Number.ToString & ": " & ex2.ToString, "Error! Sub StartSearcher - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                ' Nine bytes are needed here because the log reads up to byte 8.
                If recv.Length < 9 Then Continue Do
                Console.WriteLine("Receive >> PID = {0}, ADDRESS = {1}, Size = {2}", _
                                  Func.BytToHex(recv(0)), Func.BytArrToHex(recv, 5, 2, False), Func.BytArrToHex(recv, 7, 2, False))


                ' 9 header bytes plus the 400 bytes of buffData(399) give 409.
                If recv.Length <> 409 Then
                    Console.WriteLine("Receive >> PacketLength incorrect!")
                    Continue Do
                End If

                If recv(0) <> ILanMduable.enmPID.Response Then
                    Console.WriteLine("Receive >> Packet Indentifier isn't Response.")
                    Continue Do

                End If
                Console.WriteLine(recv.Length.ToString)

                If Func.ToUInt16(recv, 5) <> 257 Then
                    Console.WriteLine("Receive >> StartAddress incorrect!")
                    Continue Do
                End If
                If Func.ToUInt16(recv, 7) <> 657 Then
                    Console.WriteLine("Receive >> PacketSize incorrect!")
                    Continue Do
                End If
                Dim buffData() As Byte
                ReDim buffData(399)

                Array.ConstrainedCopy(recv, 9, buffData, 0, buffData.Length)

                ' Unlike the older layouts, the name and version lead the data block, at offsets 0
                ' and 16.
                Dim name As String = Func.ToStr(buffData, 0, 16)

                If name <> "RC33" Then
                    Console.WriteLine("Receive >> Module name incorrect!")
                    Continue Do
                End If

                name = Func.ToStr(buffData, 16, 8)
                ' Any version text containing "V1.1" or "V2" is accepted, so V1.1 modules that
                ' also answer this query can end up as LanModule2 unless the V1.1 phase already
                ' added their IP.
                If Not name.Contains("V1.1") Then
                    If Not name.Contains("V2") Then
                        Console.WriteLine("Receive >> version incorrect!")
                        Continue Do
                    End If
                End If

                Dim mdu As New LanModule2(Data.Modules.Count + 1, groupEP.Address.ToString)
                Console.WriteLine("groupEP : IP = " & groupEP.Address.ToString)
                If mdu.FillDataCfg(buffData) = False Then
                    Console.WriteLine("Can't fill data config : IP = " & groupEP.Address.ToString)
                    Continue Do
                End If
                If Data.Modules.Contains(groupEP.Address.ToString) = False Then

                    Data.Modules.Add(mdu, groupEP.Address.ToString())

                End If
            Loop
#End Region '=====[ Search V1.2 ]=====
            tspb1.Value = 3
            Me.Refresh()
        Catch ex As Exception
            MessageBox.Show("Error " & Err.Number.ToString & ": " & ex.ToString, "Error! Sub StartSearcher - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            ' This runs on every exit path, including the early Returns from the receive loops.
            tspb1.Visible = False
            tspb1.Value = 0
            ShowTssl("Search succeed.")
        End Try
    End Sub
    ''' <summary>
    ''' Tests a TCP port on the loopback address by trying to bind it, and returns text rather than
    ''' a Boolean: "True" if the bind worked (port free), "False" if it is in use, or an error
    ''' message.
    ''' </summary>
    Private Function CheckPortOpen(ByVal PortNumber As String) As String
        Dim ErrMsg As String = "" 'Create a string to hold the error message. 
        Dim TheSocket As Socket
        TheSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        Try
            Dim addr As System.Net.IPAddress = System.Net.IPAddress.Loopback
            ' A non-numeric PortNumber makes Integer.Parse throw, which is not caught here, though
            ' Finally still closes the socket.
            Dim EPhost As New System.Net.IPEndPoint(addr, Integer.Parse(PortNumber)) 'Bind to the port. If it fails, evaluate the reason. 
            TheSocket.Bind(EPhost)
            ErrMsg = "True"
        Catch TheException As SocketException
            ' 10048 is the Winsock address-in-use code; every other socket error is reported with
            ' its code and message.
            If TheException.ErrorCode = 10048 Then
                ErrMsg = "False"
            Else
                ErrMsg = "Error! " & TheException.ErrorCode.ToString & " : " & TheException.Message
            End If
        Finally
            ' Closing releases the test binding at once, so the caller can bind the port itself
            ' afterwards.
            TheSocket.Close()
        End Try 'Retrun the result.
        Return ErrMsg
    End Function
    ''' <summary>Show Time and String to ToolStripStatus label3.text</summary>
    ''' <param name="strDisplay">Line That will be show.</param>
    Public Sub ShowTssl(ByVal strDisplay As String)
        ' Turning the timer off and on again restarts its full interval, so each new message gets
        ' the whole display time.
        tmrClr.Enabled = False
        Me.ToolStripStatusLabel3.Text = strDisplay
        tmrClr.Enabled = True
    End Sub
    ''' <summary>Delay Time</summary>
    ''' <param name="intTimeDelay_mS">Time That will be delay (mS)</param>
    ''' <param name="bolDispOn">Show Time or Not</param>
    Public Sub Delay(ByVal intTimeDelay_mS As Integer, Optional ByVal bolDispOn As Boolean = False)
        ' Blocks the caller while keeping the UI responsive; the wait lasts until
        ' tmrDelayConnect.Tag is set back to "False".
        tmrDelayConnect.Interval = intTimeDelay_mS
        tmrDelayConnect.Tag = "True"
        tmrDelayConnect.Enabled = True
        If bolDispOn Then
            ' The bar counts whole seconds; 2500 ms gives 2.5, which the implicit conversion to
            ' Integer rounds to 2 (banker's rounding).
            tspb1.Maximum = (intTimeDelay_mS / 1000)
            tspb1.Value = 0
            intTmrDispDelayNow = -1
            tspb1.Visible = True
            tmrDispDelay.Enabled = True
        End If
        ' DoEvents pumps messages so the timer ticks can run; this loop's only exit is the Tag
        ' changing to "False".
        Do While tmrDelayConnect.Tag <> "False"
            Application.DoEvents()
        Loop
        tmrDispDelay.Enabled = False
        tspb1.Visible = False
        tspb1.Value = 0
    End Sub
    ''' <summary>Show All Module in List</summary>
    Public Sub ShowList()
        ' Rows are rebuilt from Data.Modules each time, and row index i maps to the 1-based Data(i
        ' + 1).
        dgvMdu.Rows.Clear()
        dgvMdu.RowCount = Data.Modules.Count
        For Each ro As DataGridViewRow In dgvMdu.Rows
            Dim mdu As ILanMduable = Data(ro.Index + 1)
            ro.Cells(dgvMdu.Columns("cModuleName").Index).Value = mdu.Name
            ro.Cells(dgvMdu.Columns("cMacAddress").Index).Value = mdu.MacAddress
            ro.Cells(dgvMdu.Columns("cIPAddress").Index).Value = mdu.KeyIP
        Next
        If (Data.Modules.Count = 0) Then
            spc1.Panel1.Enabled = False
            RefreshDetail(False)
        Else
            ' The earlier selection is restored by matching MAC addresses, since row positions can
            ' change after a new search.
            If (Not (mduSelected Is Nothing)) Then
                For Each ro As DataGridViewRow In dgvMdu.Rows
                    If (mduSelected.MacAddress = ro.Cells(dgvMdu.Columns("cMacAddress").Index).Value) Then
                        ro.Selected = True
                        ' The jump ends the scan at the first matching row; if no row matches,
                        ' nothing is selected but the detail panel is still refreshed.
                        GoTo labelShowList
                    End If
                Next
            Else
                ' With no earlier selection, the first row is chosen, which exists because Count
                ' is not zero here.
                dgvMdu.Rows(0).Selected = True
            End If
labelShowList:
            RefreshDetail(True)
            spc1.Panel1.Enabled = True
        End If
    End Sub

#End Region '=====[ Search Module ]=====    


    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click
        Me.Close()
    End Sub

#End Region '=====[ Method ]=====
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearch.Click
        ' Reuses the menu's search handler, passing Nothing for sender and event arguments.
        tsmiSearch_Click(Nothing, Nothing)
    End Sub
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Console.WriteLine(" {0} : Click." & ControlChars.CrLf, DateTime.Now.ToString("h:mm:ss.fff"))
    End Sub

    Private Function IsAvaliableTag(ByVal xmlDoc As Xml.XmlNode, ByVal strTag As String) As Boolean
        ' The "//" XPath finds the tag at any depth, not only at the root.
        Dim node As Xml.XmlNode = xmlDoc.SelectSingleNode("//" & strTag)
        ' With And, both sides are evaluated, but TypeOf on Nothing is False, so a missing node
        ' gives False without an exception.
        If node IsNot Nothing And TypeOf node Is Xml.XmlElement Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The first tag is searched anywhere with "//", and each later tag is looked up as a child of
    ''' the one before it; the last tag's text is the result. For example ("ZALDEDOR", "Common",
    ''' "Inner") finds ZALDEDOR, then its Common child, then that child's Inner text.
    ''' </summary>
    Private Function ReadTag(ByVal xmlDoc As Xml.XmlDocument, ByVal ParamArray strTags() As String) As String
        Dim strResult As New System.IO.StringWriter
        Dim xn As Xml.XmlNode = xmlDoc.SelectSingleNode("//" & strTags(0))
        If xn IsNot Nothing And TypeOf xn Is Xml.XmlElement Then
            Dim _index As UInt32 = 0
            Dim temp As Xml.XmlNode
            For Each str As String In strTags
                If _index > 0 Then
                    ' A missing intermediate or final element returns Nothing, while a missing
                    ' first tag, or a single tag, returns an empty string.
                    temp = xn.SelectSingleNode(strTags(_index))
                    If temp IsNot Nothing And TypeOf temp Is Xml.XmlElement Then
                        If _index = UBound(strTags) Then
                            strResult.WriteLine(temp.InnerText)
                        Else
                            xn = temp
                        End If
                    Else
                        strResult.Close()
                        Return Nothing
                    End If
                End If
                _index += 1
            Next
        End If
        strResult.Close()
        ' Trim removes the line break added by WriteLine and any padding in the element text.
        Return strResult.ToString.Trim
    End Function

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strPath As String = My.Application.Info.DirectoryPath & "\" + "Initial.cnf"
        Dim xDoc As New System.Xml.XmlDocument
        ' Without a resolver, loading the config fetches no external DTDs or entities.
        xDoc.XmlResolver = Nothing
        Dim bolEnableMac As Boolean = False
        If My.Computer.FileSystem.FileExists(strPath) Then
            Try
                xDoc.Load(strPath)
                If IsAvaliableTag(xDoc, "ZALDEDOR") Then
                    Dim strTemp As String = ""
                    strTemp = ReadTag(xDoc, "ZALDEDOR", "Common", "Inner")
                    ' Only the exact text "ON" enables factory mode; a missing tag gives Nothing,
                    ' which is not equal to "ON".
                    If (strTemp = "ON") Then
                        bolEnableMac = True
                    Else
                        bolEnableMac = False
                    End If
                    strTemp = ReadTag(xDoc, "ZALDEDOR", "Common", "Broadcast")
                    ' In VB, a Nothing string compares equal to "", so a missing Broadcast tag
                    ' keeps the default address.
                    If strTemp <> "" Then BroadcastIP = strTemp
                End If
            Catch ex As Exception
                ' A malformed or unreadable config falls back to normal mode rather than stopping
                ' startup.
                bolEnableMac = False
            End Try

        End If

        If bolEnableMac Then
            btnWrMac.Visible = True
            btnWrSerial.Visible = True
            tsbUsbWrDef.Visible = True
            txtMac1.ReadOnly = False
            txtMac2.ReadOnly = False
            txtMac3.ReadOnly = False
            txtMac4.ReadOnly = False
            txtMac5.ReadOnly = False
            txtMac6.ReadOnly = False
            txtSerial.ReadOnly = False
        Else
            btnWrMac.Visible = False
            btnWrSerial.Visible = False
            tsbUsbWrDef.Visible = False
            txtMac1.ReadOnly = True
            txtMac2.ReadOnly = True
            txtMac3.ReadOnly = True
            txtMac4.ReadOnly = True
            txtMac5.ReadOnly = True
            txtMac6.ReadOnly = True
            txtSerial.ReadOnly = True
        End If

        FactoryMode = bolEnableMac
        ' Without the blank new row, the grid's row count always equals the module count, which
        ' keeps the Data(row + 1) mapping valid.
        dgvMdu.AllowUserToAddRows = False
        Me.Text = ProgramName
        RefreshDetail(False)
        RefreshControl()
        tsbSelCon.SelectedIndex = 1
    End Sub

    Private Sub dgvMdu_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMdu.CellMouseClick
        Console.Write("dgvMdu_CellMouseClick")
        ' A click on the column header gives row -1, which has no module.
        If (e.RowIndex = -1) Then Return
        mduSelected = Data(e.RowIndex + 1)
        RefreshDetail(True)
        If (e.Button = MouseButtons.Right) Then
            ' A right click does not select the row by itself, so it is selected here before the
            ' context menu opens at the cursor.
            dgvMdu.Rows(e.RowIndex).Selected = True
            tsmiCfg.Enabled = True
            tsmiRd.Enabled = True
            tsmiReset.Enabled = True
            tsmiSetDef.Enabled = True
            Me.ctmsMdu.Show(MousePosition)
        End If
    End Sub
End Class
