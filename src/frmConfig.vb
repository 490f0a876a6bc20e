' Declares the designer-side half of a configuration form. It holds the Windows Forms controls for
' the TCP server, UDP destination, MAC/serial and about pages as WithEvents fields, so handlers in
' the rest of the partial class can attach to them with Handles clauses. Dispose releases the
' designer's component container before base disposal. Class-level arrays of panels, IP address
' controls and numeric spinners, plus mduSelected typed as ILanMduable, are declared without
' initial values, so each is Nothing until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components is only touched when it is not Nothing. When
        ' disposing is False, the finalizer path, the container is left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case and comes after the container, so the form's own
        ' resources are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one moves any Handles-bound
    ''' handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    ''' <summary>
    ''' The two TCP server panels each pair a port spinner with a timeout spinner. Their names match
    ''' the pnlTcpServers, nudTcpServerPorts and nudTcpServerTmouts arrays below.
    ''' </summary>
    Friend WithEvents pnlTcpServer2 As System.Windows.Forms.Panel
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents nudTcpServerTmout2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTcpServerPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents pnlTcpServer1 As System.Windows.Forms.Panel
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents nudTcpServerTmout1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTcpServerPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents tbpAbout As System.Windows.Forms.TabPage
    Friend WithEvents btnWrSerial As System.Windows.Forms.Button
    Friend WithEvents btnWrMac As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These six numbered text boxes sit beside the class-level txtMac array, matching the six
    ''' octets of a MAC address.
    ''' </summary>
    Friend WithEvents txtMac1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMac6 As System.Windows.Forms.TextBox
    Friend WithEvents txtMac2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMac5 As System.Windows.Forms.TextBox
    Friend WithEvents txtMac3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMac4 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents lblMduName As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lblMduVer As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents tbpUDP As System.Windows.Forms.TabPage
    Friend WithEvents gpbUdpDes As System.Windows.Forms.GroupBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents numUdpPort1 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A WithEvents field must be of a class or interface type, so the IPAddress type used here has
    ''' to be one.
    ''' </summary>
    Friend WithEvents ipdUdpDes1 As IPAddress
    Friend WithEvents ipdUdpDes2 As IPAddress
    Friend WithEvents nudUdpSorPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its num prefix this is a ComboBox, so its value comes from the selection rather than
    ''' a Value property.
    ''' </summary>
    Friend WithEvents numUdpCon As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Four numbered remote UDP sets exist, each built from a panel, an address control and a port
    ''' spinner.
    ''' </summary>
    Friend WithEvents pnlUdpcRem3 As System.Windows.Forms.Panel
    Friend WithEvents numUdpPort3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ipdUdpDes3 As IPAddress
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlUdpcRem2 As System.Windows.Forms.Panel
    Friend WithEvents numUdpPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlUdpcRem4 As System.Windows.Forms.Panel
    Friend WithEvents numUdpPort4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ipdUdpDes4 As IPAddress
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlUdpcRem1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkTmr As System.Windows.Forms.CheckBox
    Friend WithEvents chkPacket As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelimit As System.Windows.Forms.CheckBox
    Friend WithEvents lbDelRange As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private, and this field stays Nothing until assigned.
    ''' </summary>
    Dim mduSelected As ILanMduable

    ''' <summary>
    ''' Like the arrays below, this is Nothing until assigned, so indexing it first throws
    ''' NullReferenceException.
    ''' </summary>
    Dim txtMac() As TextBox

    ''' <summary>
    ''' The TCP and UDP remote arrays come in parallel pairs of panel, address and port.
    ''' </summary>
    Dim pnlTcpcRems() As Panel
    Dim pnlUdpcRems() As Panel

    Dim ipdTcpcRems() As IPAddress
    Dim ipdUdpcRems() As IPAddress

    Dim nudTcpcRemPorts() As NumericUpDown
    Dim nudUdpcRemPorts() As NumericUpDown

    Dim pnlTcpServers() As Panel

    Dim nudTcpServerPorts() As NumericUpDown

    Dim nudTcpServerTmouts() As NumericUpDown
End Class
