''' <summary>
''' Keeps the settings of one numbered TCP server: its listening port and keep-alive timeout. Its
''' on/off state is held as bit Order of the first byte of an array that the creator passes in and
''' shares, the same scheme the TCP client class uses.
''' </summary>
Public Class clsTcpServer

#Region "     Variables"

  Private m_Order As Byte
  Private strErrTitle As String = "Error!  Obj " & Me.ToString & " - " & frmMain.ProgramName

  Private m_BaseName As String = "TcpServer" 'Reserve
  Private m_ListenPort As UInt16 = 1  '1,Port Id (1 ~ 65535)
  Private m_AliveTMout As UInt16 = 1  '(1 ~ 65535) , Retension ? , 18 Status
  Private m_TcpServersEnable As Byte() 'IF Enable Then Set Byte Bit Order as 1

#End Region

  Public Sub New(ByVal Order As Byte, ByVal TcpServersEnable As Byte())  'One-byte array of [m_TcpServersEnable]: the owner's mask itself, shared
    MyBase.new()

    m_Order = Order
    ' Order 0 gives the name "TcpServer0".
    m_BaseName &= Order.ToString
    m_TcpServersEnable = TcpServersEnable

  End Sub

#Region " Field Properties "
  Public Property AliveTMout() As UInt16
    Get
      Return m_AliveTMout
    End Get
    Set(ByVal Value As UInt16)
      ' Accepts every UInt16 value, including 0.
      If Value >= 0 AndAlso Value <= 65535 Then
        m_AliveTMout = Value
      Else
        MessageBox.Show("Error! Property AliveTMout : Value Out Of Range = " & Value.ToString, _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property ListenPort() As UInt16
    Get
      Return m_ListenPort
    End Get
    Set(ByVal Value As UInt16)
      ' Only 0 is rejected, since a UInt16 cannot exceed 65535.
      If Value >= 1 AndAlso Value <= 65535 Then
        m_ListenPort = Value
      Else
        MessageBox.Show("Error! Property ListenPort : Value Out Of Range = " & Value.ToString, _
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
  Public Property Enable() As Boolean
    Get
      ' True when bit Order of the shared byte is set; for example, Order 1 with mask 3 gives 3
      ' And 2 = 2, so the result is True.
      If CType(CType(m_TcpServersEnable(0), Int64) And CType(Math.Pow(2, Order), Int64), Int64) = Math.Pow(2, Order) Then
        Return True
      Else
        Return False
      End If
    End Get
    Set(ByVal Value As Boolean)
      If Value = True Then
        ' Writes straight into element 0 of the shared array, so the creator sees the change at
        ' once. An Order above 7 makes the result too large for a Byte.
        m_TcpServersEnable(0) = CType(CType(m_TcpServersEnable(0), Int64) Or CType(Math.Pow(2, Order), Int64), Byte)
      ElseIf Value = False Then
        m_TcpServersEnable(0) = CType(CType(m_TcpServersEnable(0), Int64) And (Not CType(Math.Pow(2, Order), Int64)), Byte)
      End If
    End Set
  End Property

#End Region


End Class
