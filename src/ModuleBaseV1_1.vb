' Holds the settings of one network module in fields and exposes each through checked properties;
' a derived class completes it by supplying the caption for error messages. Each address has two
' views: a ...BytArr property that hands out or replaces the array itself, and a string property
' that parses dotted or colon-separated text and copies the bytes into the existing array. A
' setter that turns a value away shows a modal message box titled with strErrTitle and returns
' with the field unchanged, rather than throwing. The constructor fills four TCP client slots and
' four TCP server slots, each slot getting its list's one-element enable array.
Imports System.Net
Imports System.ComponentModel
Imports System.Globalization
Imports System.Runtime.InteropServices

Public MustInherit Class ModuleBaseV1_1

#Region "DECLARE PROPERTY"

    '-----------------コンスト--------------------

    Public Enum enmEnable As Byte
        ''' <summary>
        ''' All five enums are stored as Byte, and each enum setter below validates by numeric range
        ''' from the first to the last member, which works because every enum's members are
        ''' consecutive.
        ''' </summary>
        Disable = 0
        Enable = 1
    End Enum

    Public Enum enmConnectMode As Byte
        ''' <summary>
        ''' The modes start at 1 with no member for 0, so m_ConnectMode is initialized to UDP, and
        ''' the ConnectMode setter accepts only 1 to 3.
        ''' </summary>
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

    '-----------------传输的数据-----------------
    Private m_Name As String '共16个字符

    ''' <summary>
    ''' Each IPv4 value is a four-byte array with the first octet at index 0; the string getters
    ''' read indices 0 to 3, and both kinds of setter keep the length at exactly four.
    ''' </summary>
    Private m_IPAddress() As Byte = {0, 0, 0, 0}
    Private m_DefaultGateway() As Byte = {0, 0, 0, 0}
    Private m_Netmask() As Byte = {0, 0, 0, 0}

    ''' <summary>
    ''' Starts as Disable (0), the Byte default, as m_ConnectAt starts as PowerUp, m_StripChar as
    ''' UnStripDelimiter and m_DelimiterCtrl as NotUse.
    ''' </summary>
    Private m_EnableDHCP As enmEnable

    Private m_ConnectMode As enmConnectMode = enmConnectMode.UDP
    Private m_ConnectAt As enmConnectAt

    '一级目的地址段
    Private m_DesIPLow() As Byte = {0, 0, 0, 0}
    ''' <summary>
    ''' The Low and Up arrays of each pair are set separately, and no setter in this class relates
    ''' one to the other.
    ''' </summary>
    Private m_DesIPUp() As Byte = {0, 0, 0, 0}

    '一级源地址段
    Private m_SourceIPLow() As Byte = {0, 0, 0, 0}
    Private m_SourceIPUp() As Byte = {0, 0, 0, 0}

    ''' <summary>
    ''' Both ports start at 1 because their setters accept only 1 to 65535; 0 is the one UInt16
    ''' value they turn away.
    ''' </summary>
    Private m_SourceUDPPort As UInt16 = 1
    Private m_DestUDPPort As UInt16 = 1

    ''' <summary>
    ''' Created with the module, so PortCfg returns an object before anything is assigned.
    ''' </summary>
    Private m_PortCfg As clsPortCfg = New clsPortCfg()

    ''' <summary>
    ''' Both start at 0, and their setters accept every UInt16, 0 included.
    ''' </summary>
    Private m_PacketLength As UInt16
    Private m_ForceTransmit As UInt16


    ''' <summary>
    ''' Both start at 0, and their setters store any Byte.
    ''' </summary>
    Private m_DelimiterHex1 As Byte
    Private m_DelimiterHex2 As Byte

    Private m_StripChar As enmStripChar
    Private m_DelimiterCtrl As enmDelimiterCtrl


    '-----------------读取到的数据-----------------
    Private m_MacAddress() As Byte = {0, 0, 0, 0, 0, 0}
    ''' <summary>
    ''' These defaults stand until a setter replaces them; ModuleName, ModuleVer and SerialNumber
    ''' cut longer input down to 16, 8 and 4 characters.
    ''' </summary>
    Private m_ModuleName As String = "RC33"   '共16个字符
    Private m_ModuleVer As String = "_"   '共8个字符
    Private m_SerialNumber As String = "0000" '共4个字符

#End Region

#Region "類別引入方法"
#End Region

#Region "PROTECTED PROPERTY"

    ''' <summary>
    ''' Each derived class supplies the caption shown on every error message box raised by the
    ''' setters in this class.
    ''' </summary>
    Public MustOverride ReadOnly Property strErrTitle() As String

#End Region

#Region "PUBLIC PROPERTY"

    '---------------TCP Client--------------
    Public ReadOnly Property TcpClientEnableNum() As Byte
        Get
            ' Counts only slots whose Enable is True. For example, with the four constructor slots
            ' and slots 0 and 2 enabled, the loop adds 1 twice and returns 2. TcpClientsEnable
            ' itself isn't read here.
            Dim enableNum As Byte = 0

            Dim client As clsTcpClient
            ' Counts in a Byte. The constructor makes four entries, but callers can add more
            ' through TcpClients, and VB's default overflow checking throws once the count passes
            ' 255.
            For Each client In m_TcpClients
                If client.Enable = True Then
                    enableNum += 1
                End If
            Next

            Return enableNum
        End Get
    End Property

    ''' <summary>
    ''' TcpClients returns this same list object, so entries that callers add or remove change what
    ''' the module holds and what TcpClientEnableNum counts.
    ''' </summary>
    Protected m_TcpClients As New List(Of clsTcpClient)

    Public ReadOnly Property TcpClients() As List(Of clsTcpClient)
        Get
            Return m_TcpClients
        End Get
    End Property

    ''' <summary>
    ''' Kept as a one-element array rather than a Byte, so the single array object given to every
    ''' client slot in the constructor stays the one the property writes; the setter changes element
    ''' 0 in place and never replaces the array.
    ''' </summary>
    Private m_TcpClientsEnable As Byte() = {1}
    Public Property TcpClientsEnable() As Byte
        Get
            Return m_TcpClientsEnable(0)
        End Get

        Set(ByVal value As Byte)
            m_TcpClientsEnable(0) = value
        End Set
    End Property

    '-------------------------------------
    '-------------TCP Server--------------

    Public ReadOnly Property TcpServerEnableNum() As Byte
        Get
            ' Same counting as TcpClientEnableNum, over m_TcpServers, with the result held in a
            ' Byte.
            Dim enableNum As Byte = 0

            Dim server As clsTcpServer
            For Each server In m_TcpServers
                If server.Enable = True Then
                    enableNum += 1
                End If
            Next

            Return enableNum
        End Get
    End Property

    ''' <summary>
    ''' Filled with four slots by the constructor; TcpServers returns this same list, so callers'
    ''' changes to it are the module's.
    ''' </summary>
    Protected m_TcpServers As New List(Of clsTcpServer)

    Public ReadOnly Property TcpServers() As List(Of clsTcpServer)
        Get
            Return m_TcpServers
        End Get
    End Property

    ''' <summary>
    ''' Same in-place one-element array as m_TcpClientsEnable, but a separate array, so the client
    ''' and server enable values change independently.
    ''' </summary>
    Private m_TcpServersEnable As Byte() = {1}
    Public Property TcpServersEnable() As Byte
        Get
            Return m_TcpServersEnable(0)
        End Get

        Set(ByVal value As Byte)
            m_TcpServersEnable(0) = value
        End Set
    End Property

    '-------------------------------------

    Public Property SerialNumber() As String
        Get
            Return m_SerialNumber
        End Get

        Set(ByVal value As String)
            ' Keeps the first four characters of a longer value, so "123456" becomes "1234";
            ' shorter strings are stored without padding. Nothing throws NullReferenceException at
            ' value.Length.
            If value.Length > 4 Then m_SerialNumber = value.Substring(0, 4) Else m_SerialNumber = value
        End Set
    End Property

    Public Property ConnectMode() As enmConnectMode
        Get
            Return m_ConnectMode
        End Get

        Set(ByVal value As enmConnectMode)
            ' Accepts 1 to 3 only. A value cast from another Byte, such as CType(0,
            ' enmConnectMode), brings up the message box and leaves the previous mode, UDP by
            ' default, in place.
            If (value >= enmConnectMode.UDP And value <= enmConnectMode.TCP_Server) Then
                m_ConnectMode = value
            Else
                MessageBox.Show("Error! Property ConnectMode : Set value Incorrect.", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DestUDPPort() As UInt16
        Get
            Return m_DestUDPPort
        End Get

        Set(ByVal value As UInt16)
            ' The upper bound holds for every UInt16, so 0 is the only value that shows the
            ' message, and it keeps the old port.
            If (value >= 1 And value <= UInt16.MaxValue) Then
                m_DestUDPPort = value
            Else
                MessageBox.Show("Error! Property DestUDPPort : Value Out Of Range = " & value.ToString(), Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property SourceUDPPort() As UInt16
        Get
            Return m_SourceUDPPort
        End Get

        Set(ByVal value As UInt16)
            ' Same rule as DestUDPPort: 1 to 65535 is stored, 0 shows the message.
            If (value >= 1 And value <= UInt16.MaxValue) Then
                m_SourceUDPPort = value
            Else
                MessageBox.Show("Error! Property SourceUDPPort : Value Out Of Range = " & value.ToString(), Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    '---------Packet Delimiter-------------

    Public Property DelimiterHex1() As Byte
        Get
            Return m_DelimiterHex1
        End Get

        Set(ByVal value As Byte)
            ' Every Byte lies between MinValue and MaxValue, so any value given is stored.
            If (value >= Byte.MinValue And value <= Byte.MaxValue) Then
                m_DelimiterHex1 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex1 : Value Out Of Range = " & value.ToString(), Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DelimiterHex2() As Byte
        Get
            Return m_DelimiterHex2
        End Get

        Set(ByVal value As Byte)
            ' Same as DelimiterHex1: any Byte is stored.
            If (value >= Byte.MinValue And value <= Byte.MaxValue) Then
                m_DelimiterHex2 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex2 : Value Out Of Range = " & value.ToString(), Me.strErrTitle, MessageBoxButtons.OK)
            End If

        End Set
    End Property

    '-------------------------------------
    '-----------一级目标地址段------------
    Public Property DesIPUpBytArr() As Byte()
        Get
            ' Returns the stored array itself, so writes into the returned array change the
            ' module's address without passing through any check.
            Return m_DesIPUp
        End Get

        Set(ByVal value As Byte())
            ' Only the length is checked. The caller's array is stored by reference, not copied,
            ' so later changes to it show up here, and a later DesIPUp string assignment writes
            ' into that same array. Nothing throws NullReferenceException at value.Length.
            If (value.Length = 4) Then
                m_DesIPUp = value
            Else
                MessageBox.Show("Error! Property DesIPUpBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DesIPUp() As String
        Get
            Return m_DesIPUp(0).ToString() & "." & m_DesIPUp(1).ToString() & "." & m_DesIPUp(2).ToString() & "." & m_DesIPUp(3).ToString()
        End Get

        Set(ByVal value As String)
            Dim splitIPAdd As String()
            Dim splitIPPart As String

            Dim index, tempPart As Integer


            ' Nothing throws NullReferenceException at Split. An empty part, as in "10..0.1",
            ' still counts toward the four and then fails parsing below.
            splitIPAdd = value.Split(New Char() {"."c})

            ' Dotted-string rule shared by every address setter: anything but four parts is
            ' rejected with nothing changed, so "192.168" leaves the address as it was.
            If (splitIPAdd.Length <> 4) Then
                MessageBox.Show("Error! Property DesIPUp : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newIPAdd(3) As Byte
            ' Integer.TryParse with its default style allows surrounding spaces and a leading
            ' sign, so " 10.+1.0.1" is stored as 10.1.0.1.
            For Each splitIPPart In splitIPAdd

                ' A part that isn't a number from 0 to 255 stops the loop before any byte is
                ' stored. For example, "10.0.x.1" and "10.0.300.1" keep the old address.
                If (Integer.TryParse(splitIPPart, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    ' The Integer is narrowed to Byte here, and the range check above keeps it
                    ' within 0 to 255.
                    newIPAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property DesIPUp : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                ' Stays at most 3 inside the loop because the length check let through exactly
                ' four parts.
                index += 1
            Next
            ' Copies into the existing array rather than assigning newIPAdd, so the array handed
            ' out by DesIPUpBytArr, or stored from a caller through it, now holds the new address.
            Array.Copy(newIPAdd, m_DesIPUp, 4)
        End Set
    End Property

    '-------------------------------------
    '-----------一级目标地址段------------
    Public Property DesIPLowBytArr() As Byte()
        Get
            Return m_DesIPLow
        End Get

        Set(ByVal value As Byte())
            ' Same by-reference storage and length-only check as DesIPUpBytArr.
            If (value.Length = 4) Then
                m_DesIPLow = value
            Else
                MessageBox.Show("Error! Property DesIPLowBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DesIPLow() As String
        Get
            Return m_DesIPLow(0).ToString() & "." & m_DesIPLow(1).ToString() & "." & m_DesIPLow(2).ToString() & "." & m_DesIPLow(3).ToString()
        End Get

        Set(ByVal value As String)
            Dim splitIPAdd As String()
            Dim splitIPPart As String

            Dim index, tempPart As Integer


            ' Same parsing rules as DesIPUp: four parts, stored all together or not at all.
            splitIPAdd = value.Split(New Char() {"."c})

            If (splitIPAdd.Length <> 4) Then
                MessageBox.Show("Error! Property DesIPLow : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newIPAdd(3) As Byte
            For Each splitIPPart In splitIPAdd

                If (Integer.TryParse(splitIPPart, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    newIPAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property DesIPLow : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                index += 1
            Next
            ' Copied into the existing array, so holders of the DesIPLowBytArr array see the new
            ' bytes.
            Array.Copy(newIPAdd, m_DesIPLow, 4)
        End Set
    End Property

    '-------------------------------------
    '-----------一级源地址段--------------
    Public Property SourceIPLowBytArr() As Byte()
        Get
            Return m_SourceIPLow
        End Get

        Set(ByVal value As Byte())
            ' Same by-reference storage and length-only check as DesIPUpBytArr.
            If (value.Length = 4) Then
                m_SourceIPLow = value
            Else
                MessageBox.Show("Error! Property SourceIPLowBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property SourceIPLow() As String
        Get
            Return m_SourceIPLow(0).ToString() & "." & m_SourceIPLow(1).ToString() & "." & m_SourceIPLow(2).ToString() & "." & m_SourceIPLow(3).ToString()
        End Get

        Set(ByVal value As String)
            Dim splitIPAdd As String()
            Dim splitIPPart As String

            Dim index, tempPart As Integer


            ' Parsed exactly as DesIPUp: four decimal parts of 0 to 255, stored together or not at
            ' all.
            splitIPAdd = value.Split(New Char() {"."c})

            If (splitIPAdd.Length <> 4) Then
                MessageBox.Show("Error! Property SourceIPLow : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newIPAdd(3) As Byte
            For Each splitIPPart In splitIPAdd

                If (Integer.TryParse(splitIPPart, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    newIPAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property SourceIPLow : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                index += 1
            Next
            Array.Copy(newIPAdd, m_SourceIPLow, 4)
        End Set
    End Property

    '-------------------------------------
    '-----------一级源地址段--------------
    Public Property SourceIPUpBytArr() As Byte()
        Get
            Return m_SourceIPUp
        End Get

        Set(ByVal value As Byte())
            ' Same by-reference storage and length-only check as DesIPUpBytArr.
            If (value.Length = 4) Then
                m_SourceIPUp = value
            Else
                MessageBox.Show("Error! Property SourceIPUpBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property SourceIPUp() As String
        Get
            Return m_SourceIPUp(0).ToString() & "." & m_SourceIPUp(1).ToString() & "." & m_SourceIPUp(2).ToString() & "." & m_SourceIPUp(3).ToString()
        End Get

        Set(ByVal value As String)
            Dim splitIPAdd As String()
            Dim splitIPPart As String

            Dim index, tempPart As Integer


            ' Parsed exactly as DesIPUp, then copied into m_SourceIPUp in place.
            splitIPAdd = value.Split(New Char() {"."c})

            If (splitIPAdd.Length <> 4) Then
                MessageBox.Show("Error! Property SourceIPUp : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newIPAdd(3) As Byte
            For Each splitIPPart In splitIPAdd

                If (Integer.TryParse(splitIPPart, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    newIPAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property SourceIPUp : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                index += 1
            Next
            Array.Copy(newIPAdd, m_SourceIPUp, 4)
        End Set
    End Property

    '-------------------------------------

    Public Property ModuleVer() As String
        Get
            Return m_ModuleVer
        End Get

        Set(ByVal value As String)
            ' Keeps the first eight characters of a longer value; shorter ones are stored as
            ' given.
            If value.Length > 8 Then m_ModuleVer = value.Substring(0, 8) Else m_ModuleVer = value
        End Set
    End Property

    Public Property ModuleName() As String
        Get
            Return m_ModuleName
        End Get

        Set(ByVal value As String)
            ' Keeps the first 16 characters, so a 20-character name loses its last four.
            If value.Length > 16 Then m_ModuleName = value.Substring(0, 16) Else m_ModuleName = value
        End Set
    End Property

    Public Property IPAddressBytArr() As Byte()
        Get
            Return m_IPAddress
        End Get

        Set(ByVal value As Byte())
            If (value.Length = 4) Then
                ' As with the other address arrays, the caller's array becomes the stored one.
                m_IPAddress = value
            Else
                MessageBox.Show("Error! Property IPAddressBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property IPAddress() As String
        Get
            Return m_IPAddress(0).ToString() & "." & m_IPAddress(1).ToString() & "." & m_IPAddress(2).ToString() & "." & m_IPAddress(3).ToString()
        End Get

        Set(ByVal value As String)
            Dim splitIPAdd As String()
            Dim splitIPPart As String

            Dim index, tempPart As Integer


            ' Same four-part decimal parsing as DesIPUp, copied into m_IPAddress only after all
            ' four parts pass.
            splitIPAdd = value.Split(New Char() {"."c})

            If (splitIPAdd.Length <> 4) Then
                MessageBox.Show("Error! Property IPAddress : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newIPAdd(3) As Byte
            For Each splitIPPart In splitIPAdd

                If (Integer.TryParse(splitIPPart, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    newIPAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property IPAddress : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                index += 1
            Next
            Array.Copy(newIPAdd, m_IPAddress, 4)
        End Set
    End Property

    Public Property MacAddressBytArr() As Byte()
        Get
            Return m_MacAddress
        End Get

        Set(ByVal value As Byte())
            ' Requires exactly six bytes, which the MacAddress getter reads at indices 0 to 5; the
            ' array is stored by reference.
            If (value.Length = 6) Then
                m_MacAddress = value
            Else
                MessageBox.Show("Error! Property MacAddressBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If

        End Set
    End Property

    Public Property MacAddress() As String
        Get
            ' Each byte goes through Func.BytToHex, and the six results are joined with colons.
            Return Func.BytToHex(m_MacAddress(0)) & ":" & Func.BytToHex(m_MacAddress(1)) & ":" & Func.BytToHex(m_MacAddress(2)) & ":" & _
                   Func.BytToHex(m_MacAddress(3)) & ":" & Func.BytToHex(m_MacAddress(4)) & ":" & Func.BytToHex(m_MacAddress(5))
        End Get

        Set(ByVal value As String)
            Dim splitMacAdd As String()
            Dim splitMacPart As String

            Dim index, tempPart As Integer


            ' Split on colons into six hex parts, as the getter gives them. Anything else is
            ' rejected with nothing stored.
            splitMacAdd = value.Split(New Char() {":"c})

            If (splitMacAdd.Length <> 6) Then
                MessageBox.Show("Error! Property MacAddress : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newMacAdd(5) As Byte
            For Each splitMacPart In splitMacAdd

                ' HexNumber accepts hex digits with surrounding spaces but no sign or 0x prefix,
                ' so "0A" gives 10, while "1FF" parses to 511 and fails the range check. Nothing
                ' as the provider means the current culture's number format.
                If (Integer.TryParse(splitMacPart, NumberStyles.HexNumber, Nothing, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    newMacAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property MacAddress : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                index += 1
            Next
            ' Copies six bytes into the existing array, as the address setters do, only after all
            ' six parts pass.
            Array.Copy(newMacAdd, m_MacAddress, 6)
        End Set
    End Property

    Public Property PacketLength() As UInt16
        Get
            Return m_PacketLength
        End Get

        Set(ByVal value As UInt16)
            ' Every UInt16 passes this check, so any length given is stored.
            If (value >= UInt16.MinValue And value <= UInt16.MaxValue) Then
                m_PacketLength = value
            Else
                MessageBox.Show("Error! Property PacketLength : Value Out Of Range = " & value.ToString(), Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property ForceTransmit() As UInt16
        Get
            Return m_ForceTransmit
        End Get

        Set(ByVal value As UInt16)
            ' Same as PacketLength: every UInt16 passes and is stored.
            If (value >= UInt16.MinValue And value <= UInt16.MaxValue) Then
                m_ForceTransmit = value
            Else
                MessageBox.Show("Error! Property ForceTransmit : Value Out Of Range = " & value.ToString(), Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property PortCfg() As clsPortCfg
        Get
            Return m_PortCfg
        End Get

        Set(ByVal value As clsPortCfg)
            ' Stored without any check, so assigning Nothing makes PortCfg return Nothing
            ' afterwards.
            m_PortCfg = value
        End Set
    End Property

    Public Property StripChar() As enmStripChar
        Get
            Return m_StripChar
        End Get

        Set(ByVal value As enmStripChar)
            ' Accepts only 0 and 1, the two members; other cast values show the message.
            If (value >= enmStripChar.UnStripDelimiter And value <= enmStripChar.StripDelimiter) Then
                m_StripChar = value
            Else
                MessageBox.Show("Error! Property StripChar : Set value Incorrect.", Me.strErrTitle, MessageBoxButtons.OK)
            End If

        End Set
    End Property

    Public Property DelimiterCtrl() As enmDelimiterCtrl
        Get
            Return m_DelimiterCtrl
        End Get

        Set(ByVal value As enmDelimiterCtrl)
            ' Accepts 0 to 2, that is NotUse, Delimiter1 or Delimiter1_2.
            If (value >= enmDelimiterCtrl.NotUse And value <= enmDelimiterCtrl.Delimiter1_2) Then
                m_DelimiterCtrl = value
            Else
                MessageBox.Show("Error! Property DelimiterCtrl : Set value Incorrect.", Me.strErrTitle, MessageBoxButtons.OK)
            End If

        End Set
    End Property

    Public Property EnableDHCP() As enmEnable
        Get
            Return m_EnableDHCP
        End Get

        Set(ByVal value As enmEnable)
            ' Accepts only 0 and 1, Disable or Enable.
            If (value >= enmEnable.Disable And value <= enmEnable.Enable) Then
                m_EnableDHCP = value
            Else
                MessageBox.Show("Error! Property EnableDHCP : Set value Incorrect.", Me.strErrTitle, MessageBoxButtons.OK)
            End If

        End Set
    End Property

    Public Property ConnectAt() As enmConnectAt
        Get
            Return m_ConnectAt
        End Get

        Set(ByVal value As enmConnectAt)
            ' Accepts only 0 and 1, PowerUp or DataArrival.
            If (value >= enmConnectAt.PowerUp And value <= enmConnectAt.DataArrival) Then
                m_ConnectAt = value
            Else
                MessageBox.Show("Error! Property ConnectAt : Set value Incorrect.", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DefaultGatewayBytArr() As Byte()
        Get
            Return m_DefaultGateway
        End Get

        Set(ByVal value As Byte())
            ' Same by-reference storage and length-only check as the other address arrays.
            If (value.Length = 4) Then
                m_DefaultGateway = value
            Else
                MessageBox.Show("Error! Property DefaultGatewayBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DefaultGateway() As String
        Get
            Return m_DefaultGateway(0).ToString() & "." & m_DefaultGateway(1).ToString() & "." & m_DefaultGateway(2).ToString() & "." & m_DefaultGateway(3).ToString()
        End Get

        Set(ByVal value As String)
            Dim splitIPAdd As String()
            Dim splitIPPart As String

            Dim index, tempPart As Integer


            ' Same four-part decimal parsing as DesIPUp, stored into m_DefaultGateway in place.
            splitIPAdd = value.Split(New Char() {"."c})

            If (splitIPAdd.Length <> 4) Then
                MessageBox.Show("Error! Property DefaultGateway : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newIPAdd(3) As Byte
            For Each splitIPPart In splitIPAdd

                If (Integer.TryParse(splitIPPart, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    newIPAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property DefaultGateway : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                index += 1
            Next
            Array.Copy(newIPAdd, m_DefaultGateway, 4)
        End Set
    End Property

    Public Property NetmaskBytArr() As Byte()
        Get
            Return m_Netmask
        End Get

        Set(ByVal value As Byte())
            ' Same by-reference storage and length-only check as the other address arrays.
            If (value.Length = 4) Then
                m_Netmask = value
            Else
                MessageBox.Show("Error! Property NetmaskBytArr : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property Netmask() As String
        Get
            Return m_Netmask(0).ToString() & "." & m_Netmask(1).ToString() & "." & m_Netmask(2).ToString() & "." & m_Netmask(3).ToString()
        End Get

        Set(ByVal value As String)
            Dim splitIPAdd As String()
            Dim splitIPPart As String

            Dim index, tempPart As Integer


            splitIPAdd = value.Split(New Char() {"."c})

            If (splitIPAdd.Length <> 4) Then
                MessageBox.Show("Error! Property Netmask : Set value Incorrect(Dimension incorrect).", Me.strErrTitle, MessageBoxButtons.OK)
                Return
            End If

            index = 0
            Dim newIPAdd(3) As Byte
            For Each splitIPPart In splitIPAdd

                If (Integer.TryParse(splitIPPart, tempPart) AndAlso tempPart >= Byte.MinValue And tempPart <= Byte.MaxValue) Then
                    newIPAdd(index) = tempPart
                Else
                    MessageBox.Show("Error! Property Netmask : Set value Incorrect(Input isn't Numeric).", Me.strErrTitle, MessageBoxButtons.OK)
                    Return
                End If

                index += 1
            Next
            Array.Copy(newIPAdd, m_Netmask, 4)
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_Name
        End Get

        Set(ByVal value As String)
            ' Truncates to 16 characters like ModuleName; m_Name has no initializer, so the getter
            ' returns Nothing until the first assignment.
            If value.Length > 16 Then m_Name = value.Substring(0, 16) Else m_Name = value
        End Set
    End Property

#End Region

#Region "CONSTRUCTOR"

    ''' <summary>
    ''' Field initializers have run before this body, so each slot is built with its index and the
    ''' module's enable mask, which starts at 1 and which the slots share with the module.
    ''' </summary>
    Public Sub New()
        ' A Byte counter, passed to each slot as its index.
        Dim index As Byte
        ' Exactly four client slots, one for each row of the forms, with indices 0 to 3 in list
        ' order.
        For index = 0 To 4 - 1
            m_TcpClients.Add(New clsTcpClient(index, Me.m_TcpClientsEnable))
        Next

        ' Exactly four server slots, with indices 0 to 3 in list order.
        For index = 0 To 4 - 1
            ' Server slots get m_TcpServersEnable, not the client array, so TcpServersEnable and
            ' TcpClientsEnable are written separately.
            m_TcpServers.Add(New clsTcpServer(index, Me.m_TcpServersEnable))
        Next
    End Sub

#End Region

End Class
