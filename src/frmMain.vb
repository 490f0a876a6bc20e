' Holds part of the main window's state: designer-declared controls for UDP remote ports and
' transmit options, the module selected for control, a UDP socket and a timeout flag. Unbounded
' arrays group controls for TCP client remotes, UDP client remotes and TCP servers, so each kind
' can be handled by index.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports System.Reflection


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' UDP remote settings are numbered 1 to 4; slots 2 to 4 also have a panel, and slots 3 and 4
    ''' an address field.
    ''' </summary>
    Friend WithEvents numUdpPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents pnlUdpcRem2 As System.Windows.Forms.Panel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents numUdpPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents pnlUdpcRem3 As System.Windows.Forms.Panel
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents numUdpPort3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ipdUdpDes3 As IPAddress
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents pnlUdpcRem4 As System.Windows.Forms.Panel
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents numUdpPort4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ipdUdpDes4 As IPAddress
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents numUdpCon As System.Windows.Forms.ComboBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents ForceTransmitCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkPacket As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelimit As System.Windows.Forms.CheckBox
    Friend WithEvents lbDelRange As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label

    ''' <summary>
    ''' the highlight module to control
    ''' </summary>
    Dim mduSelected As ILanMduable

    ''' <summary>
    ''' ReadOnly, so only a constructor or initializer of this class can assign it; other code can
    ''' use the socket but cannot replace it.
    ''' </summary>
    Public ReadOnly udpClient As UdpClient

    ''' <summary>
    ''' Public and writable from any code, and False until something sets it.
    ''' </summary>
    Public timeOutFlag As Boolean

    ''' <summary>
    ''' Declared without bounds, so each array is Nothing until assigned; indexing it before then
    ''' throws NullReferenceException.
    ''' </summary>
    Dim txtMac() As System.Windows.Forms.TextBox
    Dim pnlTcpcRems() As System.Windows.Forms.Panel
    Dim pnlUdpcRems() As System.Windows.Forms.Panel
    Dim ipdTcpcRems() As IPAddress
    Dim ipdUdpcRems() As IPAddress
    Dim nudTcpcRemPorts() As System.Windows.Forms.NumericUpDown
    Dim nudUdpcRemPorts() As System.Windows.Forms.NumericUpDown
    Dim pnlTcpServers() As System.Windows.Forms.Panel
    Dim nudTcpServerPorts() As System.Windows.Forms.NumericUpDown
    Dim nudTcpServerTmouts() As System.Windows.Forms.NumericUpDown
End Class
