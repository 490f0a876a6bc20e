' Holds the settings of one network module as a MustInherit base: its addresses, DNS and DHCP
' switches, delimiter framing, connect mode, identity strings, and lists of TCP client, TCP server
' and UDP channel objects. Each setter checks its value. If the value is refused, the setter shows
' a message box titled by the derived class's strErrTitle and keeps the old value. Each address is
' kept as a byte array, paired with a string property that formats or parses the dotted text. The
' array setters store the caller's array itself, while the string setters copy the parsed bytes
' into whatever array is stored at that moment.
Imports System.Net
Imports System.Net.Sockets
Imports System.Globalization
Public MustInherit Class ModuleBaseV1_2
    Sub New()
        m_PrimaryDNSServer = New Byte() {0, 0, 0, 0}
        m_SecondaryDNSServer = New Byte() {0, 0, 0, 0}
        m_IPAddress = New Byte() {0, 0, 0, 0}
        m_DefaultGateway = New Byte() {0, 0, 0, 0}
        m_Netmask = New Byte() {0, 0, 0, 0}
        m_PortCfg = New clsPortCfg
        m_DesIPLow = New Byte() {0, 0, 0, 0}
        m_DesIPUp = New Byte() {0, 0, 0, 0}
        m_MacAddress = New Byte() {0, 0, 0, 0, 0, 0}
        ' Builds four channels of each kind, indexed 0 to 3. Field initializers have already run
        ' at this point, so each channel is given the enable value 1, in a mask of its own: the
        ' enable fields here hold counts, which the channels' bits must not change. The enable
        ' setters below only update the field.
        For i As Byte = 0 To 3
            m_TcpClients.Add(New clsTcpClient(i, New Byte() {m_TcpClientsEnable}))
        Next
        For i As Byte = 0 To 3
            m_TcpServers.Add(New clsTcpServer(i, New Byte() {m_TcpServersEnable}))
        Next
        For i As Byte = 0 To 3
            ' UDP channels get the enable byte itself, not a one-element array as the TCP channels
            ' do.
            m_UdpModes.Add(New clsUdp(i, m_UdpEnable))
        Next
    End Sub
    ''' <summary>
    ''' Counts the channels whose Enable is true, going through the list as it stands now. With the
    ''' four channels the constructor makes, the result runs from 0 to 4.
    ''' </summary>
    Public ReadOnly Property TcpClientEnableNum() As Byte
        Get
            Dim j As Byte = 0
            For Each i As clsTcpClient In m_TcpClients
                If i.Enable Then j += 1
            Next
            Return j
        End Get
    End Property
    ''' <summary>
    ''' The read-only property below returns this same list object. Callers can add, remove or
    ''' change channels; they only can't replace the list.
    ''' </summary>
    Protected m_TcpClients As New List(Of clsTcpClient)
    ReadOnly Property TcpClients() As List(Of clsTcpClient)
        Get
            Return m_TcpClients
        End Get
    End Property

    Protected m_UdpModes As New List(Of clsUdp)
    ReadOnly Property UdpModes() As List(Of clsUdp)
        Get
            Return m_UdpModes
        End Get
    End Property
    Private m_TcpClientsEnable As Byte = 1
    Property TcpClientsEnable() As Byte
        Get
            Return m_TcpClientsEnable
        End Get
        Set(ByVal value As Byte)
            m_TcpClientsEnable = value
        End Set
    End Property
    ''' <summary>
    ''' Any byte is stored here with no range check.
    ''' </summary>
    Private m_UdpEnable As Byte = 1
    Property UdpEnable() As Byte
        Get
            Return m_UdpEnable
        End Get
        Set(ByVal value As Byte)
            m_UdpEnable = value
        End Set
    End Property
    ReadOnly Property TcpServerEnableNum() As Byte
        Get
            Dim j As Byte = 0
            For Each i As clsTcpServer In m_TcpServers
                If i.Enable Then j += 1
            Next
            Return j
        End Get
    End Property
    Protected m_TcpServers As New List(Of clsTcpServer)
    ReadOnly Property TcpServers() As List(Of clsTcpServer)
        Get
            Return m_TcpServers
        End Get
    End Property
    ''' <summary>
    ''' Any byte is stored with no range check. Channels built earlier keep the value they received
    ''' in the constructor.
    ''' </summary>
    Private m_TcpServersEnable As Byte = 1
    Property TcpServersEnable() As Byte
        Get
            Return m_TcpServersEnable
        End Get
        Set(ByVal value As Byte)
            m_TcpServersEnable = value
        End Set
    End Property
    Private m_PrimaryDNSServer As Byte()
    Private m_SecondaryDNSServer As Byte()
    ''' <summary>
    ''' No initializer, so the enum switches here start at their 0 members: Disable,
    ''' UnStripDelimiter, NotUse and PowerUp.
    ''' </summary>
    Private m_EnableDNS As enmEnable
    Private m_EnableUserDNS As enmEnable
    ''' <summary>
    ''' Stays Nothing until Name is set, so the Name getter returns Nothing on a new object.
    ''' </summary>
    Private m_Name As String
    Private m_IPAddress As Byte()
    Private m_DefaultGateway As Byte()
    Private m_Netmask As Byte()
    Private m_EnableDHCP As enmEnable
    Private m_PortCfg As clsPortCfg
    ''' <summary>
    ''' Both start at 0. PacketLength accepts up to 1024 and ForceTransmit takes the full UInt16
    ''' range.
    ''' </summary>
    Private m_PacketLength As UInt16
    Private m_ForceTransmit As UInt16
    Private m_DelimiterHex1 As Byte
    Private m_DelimiterHex2 As Byte
    Private m_StripChar As enmStripChar
    Private m_DelimiterCtrl As enmDelimiterCtrl
    Private m_ConnectAt As enmConnectAt
    Private m_DesIPLow As Byte()
    Private m_DesIPUp As Byte()
    ''' <summary>
    ''' Starts at 1 because the SourceUDPPort setter refuses 0.
    ''' </summary>
    Private m_SourceUDPPort As UInt16 = 1
    Private m_ConnectMode As enmConnectMode = enmConnectMode.UDP
    Private m_MacAddress As Byte()
    ''' <summary>
    ''' These defaults fit the truncation limits their setters apply: 16, 8 and 4 characters.
    ''' </summary>
    Private m_ModuleName As String = "RC33"
    Private m_ModuleVer As String = "_"
    Private m_SerialNumber As String = "0000"
    ''' <summary>
    ''' Every refused value in the setters below shows a message box with this title, so each
    ''' derived class must supply it.
    ''' </summary>
    Public MustOverride ReadOnly Property strErrTitle() As String
    Property SerialNumber() As String
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal value As String)
            ' Keeps only the first four characters. For example, "123456" is stored as "1234".
            If value.Length > 4 Then
                m_SerialNumber = value.Substring(0, 4)
            Else
                m_SerialNumber = value
            End If
        End Set
    End Property
    Property ConnectMode() As enmConnectMode
        Get
            Return m_ConnectMode
        End Get
        Set(ByVal value As enmConnectMode)
            ' The check relies on UDP, TCP_Client and TCP_Server being the consecutive values 1 to
            ' 3. The value 0 is refused, as is anything from 4 up. If the enum gains a member,
            ' this range must change with it.
            If value >= enmConnectMode.UDP And value <= enmConnectMode.TCP_Server Then
                m_ConnectMode = value
            Else
                MessageBox.Show("Error! Property ConnectMode : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Property SourceUDPPort() As UInt16
        Get
            Return m_SourceUDPPort
        End Get
        Set(ByVal value As UInt16)
            ' Only 0 is refused. A refused value keeps the old port.
            If value >= 1 AndAlso value <= 65535 Then
                m_SourceUDPPort = value
            Else
                MessageBox.Show("Error! Property SourceUDPPort : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Property DelimiterHex1() As Byte
        Get
            Return m_DelimiterHex1
        End Get
        Set(ByVal value As Byte)
            If value >= 0 AndAlso value <= 255 Then
                m_DelimiterHex1 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex1 : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Property DelimiterHex2() As Byte
        Get
            Return m_DelimiterHex2
        End Get
        Set(ByVal value As Byte)
            If value >= 0 AndAlso value <= 255 Then
                m_DelimiterHex2 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex2 : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stores the given array itself, not a copy. A later DesIPUp string set writes into that same
    ''' array, so the caller's array changes too.
    ''' </summary>
    Property DesIPUpBytArr() As Byte()
        Get
            Return m_DesIPUp
        End Get
        Set(ByVal value As Byte())
            ' Only exactly four bytes are accepted. A 6-byte array, for example, is refused and
            ' the old address stays.
            If value.Length = 4 Then
                m_DesIPUp = value
            Else
                MessageBox.Show("Error! Property DesIPUpBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property DesIPUp() As String
        Get
            Return m_DesIPUp(0).ToString & "." & m_DesIPUp(1).ToString & "." & m_DesIPUp(2).ToString & "." & m_DesIPUp(3).ToString
        End Get
        Set(ByVal value As String)
            Dim strAry() As String = value.Split(".")
            ' Needs exactly four parts. "10.0.0" gives three and "10.0.0.1." gives five, the last
            ' one empty, so both are refused.
            If strAry.Length <> 4 Then
                MessageBox.Show("Error! Property DesIPUp : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                ' VB declares the upper bound, so this holds four bytes, indexes 0 to 3.
                Dim bytNew(3) As Byte
                For Each st In strAry
                    ' Octets are stored only once all four are read, so a non-numeric part or
                    ' an octet outside 0..255 stops the loop with nothing changed. For example,
                    ' "10.x.1.1" and "10.300.1.1" leave the address as it was.
                    Dim j As Integer
                    If Integer.TryParse(st, j) AndAlso j >= 0 And j <= 255 Then
                        ' The narrowing from Integer to Byte can't overflow, because j was checked
                        ' to be in 0..255 just before.
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property DesIPUp : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                ' Copies into the existing array in place, so any array handed in through
                ' DesIPUpBytArr, or returned by its getter, sees the new octets.
                Array.Copy(bytNew, m_DesIPUp, 4)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same rules as DesIPUpBytArr: exactly four bytes, and the array reference is kept.
    ''' </summary>
    Property DesIPLowBytArr() As Byte()
        Get
            Return m_DesIPLow
        End Get
        Set(ByVal value As Byte())
            If value.Length = 4 Then
                m_DesIPLow = value
            Else
                MessageBox.Show("Error! Property DesIPLowBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property DesIPLow() As String
        Get
            Return m_DesIPLow(0).ToString & "." & m_DesIPLow(1).ToString & "." & m_DesIPLow(2).ToString & "." & m_DesIPLow(3).ToString
        End Get
        Set(ByVal value As String)
            Dim strAry() As String = value.Split(".")
            If strAry.Length <> 4 Then
                MessageBox.Show("Error! Property DesIPLow : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                Dim bytNew(3) As Byte
                For Each st In strAry
                    Dim j As Integer
                    If Integer.TryParse(st, j) AndAlso j >= 0 And j <= 255 Then
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property DesIPLow : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                Array.Copy(bytNew, m_DesIPLow, 4)
            End If
        End Set
    End Property
    Property ModuleVer() As String
        Get
            Return m_ModuleVer
        End Get
        Set(ByVal value As String)
            ' Truncates to eight characters. For example, "ABCDEFGHIJ" becomes "ABCDEFGH".
            If value.Length > 8 Then
                m_ModuleVer = value.Substring(0, 8)
            Else
                m_ModuleVer = value
            End If
        End Set
    End Property
    Property ModuleName() As String
        Get
            Return m_ModuleName
        End Get
        Set(ByVal value As String)
            ' Truncates to 16 characters; shorter text is stored as given.
            If value.Length > 16 Then
                m_ModuleName = value.Substring(0, 16)
            Else
                m_ModuleName = value
            End If
        End Set
    End Property
    Property IPAddressBytArr() As Byte()
        Get
            Return m_IPAddress
        End Get
        Set(ByVal value As Byte())
            ' The module address array, taken by reference. Exactly four bytes are required.
            If value.Length = 4 Then
                m_IPAddress = value
            Else
                MessageBox.Show("Error! Property IPAddressBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property IPAddress() As String
        Get
            Return m_IPAddress(0).ToString & "." & m_IPAddress(1).ToString & "." & m_IPAddress(2).ToString & "." & m_IPAddress(3).ToString
        End Get
        Set(ByVal value As String)
            Dim strAry() As String = value.Split(".")
            If strAry.Length <> 4 Then
                MessageBox.Show("Error! Property IPAddress : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                Dim bytNew(3) As Byte
                For Each st In strAry
                    Dim j As Integer
                    If Integer.TryParse(st, j) AndAlso j >= 0 And j <= 255 Then
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property IPAddress : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                Array.Copy(bytNew, m_IPAddress, 4)
            End If
        End Set
    End Property
    Property MacAddressBytArr() As Byte()
        Get
            Return m_MacAddress
        End Get
        Set(ByVal value As Byte())
            ' A MAC array must have exactly six bytes; four- or eight-byte arrays are refused.
            If value.Length = 6 Then
                m_MacAddress = value
            Else
                MessageBox.Show("Error! Property MacAddressBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property MacAddress() As String
        Get
            ' Passes each of the six bytes through Func.BytToHex and joins the results with ":".
            Return Func.BytToHex(m_MacAddress(0)) & ":" & Func.BytToHex(m_MacAddress(1)) & ":" & Func.BytToHex(m_MacAddress(2)) & ":" & Func.BytToHex(m_MacAddress(3)) & ":" & Func.BytToHex(m_MacAddress(4)) & ":" & Func.BytToHex(m_MacAddress(5))
        End Get
        Set(ByVal value As String)
            ' Splits on ":" and takes exactly six hex parts, as the getter gives them. A part
            ' that isn't hex from 00 to FF stops with nothing stored, as in IPAddress.
            Dim strAry() As String = value.Split(":")
            If strAry.Length <> 6 Then
                MessageBox.Show("Error! Property MacAddress : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                Dim bytNew(5) As Byte
                For Each st In strAry
                    Dim j As Integer
                    ' HexNumber reads each part as hexadecimal: "1A" gives 26, "ff" gives 255,
                    ' while "100" gives 256 and is refused. A "0x" prefix is not accepted under
                    ' this style.
                    If Integer.TryParse(st, Globalization.NumberStyles.HexNumber, Nothing, j) AndAlso j >= 0 And j <= 255 Then
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property MacAddress : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                ' Writes six bytes into the existing MAC array in place, like the address setters.
                Array.Copy(bytNew, m_MacAddress, 6)
            End If
        End Set
    End Property
    Property PacketLength() As UInt16
        Get
            Return m_PacketLength
        End Get
        Set(ByVal value As UInt16)
            ' The upper limit is 1024. For example, 1500 is refused and the old length stays.
            If value >= 0 AndAlso value <= 1024 Then
                m_PacketLength = value
            Else
                MessageBox.Show("Error! Property PacketLength : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Property ForceTransmit() As UInt16
        Get
            Return m_ForceTransmit
        End Get
        Set(ByVal value As UInt16)
            If value >= 0 AndAlso value <= 65535 Then
                m_ForceTransmit = value
            Else
                MessageBox.Show("Error! Property ForceTransmit : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stores any object, Nothing included, with no check, replacing the instance made in the
    ''' constructor.
    ''' </summary>
    Property PortCfg() As clsPortCfg
        Get
            Return m_PortCfg
        End Get
        Set(ByVal value As clsPortCfg)
            m_PortCfg = value
        End Set
    End Property
    Property StripChar() As enmStripChar
        Get
            Return m_StripChar
        End Get
        Set(ByVal value As enmStripChar)
            ' Compares the enum's underlying byte. Only UnStripDelimiter (0) and StripDelimiter
            ' (1) pass.
            If value >= 0 And value <= 1 Then
                m_StripChar = value
            Else
                MessageBox.Show("Error! Property StripChar : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property DelimiterCtrl() As enmDelimiterCtrl
        Get
            Return m_DelimiterCtrl
        End Get
        Set(ByVal value As enmDelimiterCtrl)
            ' Accepts 0 to 2, matching NotUse, Delimiter1 and Delimiter1_2. A 3 is refused and the
            ' field keeps its value.
            If value >= 0 And value <= 2 Then
                m_DelimiterCtrl = value
            Else
                MessageBox.Show("Error! Property DelimiterCtrl : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property

    Property EnableUserDNS() As enmEnable
        Get
            Return m_EnableUserDNS
        End Get
        Set(ByVal value As enmEnable)
            ' Each enmEnable switch (EnableUserDNS, EnableDNS, EnableDHCP) takes only 0 or 1, the
            ' two members of enmEnable.
            If value >= 0 And value <= 1 Then
                m_EnableUserDNS = value
            Else
                MessageBox.Show("Error! Property EnableUserDNS : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property EnableDNS() As enmEnable
        Get
            Return m_EnableDNS
        End Get
        Set(ByVal value As enmEnable)
            If value >= 0 And value <= 1 Then
                m_EnableDNS = value
            Else
                MessageBox.Show("Error! Property EnableDNS : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property EnableDHCP() As enmEnable
        Get
            Return m_EnableDHCP
        End Get
        Set(ByVal value As enmEnable)
            If value >= 0 And value <= 1 Then
                m_EnableDHCP = value
            Else
                MessageBox.Show("Error! Property EnableDHCP : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property ConnectAt() As enmConnectAt
        Get
            Return m_ConnectAt
        End Get
        Set(ByVal value As enmConnectAt)
            ' Only PowerUp (0) and DataArrival (1) are accepted.
            If value >= 0 And value <= 1 Then
                m_ConnectAt = value
            Else
                MessageBox.Show("Error! Property ConnectAt : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property DefaultGatewayBytArr() As Byte()
        Get
            Return m_DefaultGateway
        End Get
        Set(ByVal value As Byte())
            ' Exactly four bytes, stored by reference as for the other address arrays.
            If value.Length = 4 Then
                m_DefaultGateway = value
            Else
                MessageBox.Show("Error! Property DefaultGatewayBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property DefaultGateway() As String
        Get
            Return m_DefaultGateway(0).ToString & "." & m_DefaultGateway(1).ToString & "." & m_DefaultGateway(2).ToString & "." & m_DefaultGateway(3).ToString
        End Get
        Set(ByVal value As String)
            ' The gateway parses like IPAddress: four decimal parts, each 0 to 255, all checked
            ' before any is stored.
            Dim strAry() As String = value.Split(".")
            If strAry.Length <> 4 Then
                MessageBox.Show("Error! Property DefaultGateway : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                Dim bytNew(3) As Byte
                For Each st In strAry
                    Dim j As Integer
                    If Integer.TryParse(st, j) AndAlso j >= 0 And j <= 255 Then
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property DefaultGateway : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                Array.Copy(bytNew, m_DefaultGateway, 4)
            End If
        End Set
    End Property
    Property SecondaryDNSServerBytArr() As Byte()
        Get
            Return m_SecondaryDNSServer
        End Get
        Set(ByVal value As Byte())
            ' Stored by reference. Exactly four bytes are required.
            If value.Length = 4 Then
                m_SecondaryDNSServer = value
            Else
                MessageBox.Show("Error! Property SecondaryDNSServerBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property SecondaryDNSServer() As String
        Get
            Return m_SecondaryDNSServer(0).ToString & "." & m_SecondaryDNSServer(1).ToString & "." & m_SecondaryDNSServer(2).ToString & "." & m_SecondaryDNSServer(3).ToString
        End Get
        Set(ByVal value As String)
            ' Same four-part decimal parsing as the other addresses. A refused part leaves all
            ' four octets unchanged.
            Dim strAry() As String = value.Split(".")
            If strAry.Length <> 4 Then
                MessageBox.Show("Error! Property SecondaryDNSServer : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                Dim bytNew(3) As Byte
                For Each st In strAry
                    Dim j As Integer
                    If Integer.TryParse(st, j) AndAlso j >= 0 And j <= 255 Then
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property SecondaryDNSServer : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                Array.Copy(bytNew, m_SecondaryDNSServer, 4)
            End If
        End Set
    End Property
    Property PrimaryDNSServerBytArr() As Byte()
        Get
            Return m_PrimaryDNSServer
        End Get
        Set(ByVal value As Byte())
            ' Exactly four bytes, kept by reference like the other address arrays.
            If value.Length = 4 Then
                m_PrimaryDNSServer = value
            Else
                MessageBox.Show("Error! Property PrimaryDNSServerBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property PrimaryDNSServer() As String
        Get
            Return m_PrimaryDNSServer(0).ToString & "." & m_PrimaryDNSServer(1).ToString & "." & m_PrimaryDNSServer(2).ToString & "." & m_PrimaryDNSServer(3).ToString
        End Get
        Set(ByVal value As String)
            Dim strAry() As String = value.Split(".")
            If strAry.Length <> 4 Then
                MessageBox.Show("Error! Property PrimaryDNSServer : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                Dim bytNew(3) As Byte
                For Each st In strAry
                    Dim j As Integer
                    If Integer.TryParse(st, j) AndAlso j >= 0 And j <= 255 Then
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property PrimaryDNSServer : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                Array.Copy(bytNew, m_PrimaryDNSServer, 4)
            End If
        End Set
    End Property
    Property NetmaskBytArr() As Byte()
        Get
            Return m_Netmask
        End Get
        Set(ByVal value As Byte())
            ' Exactly four bytes, kept by reference.
            If value.Length = 4 Then
                m_Netmask = value
            Else
                MessageBox.Show("Error! Property NetmaskBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
        End Set
    End Property
    Property Netmask() As String
        Get
            Return m_Netmask(0).ToString & "." & m_Netmask(1).ToString & "." & m_Netmask(2).ToString & "." & m_Netmask(3).ToString
        End Get
        Set(ByVal value As String)
            Dim strAry() As String = value.Split(".")
            If strAry.Length <> 4 Then
                MessageBox.Show("Error! Property Netmask : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            Else
                Dim i = 0
                Dim bytNew(3) As Byte
                For Each st In strAry
                    Dim j As Integer
                    If Integer.TryParse(st, j) AndAlso j >= 0 And j <= 255 Then
                        bytNew(i) = j
                    Else
                        MessageBox.Show("Error! Property Netmask : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                        Exit Property
                    End If
                    i += 1
                Next
                Array.Copy(bytNew, m_Netmask, 4)
            End If
        End Set
    End Property
    Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            ' Truncates to 16 characters, the same limit as ModuleName.
            If value.Length > 16 Then
                m_Name = value.Substring(0, 16)
            Else
                m_Name = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The setters' 0..1 checks match these two values.
    ''' </summary>
    Public Enum enmEnable As Byte
        Disable = 0
        Enable = 1
    End Enum
    Public Enum enmStripChar As Byte
        UnStripDelimiter = 0
        StripDelimiter = 1
    End Enum
    Public Enum enmDelimiterCtrl As Byte
        NotUse = 0
        Delimiter1 = 1
        Delimiter1_2 = 2
    End Enum
    Public Enum enmConnectAt As Byte
        PowerUp = 0
        DataArrival = 1
    End Enum
    ''' <summary>
    ''' Starts at 1, unlike the other enums here, which start at 0. ConnectMode's check and its
    ''' default of UDP rest on these values.
    ''' </summary>
    Public Enum enmConnectMode As Byte
        UDP = 1
        TCP_Client = 2
        TCP_Server = 3
    End Enum
End Class
