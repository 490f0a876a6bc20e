''' <summary>
''' Keeps the settings of one numbered TCP client: remote address as four bytes, remote port,
''' keep-alive timeout and host name. Its on/off state is held as bit Order of the first byte of an
''' array passed in by the creator. Clients built with the same array therefore share one mask, and
''' the creator can read that mask directly. The address can be set as a dotted string or as a byte
''' array, and both act on the same stored array.
''' </summary>
Public Class clsTcpClient

#Region "     Variables"

  'TCP Clients , Ethernet
  Private m_Order As Byte
  Private strErrTitle As String = "Error!  Obj " & Me.ToString & " - " & frmMain.ProgramName

  Private m_BaseName As String = "TcpClient"  'Reserve
  Private m_RemoteIP As Byte() = {0, 0, 0, 0} 'RemoteIP, Retension
  Private m_RemotePort As UInt16 = 1  '1,Port Id (1 ~ 65535)
  Private m_AliveTMout As UInt16 = 1  '(1 ~ 65535) , Retension ? , 18 Status
  Private m_TcpClientsEnable As Byte() 'IF Enable Then Set Byte Bit Order as 1 ('reference to TCP Client Set/Reset
  Private m_RemoteHostName As String 'RemoteHost, Retension

#End Region

    Public Sub New(ByVal Order As Byte, ByVal TcpClientsEnable As Byte())  'One-byte array of [m_TcpClientsEnable]: the owner's mask itself, shared

    MyBase.new()
    m_Order = Order
    ' Gives each instance its own name; for example, Order 3 yields "TcpClient3".
    m_BaseName &= Order.ToString
    m_TcpClientsEnable = TcpClientsEnable

  End Sub

#Region " Field Properties "
  Public Property AliveTMout() As UInt16
    Get
      Return m_AliveTMout
    End Get
    Set(ByVal Value As UInt16)
      ' Every UInt16 value passes this check, including 0, so the message branch is never reached.
      If Value >= 0 AndAlso Value <= 65535 Then
        m_AliveTMout = Value
      Else
        MessageBox.Show("Error! Property AliveTMout : Value Out Of Range = " & Value.ToString, _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public ReadOnly Property Order() As Byte
    Get
      Return m_Order
    End Get
  End Property
  Public ReadOnly Property BaseName() As String
    Get
      Return m_BaseName
    End Get
  End Property
  Public Property RemoteHostName() As String
    Get
      Return m_RemoteHostName
    End Get
    Set(ByVal Value As String)
      ' Longer names are cut to their first 32 characters; a Nothing value fails at Value.Length
      ' with an exception rather than a message.
      If Value.Length > 32 Then
        m_RemoteHostName = Value.Substring(0, 32)
      Else
        m_RemoteHostName = Value
      End If
    End Set
  End Property
  Public Property RemoteIPBytArr() As Byte()
    Get
      ' Returns the stored array itself, so a caller that changes the returned array changes this
      ' client's address.
      Return m_RemoteIP
    End Get
    Set(ByVal Value As Byte())
      If Value.Length = 4 Then
        ' Keeps the caller's array by reference, so later changes to that array show up here.
        m_RemoteIP = Value
      Else
        MessageBox.Show("Error! Property RemoteIPBytArr : Set value Incorrect(Dimension incorrect).", _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property RemoteIP() As String  '192.168.0.1
    Get
      Return m_RemoteIP(0).ToString & "." & _
              m_RemoteIP(1).ToString & "." & _
                m_RemoteIP(2).ToString & "." & _
                  m_RemoteIP(3).ToString
    End Get
    Set(ByVal Value As String)  '192.168.0.1
      Dim strArr() As String = Value.Split(".")
      ' Any other number of dot-separated parts rejects the whole value before any byte is written.
      If strArr.Length <> 4 Then
        MessageBox.Show("Error! Property RemoteIP : Set value Incorrect(Dimension incorrect).", _
                strErrTitle, MessageBoxButtons.OK)
        Exit Property
      End If
      Dim s As String
      Dim n As Integer
      Dim i As Integer = 0
      Dim bytNew(3) As Byte
      For Each s In strArr
        ' A part that isn't a number from 0 to 255 shows a message and ends the set with nothing
        ' stored.
        If Integer.TryParse(s, n) AndAlso n >= 0 And n <= 255 Then
          bytNew(i) = CType(n, Byte)
        Else
          MessageBox.Show("Error! Property RemoteIP : Set value Incorrect(Input isn't Numeric).", _
                  strErrTitle, MessageBoxButtons.OK)
          Exit Property
        End If
        i += 1
      Next
      Array.Copy(bytNew, m_RemoteIP, 4)
    End Set
  End Property
  Public Property RemotePort() As UInt16
    Get
      Return m_RemotePort
    End Get
    Set(ByVal Value As UInt16)
      If Value >= 1 AndAlso Value <= 65535 Then
        m_RemotePort = Value
      Else
        MessageBox.Show("Error! Property RemotePort : Value Out Of Range = " & Value.ToString, _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property Enable() As Boolean
    Get
      ' Tests bit Order of the shared mask. With Order 2 and mask 5, 5 And 4 = 4, which equals
      ' 2^2, so the result is True. Order must stay between 0 and 7 for the bit to fall inside the
      ' byte.
      If CType(CType(m_TcpClientsEnable(0), Int64) And CType(Math.Pow(2, Order), Int64), Int64) = Math.Pow(2, Order) Then
        Return True
      Else
        Return False
      End If
    End Get
    Set(ByVal Value As Boolean)
      If Value = True Then
        ' Setting True with Order 2 on mask 1 gives 1 Or 4 = 5. With Order 8, the result 257 does
        ' not fit a Byte and the conversion fails.
        m_TcpClientsEnable(0) = CType(CType(m_TcpClientsEnable(0), Int64) Or CType(Math.Pow(2, Order), Int64), Byte)
      ElseIf Value = False Then
        ' Clearing with Order 2 on mask 5 gives 5 And Not 4 = 1; the other bits are left as they
        ' were.
        m_TcpClientsEnable(0) = CType(CType(m_TcpClientsEnable(0), Int64) And (Not CType(Math.Pow(2, Order), Int64)), Byte)
      End If
    End Set
  End Property

#End Region


End Class
