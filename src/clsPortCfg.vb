''' <summary>
''' Holds one serial port's settings (baud rate, data bits, parity, stop bits, line type and flow
''' control) as Byte-based enumerations, which start from fixed defaults set in the constructor.
''' Each property setter compares the incoming value with the highest member of its enumeration.
''' When the value is larger, the setter shows a message box and keeps the previous value, so
''' callers never get an exception for a bad value.
''' </summary>
Public Class clsPortCfg

#Region "     Variables"

  Public Enum enmBaudRate As Byte
    _4800 = 0
    _9600 = 1
    _19200 = 2
    _38400 = 3
    _57600 = 4
    _115200 = 5
  End Enum
  Public Enum enmDataBit As Byte
    _7_Bits = 0
    _8_Bits = 1
  End Enum
  Public Enum enmParity As Byte
    None = 0
    Odd = 1
    Even = 2
  End Enum
  Public Enum enmStopBit As Byte
    _1_Bits = 0
    _2_Bits = 1
  End Enum
  Public Enum ConnectionType As Byte
    RS_422 = 0
    RS_485 = 1
  End Enum
  Public Enum enmFlow As Byte
    None = 0
    XonXoff = 1
    Hardware = 2
  End Enum

  Private m_BaudRate As enmBaudRate
  Private m_DataBit As enmDataBit
  Private m_Parity As enmParity
  Private m_StopBit As enmStopBit
  Private m_TypCon As ConnectionType
  Private m_Flow As enmFlow

  ''' <summary>
  ''' Title for every error message box in this class, built once per instance from the type name
  ''' and frmMain.ProgramName.
  ''' </summary>
  Private strErrTitle As String = "Error!  Obj " & Me.ToString & " - " & frmMain.ProgramName

#End Region

    ''' <summary>
    ''' Defaults are RS-485, 115200 baud, 8 data bits, no parity, 1 stop bit and no flow control;
    ''' the fields are written directly, so no setter range check runs here.
    ''' </summary>
    Public Sub New()
        MyBase.new()
        m_Flow = enmFlow.None
        m_TypCon = ConnectionType.RS_485
        m_BaudRate = enmBaudRate._115200
        m_DataBit = enmDataBit._8_Bits
        m_Parity = enmParity.None
        m_StopBit = enmStopBit._1_Bits
    End Sub
#Region " Field Properties "
  Public Property BaudRate() As enmBaudRate
    Get
      Return m_BaudRate
    End Get
    Set(ByVal Value As enmBaudRate)
      ' Because enmBaudRate is Byte-based, Value >= 0 always holds and only the upper bound can
      ' reject. For example, CType(6, enmBaudRate) shows the message and m_BaudRate keeps its old
      ' value. The limit 5 must match the last member if the enumeration grows.
      If Value >= 0 AndAlso Value <= 5 Then
        m_BaudRate = Value
      Else
        MessageBox.Show("Error! Property BaudRate : Value Out Of Range", _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property DataBit() As enmDataBit
    Get
      Return m_DataBit
    End Get
    Set(ByVal Value As enmDataBit)
      ' Same pattern as BaudRate, with 1 (_8_Bits) as the highest accepted value; the other
      ' setters use 2 or 1 to match their own enumerations.
      If Value >= 0 AndAlso Value <= 1 Then
        m_DataBit = Value
      Else
        MessageBox.Show("Error! Property DataBit : Value Out Of Range", _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property Parity() As enmParity
    Get
      Return m_Parity
    End Get
    Set(ByVal Value As enmParity)
      If Value >= 0 AndAlso Value <= 2 Then
        m_Parity = Value
      Else
        MessageBox.Show("Error! Property Parity : Value Out Of Range", _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property StopBit() As enmStopBit
    Get
      Return m_StopBit
    End Get
    Set(ByVal Value As enmStopBit)
      If Value >= 0 AndAlso Value <= 1 Then
        m_StopBit = Value
      Else
        MessageBox.Show("Error! Property StopBit : Value Out Of Range", _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property TypCon() As ConnectionType
    Get
      Return m_TypCon
    End Get
    Set(ByVal Value As ConnectionType)
      If Value >= 0 AndAlso Value <= 1 Then
        m_TypCon = Value
      Else
        MessageBox.Show("Error! Property TypCon : Value Out Of Range", _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property
  Public Property Flow() As enmFlow
    Get
      Return m_Flow
    End Get
    Set(ByVal Value As enmFlow)
      If Value >= 0 AndAlso Value <= 2 Then
        m_Flow = Value
      Else
        MessageBox.Show("Error! Property Flow : Value Out Of Range", _
                strErrTitle, MessageBoxButtons.OK)
      End If
    End Set
  End Property

#End Region

End Class
