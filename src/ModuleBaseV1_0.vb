''' <summary>
''' Holds one network module's settings: its addresses, UDP ports, delimiter and connection options,
''' and lists of TCP client and server entries. Subclasses supply strErrTitle, the caption of every
''' error box. Each address is stored as a byte array and has a second property that shows and
''' accepts it as dotted or colon-separated text. Setters never throw on bad input. They show a
''' modal MessageBox and keep the previous value, so callers can't tell from the call itself whether
''' a value was taken. The constructor puts one entry in each TCP list and hands it the matching
''' enable storage.
''' </summary>
Public MustInherit Class ModuleBaseV1_0

    ''' <summary>
    ''' These Byte-backed enums have consecutive values, which lets each matching setter below check
    ''' them with one lower and one upper bound. A value cast from outside that span, such as
    ''' CType(4, enmConnectMode), is refused with a message box.
    ''' </summary>
    Public Enum enmEnable As Byte
        Disable = &H0
        Enable = &H1
    End Enum
    Public Enum enmConnectMode As Byte
        UDP = 1
        TCP_Client = 2
        TCP_Server = 3
    End Enum
    Public Enum enmConnectAt As Byte
        PowerUp = 0
        DataArrival = 1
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

    ''' <summary>
    ''' This is read only when a setter refuses a value, as the caption of the box it shows, so
    ''' every subclass must return a usable string.
    ''' </summary>
    Public MustOverride ReadOnly Property strErrTitle() As String
    Protected m_TcpClients As New List(Of clsTcpClient) 'TcpClients
    ''' <summary>
    ''' The enable byte lives in a one-element array rather than a plain Byte, so the same storage
    ''' can be handed to the entry built in New and read or written through TcpClientsEnable.
    ''' </summary>
    Private m_TcpClientsEnable As Byte() = {1} 'm_TcpClients(0).Enable
    'Tcp servers
    Protected m_TcpServers As New List(Of clsTcpServer) 'TcpServers
    Private m_TcpServersEnable As Byte() = {1} 'TcpServers[0].Enable = 1

    ''' <summary>
    ''' Counts the entries whose Enable tests true, so any nonzero value counts. The counter is a
    ''' Byte with VB's default overflow checking, so a 256th enabled entry would raise
    ''' OverflowException.
    ''' </summary>
    Public ReadOnly Property TcpClientEnableNum As Byte
        Get
            Dim num As Byte = 0
            For Each itm In m_TcpClients
                If itm.Enable Then
                    num += 1
                End If
            Next
            Return num
        End Get
    End Property
    ''' <summary>
    ''' Returns the live list, not a copy, so entries a caller adds or removes change what
    ''' TcpClientEnableNum counts.
    ''' </summary>
    Public ReadOnly Property TcpClients() As List(Of clsTcpClient)
        Get
            Return m_TcpClients
        End Get
    End Property
    ''' <summary>
    ''' The entry created in the constructor shares this byte, so setting it changes what the entry's
    ''' Enable reads, and the entry's Enable setter changes it.
    ''' </summary>
    Public Property TcpClientsEnable() As Byte
        Get
            Return m_TcpClientsEnable(0)
        End Get
        Set(ByVal Value As Byte)
            m_TcpClientsEnable(0) = Value
        End Set
    End Property
    ''' <summary>
    ''' Counts the server entries in the same way as TcpClientEnableNum, with the same Byte counter
    ''' limit.
    ''' </summary>
    Public ReadOnly Property TcpServerEnableNum As Byte
        Get
            Dim num As Byte = 0
            For Each itm In m_TcpServers
                If itm.Enable Then
                    num += 1
                End If
            Next
            Return num
        End Get
    End Property
    ''' <summary>
    ''' Returns the live server list, like TcpClients.
    ''' </summary>
    Public ReadOnly Property TcpServers() As List(Of clsTcpServer)
        Get
            Return m_TcpServers
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes the single byte in m_TcpServersEnable, the storage handed to the first
    ''' server entry in New.
    ''' </summary>
    Public Property TcpServersEnable() As Byte
        Get
            Return m_TcpServersEnable(0)
        End Get
        Set(ByVal Value As Byte)
            m_TcpServersEnable(0) = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays "0000" until assigned. The setter keeps at most four characters.
    ''' </summary>
    Private m_SerialNumber As String = "0000"
    Public Property SerialNumber() As String
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal Value As String)
            ' Longer input is cut, not refused: "ABCDEF" is stored as "ABCD". Assigning Nothing
            ' throws on Value.Length.
            If Value.Length > 4 Then
                m_SerialNumber = Value.Substring(0, 4)
            Else
                m_SerialNumber = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The module starts in UDP mode until ConnectMode is set.
    ''' </summary>
    Private m_ConnectMode As enmConnectMode = enmConnectMode.UDP
    Public Property ConnectMode() As enmConnectMode
        Get
            Return m_ConnectMode
        End Get
        Set(ByVal Value As enmConnectMode)
            ' Only 1 to 3 are accepted. CType(0, enmConnectMode) shows the box and leaves the
            ' current mode in place.
            If (Value >= enmConnectMode.UDP And Value <= enmConnectMode.TCP_Server) Then
                m_ConnectMode = Value
            Else
                MessageBox.Show("Error! Property ConnectMode : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts at 1, the lowest value the setter allows.
    ''' </summary>
    Private m_DestUDPPort As UInt16 = 1
    Public Property DestUDPPort() As UInt16
        Get
            Return m_DestUDPPort
        End Get
        Set(ByVal Value As UInt16)
            ' A UInt16 can't exceed 65535, so 0 is the only value this test refuses.
            If (Value >= 1 And Value <= 65535) Then
                m_DestUDPPort = Value
            Else
                MessageBox.Show("Error! Property DestUDPPort : Value Out Of Range = " + Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Private m_SourceUDPPort As UInt16 = 1
    Public Property SourceUDPPort() As UInt16
        Get
            Return m_SourceUDPPort
        End Get
        Set(ByVal Value As UInt16)
            ' As with DestUDPPort, only 0 is refused here.
            If (Value >= 1 And Value <= 65535) Then
                m_SourceUDPPort = Value
            Else
                MessageBox.Show("Error! Property SourceUDPPort : Value Out Of Range = " + Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Private m_DelimiterHex1 As Byte
    Public Property DelimiterHex1() As Byte
        Get
            Return m_DelimiterHex1
        End Get
        Set(ByVal Value As Byte)
            If (Value >= 0 And Value <= 255) Then
                m_DelimiterHex1 = Value
            Else
                MessageBox.Show("Error! Property DelimiterHex1 : Value Out Of Range = " + Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Private m_DelimiterHex2 As Byte
    Public Property DelimiterHex2() As Byte
        Get
            Return m_DelimiterHex2
        End Get
        Set(ByVal Value As Byte)
            If (Value >= 0 And Value <= 255) Then
                m_DelimiterHex2 = Value
            Else
                MessageBox.Show("Error! Property DelimiterHex2 : Value Out Of Range = " + Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The address setters keep this array at exactly four bytes, so the getters can index 0 to 3
    ''' without checks.
    ''' </summary>
    Private m_DesIPUp() As Byte = {0, 0, 0, 0} ' Mặc định 0.0.0.0 (ko biết)
    ''' <summary>
    ''' The getter hands out the stored array itself, so writing into it changes the address. The
    ''' setter keeps the caller's array without copying it, so the caller's later writes show
    ''' through too. A Nothing argument throws on Value.Length.
    ''' </summary>
    Public Property DesIPUpBytArr() As Byte()
        Get
            Return m_DesIPUp
        End Get
        Set(ByVal Value() As Byte)
            If Value.Length = 4 Then
                m_DesIPUp = Value
            Else
                MessageBox.Show("Error! Property DesIPUpBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Public Property DesIPUp() As String
        Get
            Return m_DesIPUp(0).ToString + "." + m_DesIPUp(1).ToString + "." + _
                 m_DesIPUp(2).ToString + "." + m_DesIPUp(3).ToString
        End Get
        Set(ByVal Value As String)
            ' Splits on dots and, once all four parts are read, writes them into the existing
            ' array in order.
            Dim Result As String() = Value.Split(CChar("."))
            ' Any other number of parts is refused before any octet is written, so "1.2.3.4.5"
            ' and "10.1" leave the address untouched.
            If Result.Length <> 4 Then
                MessageBox.Show("Error! Property DesIPUp : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim Parsed(3) As Byte
            For Each item As String In Result
                ' A part that isn't a number from 0 to 255 stops the loop with a message before
                ' any octet is written: "10.x.3.4" and "10.300.3.4" keep the old address.
                If Int32.TryParse(item, j) AndAlso (j >= 0 And j <= 255) Then
                    Parsed(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property DesIPUp : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Copies into the existing array instead of replacing it. An array already obtained
            ' from DesIPUpBytArr therefore sees the new octets, unlike an assignment through the
            ' byte-array setter.
            Array.Copy(Parsed, m_DesIPUp, 4)
        End Set
    End Property

    Private m_DesIPLow() As Byte = {0, 0, 0, 0} ' Mặc định 0.0.0.0 (ko biết)
    ''' <summary>
    ''' Works like DesIPUpBytArr: the getter shares the stored array and the setter keeps the
    ''' caller's array, provided it has four elements.
    ''' </summary>
    Public Property DesIPLowBytArr() As Byte()
        Get
            Return m_DesIPLow
        End Get
        Set(ByVal Value() As Byte)
            If Value.Length = 4 Then
                m_DesIPLow = Value
            Else
                MessageBox.Show("Error! Property DesIPLowBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same parsing rules as DesIPUp: four dotted parts, written all together or not at all.
    ''' </summary>
    Public Property DesIPLow() As String
        Get
            Return m_DesIPLow(0).ToString + "." + m_DesIPLow(1).ToString + "." + _
                m_DesIPLow(2).ToString + "." + m_DesIPLow(3).ToString
        End Get
        Set(ByVal Value As String)
            Dim Result As String() = Value.Split(CChar("."))
            If Result.Length <> 4 Then
                MessageBox.Show("Error! Property DesIPLow : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim Parsed(3) As Byte
            For Each item As String In Result
                If Int32.TryParse(item, j) AndAlso (j >= 0 And j <= 255) Then
                    Parsed(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property DesIPLow : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Like DesIPUp, this overwrites the existing array in place, so earlier references to
            ' it see the change.
            Array.Copy(Parsed, m_DesIPLow, 4)
        End Set
    End Property

    ''' <summary>
    ''' Starts at 0.0.0.0. Both setters below keep it at four bytes.
    ''' </summary>
    Private m_SourceIPLow() As Byte = {0, 0, 0, 0} ' Mặc định 0.0.0.0 (ko biết)
    ''' <summary>
    ''' The getter returns the stored array. The setter keeps a four-element array by reference and
    ''' refuses other lengths with a message.
    ''' </summary>
    Public Property SourceIPLowBytArr() As Byte()
        Get
            Return m_SourceIPLow
        End Get
        Set(ByVal Value() As Byte)
            If Value.Length = 4 Then
                m_SourceIPLow = Value
            Else
                MessageBox.Show("Error! Property SourceIPLowBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Public Property SourceIPLow() As String
        Get
            Return m_SourceIPLow(0).ToString + "." + m_SourceIPLow(1).ToString + "." + _
                m_SourceIPLow(2).ToString + "." + m_SourceIPLow(3).ToString
        End Get
        Set(ByVal Value As String)
            ' "1..2.3" still splits into four parts, but the empty part then fails TryParse, so
            ' the address stays as it was.
            Dim Result As String() = Value.Split(CChar("."))
            If Result.Length <> 4 Then
                MessageBox.Show("Error! Property SourceIPLow : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim Parsed(3) As Byte
            For Each item As String In Result
                ' TryParse's default style accepts surrounding spaces and a leading sign, so " 7"
                ' and "+7" both give 7. "-1" parses but fails the range test.
                If Int32.TryParse(item, j) AndAlso (j >= 0 And j <= 255) Then
                    Parsed(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property SourceIPLow : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Runs only after all four parts have passed, so a refused string never leaves a
            ' half-written address.
            Array.Copy(Parsed, m_SourceIPLow, 4)
        End Set
    End Property

    Private m_SourceIPUp() As Byte = {0, 0, 0, 0} ' Mặc định 0.0.0.0 (ko biết)
    Public Property SourceIPUpBytArr() As Byte()
        Get
            Return m_SourceIPUp
        End Get
        Set(ByVal Value() As Byte)
            If Value.Length = 4 Then
                m_SourceIPUp = Value
            Else
                MessageBox.Show("Error! Property SourceIPUpBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Public Property SourceIPUp() As String
        Get
            Return m_SourceIPUp(0).ToString + "." + m_SourceIPUp(1).ToString + "." + _
                m_SourceIPUp(2).ToString + "." + m_SourceIPUp(3).ToString
        End Get
        Set(ByVal Value As String)
            Dim Result As String() = Value.Split(CChar("."))
            If Result.Length <> 4 Then
                MessageBox.Show("Error! Property SourceIPUp : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim Parsed(3) As Byte
            For Each item As String In Result
                If Int32.TryParse(item, j) AndAlso (j >= 0 And j <= 255) Then
                    Parsed(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property SourceIPUp : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Fills the existing array in place, so references taken earlier from SourceIPUpBytArr
            ' see the new octets.
            Array.Copy(Parsed, m_SourceIPUp, 4)
        End Set
    End Property

    ''' <summary>
    ''' Starts as "_". The setter keeps at most eight characters.
    ''' </summary>
    Private m_ModuleVer As String = "_"
    Public Property ModuleVer() As String
        Get
            Return m_ModuleVer
        End Get
        Set(ByVal Value As String)
            ' A longer value is cut to its first eight characters rather than refused.
            If Value.Length > 8 Then
                m_ModuleVer = Value.Substring(0, 8)
            Else
                m_ModuleVer = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts as "RC33". The setter keeps at most sixteen characters.
    ''' </summary>
    Private m_ModuleName As String = "RC33"
    Public Property ModuleName() As String
        Get
            Return m_ModuleName
        End Get
        Set(ByVal Value As String)
            ' "ABCDEFGHIJKLMNOPQR" is stored as "ABCDEFGHIJKLMNOP". Nothing throws on
            ' Value.Length.
            If Value.Length > 16 Then
                m_ModuleName = Value.Substring(0, 16)
            Else
                m_ModuleName = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds the module's own address, kept at four bytes by both setters.
    ''' </summary>
    Private m_IPAddress() As Byte = {0, 0, 0, 0} ' Mặc định 0.0.0.0 (ko biết)
    Public Property IPAddressBytArr() As Byte()
        Get
            Return m_IPAddress
        End Get
        Set(ByVal Value() As Byte)
            ' Stores the caller's array itself, so later writes by the caller change the address.
            ' Three- or five-element arrays are refused.
            If Value.Length = 4 Then
                m_IPAddress = Value
            Else
                MessageBox.Show("Error! Property IPAddressBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same parsing rules as DesIPUp: "192.168" is refused and the current address kept.
    ''' </summary>
    Public Property IPAddress() As String
        Get
            Return m_IPAddress(0).ToString + "." + m_IPAddress(1).ToString + "." + _
                m_IPAddress(2).ToString + "." + m_IPAddress(3).ToString
        End Get
        Set(ByVal Value As String)
            Dim Result As String() = Value.Split(CChar("."))
            If Result.Length <> 4 Then
                MessageBox.Show("Error! Property IPAddress : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim Parsed(3) As Byte
            For Each item As String In Result
                If Int32.TryParse(item, j) AndAlso (j >= 0 And j <= 255) Then
                    Parsed(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property IPAddress : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Overwrites the existing four bytes in place, so earlier references to the array
            ' follow the new address.
            Array.Copy(Parsed, m_IPAddress, 4)
        End Set
    End Property

    ''' <summary>
    ''' Six bytes, kept at that length by both setters, which the getter relies on when indexing 0
    ''' to 5.
    ''' </summary>
    Private m_MacAddress() As Byte = {0, 0, 0, 0, 0, 0}
    Public Property MacAddressBytArr() As Byte()
        Get
            Return m_MacAddress
        End Get
        Set(ByVal Value() As Byte)
            ' Only six-element arrays are kept, and they are kept by reference, as with the
            ' address arrays.
            If Value.Length = 6 Then
                m_MacAddress = Value
            Else
                MessageBox.Show("Error! Property MacAddressBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The getter joins six bytes, each formatted by Func.BytToHex, with colons. The setter splits
    ''' on colons and takes exactly six hex parts, as the getter gives them, written all together
    ''' or not at all like the dotted address setters.
    ''' </summary>
    Public Property MacAddress() As String
        Get
            Return (Func.BytToHex(m_MacAddress(0)) + ":" + Func.BytToHex(m_MacAddress(1)) + ":" + _
                   Func.BytToHex(m_MacAddress(2)) + ":" + Func.BytToHex(m_MacAddress(3)) + ":" + _
                   Func.BytToHex(m_MacAddress(4)) + ":" + Func.BytToHex(m_MacAddress(5)))
        End Get
        Set(ByVal Value As String)
            Dim Result As String() = Value.Split(CChar(":"))
            ' Any other number of parts is refused before any byte is written.
            If Result.Length <> 6 Then
                MessageBox.Show("Error! Property MacAddress : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim ParsedMac(5) As Byte
            For Each item As String In Result
                ' HexNumber reads each part as hex without a prefix: "0a" and "0A" give 10, "0x1A"
                ' fails to parse, and "1FF" parses to 511 and fails the upper bound. "FFFFFFFF"
                ' parses to -1, which the j >= 0 test refuses.
                If Int32.TryParse(item, Globalization.NumberStyles.HexNumber, Nothing, j) AndAlso (j >= 0 And j <= 255) Then
                    ParsedMac(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property MacAddress : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Reached only after all six parts have passed, and it writes into the existing array,
            ' so a refused string leaves every byte unchanged.
            Array.Copy(ParsedMac, m_MacAddress, 6)
        End Set
    End Property

    ''' <summary>
    ''' Has no initializer, so it starts at 0.
    ''' </summary>
    Private m_PacketLength As UInt16 ' = Mod ForceTransmit
    Public Property PacketLength() As UInt16
        Get
            Return m_PacketLength
        End Get
        Set(ByVal Value As UInt16)
            ' Every UInt16 passes this test, so any value, including 0, is stored and no message
            ' is shown.
            If (Value >= 0 And Value <= 65535) Then
                m_PacketLength = Value
            Else
                MessageBox.Show("Error! Property PacketLength : Value Out Of Range = " + Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts at 0, like PacketLength.
    ''' </summary>
    Private m_ForceTransmit As UInt16 ' = Mod PacketLength
    Public Property ForceTransmit() As UInt16
        Get
            Return m_ForceTransmit
        End Get
        Set(ByVal Value As UInt16)
            ' As with PacketLength, the whole UInt16 range is accepted.
            If (Value >= 0 And Value <= 65535) Then
                m_ForceTransmit = Value
            Else
                MessageBox.Show("Error! Property ForceTransmit : Value Out Of Range = " + Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Created with the instance, so PortCfg isn't Nothing until a caller assigns Nothing. The
    ''' setter takes any value without checking it.
    ''' </summary>
    Private m_PortCfg As New clsPortCfg
    Public Property PortCfg() As clsPortCfg
        Get
            Return m_PortCfg
        End Get
        Set(ByVal Value As clsPortCfg)
            m_PortCfg = Value
        End Set
    End Property

    '2.13 = StripChar ' = Mod DelimiterCtrl
    Private m_StripChar As enmStripChar
    Public Property StripChar() As enmStripChar
        Get
            Return m_StripChar
        End Get
        Set(ByVal Value As enmStripChar)
            ' Only 0 and 1 are stored. CType(2, enmStripChar) shows the box and keeps the old
            ' setting.
            If (Value >= enmStripChar.UnStripDelimiter And Value <= enmStripChar.StripDelimiter) Then
                m_StripChar = Value
            Else
                MessageBox.Show("Error! Property StripChar : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    '2.14 = DelimiterCtrl
    Private m_DelimiterCtrl As enmDelimiterCtrl
    Public Property DelimiterCtrl() As enmDelimiterCtrl
        Get
            Return m_DelimiterCtrl
        End Get
        Set(ByVal Value As enmDelimiterCtrl)
            ' Accepts 0 to 2. CType(3, enmDelimiterCtrl) is refused with a message.
            If (Value >= enmDelimiterCtrl.NotUse And Value <= enmDelimiterCtrl.Delimiter1_2) Then
                m_DelimiterCtrl = Value
            Else
                MessageBox.Show("Error! Property DelimiterCtrl : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Private m_EnableDHCP As enmEnable
    Public Property EnableDHCP() As enmEnable
        Get
            Return m_EnableDHCP
        End Get
        Set(ByVal Value As enmEnable)
            ' Only Disable (0) and Enable (1) pass. Any other byte cast to enmEnable keeps the
            ' previous setting.
            If (Value >= enmEnable.Disable And Value <= enmEnable.Enable) Then
                m_EnableDHCP = Value
            Else
                MessageBox.Show("Error! Property EnableDHCP : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Private m_ConnectAt As enmConnectAt
    Public Property ConnectAt() As enmConnectAt
        Get
            Return m_ConnectAt
        End Get
        Set(ByVal Value As enmConnectAt)
            ' Accepts PowerUp (0) or DataArrival (1). Other cast values are refused.
            If (Value >= enmConnectAt.PowerUp And Value <= enmConnectAt.DataArrival) Then
                m_ConnectAt = Value
            Else
                MessageBox.Show("Error! Property ConnectAt : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts at 0.0.0.0. Both setters below keep it at four bytes.
    ''' </summary>
    Private m_DefaultGateway() As Byte = {0, 0, 0, 0} ' Mặc định 0.0.0.0 (ko biết)
    ''' <summary>
    ''' The getter returns the stored array. The setter keeps a four-element array by reference and
    ''' refuses any other length.
    ''' </summary>
    Public Property DefaultGatewayBytArr() As Byte()
        Get
            Return m_DefaultGateway
        End Get
        Set(ByVal Value() As Byte)
            If Value.Length = 4 Then
                m_DefaultGateway = Value
            Else
                MessageBox.Show("Error! Property DefaultGatewayBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Public Property DefaultGateway() As String
        Get
            Return m_DefaultGateway(0).ToString + "." + m_DefaultGateway(1).ToString + "." + _
                m_DefaultGateway(2).ToString + "." + m_DefaultGateway(3).ToString
        End Get
        Set(ByVal Value As String)
            Dim Result As String() = Value.Split(CChar("."))
            If Result.Length <> 4 Then
                MessageBox.Show("Error! Property DefaultGateway : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim Parsed(3) As Byte
            For Each item As String In Result
                ' A part such as "1a" or "" fails TryParse and stops the setter with the current
                ' gateway intact.
                If Int32.TryParse(item, j) AndAlso (j >= 0 And j <= 255) Then
                    Parsed(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property DefaultGateway : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Writes the checked bytes into the existing array, so earlier references to it see
            ' the new gateway.
            Array.Copy(Parsed, m_DefaultGateway, 4)
        End Set
    End Property

    Private m_Netmask() As Byte = {0, 0, 0, 0} ' Mặc định 0.0.0.0 (ko biết)
    ''' <summary>
    ''' Shares the stored array both ways: the getter returns it, and the setter keeps the caller's
    ''' four-element array without copying it.
    ''' </summary>
    Public Property NetmaskBytArr() As Byte()
        Get
            Return m_Netmask
        End Get
        Set(ByVal Value() As Byte)
            If Value.Length = 4 Then
                m_Netmask = Value
            Else
                MessageBox.Show("Error! Property NetmaskBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Public Property Netmask() As String
        Get
            Return m_Netmask(0).ToString + "." + m_Netmask(1).ToString + "." + _
                m_Netmask(2).ToString + "." + m_Netmask(3).ToString
        End Get
        Set(ByVal Value As String)
            Dim Result As String() = Value.Split(CChar("."))
            If Result.Length <> 4 Then
                MessageBox.Show("Error! Property Netmask : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            Dim i As Int32 = 0, j As Int32
            Dim Parsed(3) As Byte
            For Each item As String In Result
                ' Each part must parse as a decimal number from 0 to 255. The first failing part
                ' ends the setter before anything is written.
                If Int32.TryParse(item, j) AndAlso (j >= 0 And j <= 255) Then
                    Parsed(i) = CByte(j)
                Else
                    MessageBox.Show("Error! Property Netmask : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Return
                End If
                i += 1
            Next
            ' Copies in place, so callers holding the array from NetmaskBytArr see the new mask.
            Array.Copy(Parsed, m_Netmask, 4)
        End Set
    End Property

    ''' <summary>
    ''' Has no initializer, so Name returns Nothing until it is assigned.
    ''' </summary>
    Private m_Name As String
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            ' Keeps at most sixteen characters, cutting longer input rather than refusing it.
            If Value.Length > 16 Then
                m_Name = Value.Substring(0, 16)
            Else
                m_Name = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field initializers run after MyBase.New and before the Add calls, so both lists and both
    ''' one-element enable arrays already exist here. Each list leaves New holding exactly one
    ''' entry, created with index 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The entry is given the enable array itself rather than the byte inside it, which is why
        ' the byte is kept in an array.
        m_TcpClients.Add(New clsTcpClient(0, m_TcpClientsEnable))
        m_TcpServers.Add(New clsTcpServer(0, m_TcpServersEnable))
    End Sub

End Class
