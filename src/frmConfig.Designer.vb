Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tbcCfg = New System.Windows.Forms.TabControl()
        Me.tbpNetwork = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlUserDNS = New System.Windows.Forms.Panel()
        Me.radOnUserDNS = New System.Windows.Forms.RadioButton()
        Me.radOffUserDNS = New System.Windows.Forms.RadioButton()
        Me.gpbOnUserDNS = New System.Windows.Forms.GroupBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.ipdSeconDNS = New IPAddress()
        Me.ipdPriDNS = New IPAddress()
        Me.pnlDhcp = New System.Windows.Forms.Panel()
        Me.radOffDhcp = New System.Windows.Forms.RadioButton()
        Me.radOnDhcp = New System.Windows.Forms.RadioButton()
        Me.gpbOffDHCP = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ipdDefg = New IPAddress()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ipdNet = New IPAddress()
        Me.ipdIP = New IPAddress()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.tbpSerial = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbSIf = New System.Windows.Forms.ComboBox()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbDataBit = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.cmbFlow = New System.Windows.Forms.ComboBox()
        Me.cmbStopBit = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.tbpPack = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.chkDelimit = New System.Windows.Forms.CheckBox()
        Me.chkTmr = New System.Windows.Forms.CheckBox()
        Me.chkPacket = New System.Windows.Forms.CheckBox()
        Me.gpbDlm = New System.Windows.Forms.GroupBox()
        Me.lbDelRange = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbStripChar = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.nudDlmHex2 = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.nudDlmHex1 = New System.Windows.Forms.NumericUpDown()
        Me.labelDlm2 = New System.Windows.Forms.Label()
        Me.radDlm12 = New System.Windows.Forms.RadioButton()
        Me.radDlm1 = New System.Windows.Forms.RadioButton()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.nudForc = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.nudPakLen = New System.Windows.Forms.NumericUpDown()
        Me.tbpOptMode = New System.Windows.Forms.TabPage()
        Me.cmbOpm = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.tbcOptSet = New System.Windows.Forms.TabControl()
        Me.tbpUDP = New System.Windows.Forms.TabPage()
        Me.numUdpCon = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gpbUdpDes = New System.Windows.Forms.GroupBox()
        Me.pnlUdpcRem4 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.numUdpPort4 = New System.Windows.Forms.NumericUpDown()
        Me.ipdUdpDes4 = New IPAddress()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlUdpcRem1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ipdUdpDes1 = New IPAddress()
        Me.numUdpPort1 = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.pnlUdpcRem3 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.numUdpPort3 = New System.Windows.Forms.NumericUpDown()
        Me.ipdUdpDes3 = New IPAddress()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlUdpcRem2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numUdpPort2 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ipdUdpDes2 = New IPAddress()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.nudUdpSorPort = New System.Windows.Forms.NumericUpDown()
        Me.tbpTCPClient = New System.Windows.Forms.TabPage()
        Me.cmbTcpcNum = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pnlTcpcRem4 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudTcpcRemPort4 = New System.Windows.Forms.NumericUpDown()
        Me.ipdTcpcRem4 = New IPAddress()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.pnlTcpcRem3 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudTcpcRemPort3 = New System.Windows.Forms.NumericUpDown()
        Me.ipdTcpcRem3 = New IPAddress()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.pnlTcpcRem2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudTcpcRemPort2 = New System.Windows.Forms.NumericUpDown()
        Me.ipdTcpcRem2 = New IPAddress()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.pnlTcpcRem1 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtTcpcRem1 = New System.Windows.Forms.TextBox()
        Me.nudTcpcRemPort1 = New System.Windows.Forms.NumericUpDown()
        Me.ipdTcpcRem1 = New IPAddress()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.tbpTCPServer = New System.Windows.Forms.TabPage()
        Me.cmbTcpServerNum = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlTcpServer4 = New System.Windows.Forms.Panel()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.nudTcpServerTmout4 = New System.Windows.Forms.NumericUpDown()
        Me.nudTcpServerPort4 = New System.Windows.Forms.NumericUpDown()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.pnlTcpServer3 = New System.Windows.Forms.Panel()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.nudTcpServerTmout3 = New System.Windows.Forms.NumericUpDown()
        Me.nudTcpServerPort3 = New System.Windows.Forms.NumericUpDown()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.pnlTcpServer2 = New System.Windows.Forms.Panel()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.nudTcpServerTmout2 = New System.Windows.Forms.NumericUpDown()
        Me.nudTcpServerPort2 = New System.Windows.Forms.NumericUpDown()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.pnlTcpServer1 = New System.Windows.Forms.Panel()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.nudTcpServerTmout1 = New System.Windows.Forms.NumericUpDown()
        Me.nudTcpServerPort1 = New System.Windows.Forms.NumericUpDown()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.tbpAbout = New System.Windows.Forms.TabPage()
        Me.btnWrSerial = New System.Windows.Forms.Button()
        Me.btnWrMac = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtMac1 = New System.Windows.Forms.TextBox()
        Me.txtMac6 = New System.Windows.Forms.TextBox()
        Me.txtMac2 = New System.Windows.Forms.TextBox()
        Me.txtMac5 = New System.Windows.Forms.TextBox()
        Me.txtMac3 = New System.Windows.Forms.TextBox()
        Me.txtMac4 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lblMduName = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblMduVer = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.tbcCfg.SuspendLayout()
        Me.tbpNetwork.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlUserDNS.SuspendLayout()
        Me.gpbOnUserDNS.SuspendLayout()
        Me.pnlDhcp.SuspendLayout()
        Me.gpbOffDHCP.SuspendLayout()
        Me.tbpSerial.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tbpPack.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.gpbDlm.SuspendLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudForc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpOptMode.SuspendLayout()
        Me.tbcOptSet.SuspendLayout()
        Me.tbpUDP.SuspendLayout()
        Me.gpbUdpDes.SuspendLayout()
        Me.pnlUdpcRem4.SuspendLayout()
        CType(Me.numUdpPort4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUdpcRem1.SuspendLayout()
        CType(Me.numUdpPort1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUdpcRem3.SuspendLayout()
        CType(Me.numUdpPort3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUdpcRem2.SuspendLayout()
        CType(Me.numUdpPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUdpSorPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpTCPClient.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlTcpcRem4.SuspendLayout()
        CType(Me.nudTcpcRemPort4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTcpcRem3.SuspendLayout()
        CType(Me.nudTcpcRemPort3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTcpcRem2.SuspendLayout()
        CType(Me.nudTcpcRemPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTcpcRem1.SuspendLayout()
        CType(Me.nudTcpcRemPort1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpTCPServer.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlTcpServer4.SuspendLayout()
        CType(Me.nudTcpServerTmout4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTcpServerPort4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTcpServer3.SuspendLayout()
        CType(Me.nudTcpServerTmout3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTcpServerPort3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTcpServer2.SuspendLayout()
        CType(Me.nudTcpServerTmout2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTcpServerPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTcpServer1.SuspendLayout()
        CType(Me.nudTcpServerTmout1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTcpServerPort1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAbout.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRead
        '
        Me.btnRead.Location = New System.Drawing.Point(215, 380)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(63, 23)
        Me.btnRead.TabIndex = 2
        Me.btnRead.Text = "Read"
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(138, 380)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(63, 23)
        Me.btnWrite.TabIndex = 0
        Me.btnWrite.Text = "Write"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(292, 380)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(63, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Close"
        '
        'tbcCfg
        '
        Me.tbcCfg.Controls.Add(Me.tbpNetwork)
        Me.tbcCfg.Controls.Add(Me.tbpSerial)
        Me.tbcCfg.Controls.Add(Me.tbpPack)
        Me.tbcCfg.Controls.Add(Me.tbpOptMode)
        Me.tbcCfg.Controls.Add(Me.tbpAbout)
        Me.tbcCfg.Location = New System.Drawing.Point(2, 0)
        Me.tbcCfg.Name = "tbcCfg"
        Me.tbcCfg.SelectedIndex = 0
        Me.tbcCfg.Size = New System.Drawing.Size(491, 378)
        Me.tbcCfg.TabIndex = 3
        '
        'tbpNetwork
        '
        Me.tbpNetwork.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpNetwork.Controls.Add(Me.Panel2)
        Me.tbpNetwork.Location = New System.Drawing.Point(4, 22)
        Me.tbpNetwork.Name = "tbpNetwork"
        Me.tbpNetwork.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpNetwork.Size = New System.Drawing.Size(483, 352)
        Me.tbpNetwork.TabIndex = 1
        Me.tbpNetwork.Text = "Network"
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Controls.Add(Me.pnlUserDNS)
        Me.Panel2.Controls.Add(Me.pnlDhcp)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Location = New System.Drawing.Point(47, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(388, 325)
        Me.Panel2.TabIndex = 78
        '
        'pnlUserDNS
        '
        Me.pnlUserDNS.Controls.Add(Me.radOnUserDNS)
        Me.pnlUserDNS.Controls.Add(Me.radOffUserDNS)
        Me.pnlUserDNS.Controls.Add(Me.gpbOnUserDNS)
        Me.pnlUserDNS.Location = New System.Drawing.Point(0, 200)
        Me.pnlUserDNS.Name = "pnlUserDNS"
        Me.pnlUserDNS.Size = New System.Drawing.Size(388, 125)
        Me.pnlUserDNS.TabIndex = 79
        '
        'radOnUserDNS
        '
        Me.radOnUserDNS.AutoSize = True
        Me.radOnUserDNS.Location = New System.Drawing.Point(36, 31)
        Me.radOnUserDNS.Name = "radOnUserDNS"
        Me.radOnUserDNS.Size = New System.Drawing.Size(218, 17)
        Me.radOnUserDNS.TabIndex = 83
        Me.radOnUserDNS.Text = "Use the following DNS server addresses:"
        Me.radOnUserDNS.UseVisualStyleBackColor = True
        '
        'radOffUserDNS
        '
        Me.radOffUserDNS.AutoSize = True
        Me.radOffUserDNS.Checked = True
        Me.radOffUserDNS.Location = New System.Drawing.Point(36, 6)
        Me.radOffUserDNS.Name = "radOffUserDNS"
        Me.radOffUserDNS.Size = New System.Drawing.Size(218, 17)
        Me.radOffUserDNS.TabIndex = 82
        Me.radOffUserDNS.TabStop = True
        Me.radOffUserDNS.Text = "Obtain DNS server address automatically"
        Me.radOffUserDNS.UseVisualStyleBackColor = True
        '
        'gpbOnUserDNS
        '
        Me.gpbOnUserDNS.Controls.Add(Me.Label91)
        Me.gpbOnUserDNS.Controls.Add(Me.Label92)
        Me.gpbOnUserDNS.Controls.Add(Me.ipdSeconDNS)
        Me.gpbOnUserDNS.Controls.Add(Me.ipdPriDNS)
        Me.gpbOnUserDNS.Enabled = False
        Me.gpbOnUserDNS.Location = New System.Drawing.Point(20, 33)
        Me.gpbOnUserDNS.Name = "gpbOnUserDNS"
        Me.gpbOnUserDNS.Size = New System.Drawing.Size(348, 82)
        Me.gpbOnUserDNS.TabIndex = 81
        Me.gpbOnUserDNS.TabStop = False
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(13, 28)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(111, 13)
        Me.Label91.TabIndex = 80
        Me.Label91.Text = "Preferred DNS server:"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(13, 53)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(110, 13)
        Me.Label92.TabIndex = 82
        Me.Label92.Text = "Alternate DNS server:"
        '
        'ipdSeconDNS
        '
        Me.ipdSeconDNS.IsReadOnly = False
        Me.ipdSeconDNS.Location = New System.Drawing.Point(172, 49)
        Me.ipdSeconDNS.Name = "ipdSeconDNS"
        Me.ipdSeconDNS.Size = New System.Drawing.Size(111, 21)
        Me.ipdSeconDNS.TabIndex = 83
        '
        'ipdPriDNS
        '
        Me.ipdPriDNS.IsReadOnly = False
        Me.ipdPriDNS.Location = New System.Drawing.Point(172, 24)
        Me.ipdPriDNS.Name = "ipdPriDNS"
        Me.ipdPriDNS.Size = New System.Drawing.Size(111, 21)
        Me.ipdPriDNS.TabIndex = 81
        '
        'pnlDhcp
        '
        Me.pnlDhcp.Controls.Add(Me.radOffDhcp)
        Me.pnlDhcp.Controls.Add(Me.radOnDhcp)
        Me.pnlDhcp.Controls.Add(Me.gpbOffDHCP)
        Me.pnlDhcp.Location = New System.Drawing.Point(0, 45)
        Me.pnlDhcp.Name = "pnlDhcp"
        Me.pnlDhcp.Size = New System.Drawing.Size(388, 149)
        Me.pnlDhcp.TabIndex = 78
        '
        'radOffDhcp
        '
        Me.radOffDhcp.AutoSize = True
        Me.radOffDhcp.Location = New System.Drawing.Point(36, 31)
        Me.radOffDhcp.Name = "radOffDhcp"
        Me.radOffDhcp.Size = New System.Drawing.Size(162, 17)
        Me.radOffDhcp.TabIndex = 83
        Me.radOffDhcp.Text = "Use the following IP address:"
        Me.radOffDhcp.UseVisualStyleBackColor = True
        '
        'radOnDhcp
        '
        Me.radOnDhcp.AutoSize = True
        Me.radOnDhcp.Checked = True
        Me.radOnDhcp.Location = New System.Drawing.Point(36, 6)
        Me.radOnDhcp.Name = "radOnDhcp"
        Me.radOnDhcp.Size = New System.Drawing.Size(188, 17)
        Me.radOnDhcp.TabIndex = 82
        Me.radOnDhcp.TabStop = True
        Me.radOnDhcp.Text = "Obtain an IP address automatically"
        Me.radOnDhcp.UseVisualStyleBackColor = True
        '
        'gpbOffDHCP
        '
        Me.gpbOffDHCP.Controls.Add(Me.Label33)
        Me.gpbOffDHCP.Controls.Add(Me.Label34)
        Me.gpbOffDHCP.Controls.Add(Me.ipdDefg)
        Me.gpbOffDHCP.Controls.Add(Me.Label35)
        Me.gpbOffDHCP.Controls.Add(Me.ipdNet)
        Me.gpbOffDHCP.Controls.Add(Me.ipdIP)
        Me.gpbOffDHCP.Enabled = False
        Me.gpbOffDHCP.Location = New System.Drawing.Point(20, 33)
        Me.gpbOffDHCP.Name = "gpbOffDHCP"
        Me.gpbOffDHCP.Size = New System.Drawing.Size(348, 108)
        Me.gpbOffDHCP.TabIndex = 81
        Me.gpbOffDHCP.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(13, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 80
        Me.Label33.Text = "IP Address:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(13, 53)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(72, 13)
        Me.Label34.TabIndex = 82
        Me.Label34.Text = "Subnet mask:"
        '
        'ipdDefg
        '
        Me.ipdDefg.IsReadOnly = False
        Me.ipdDefg.Location = New System.Drawing.Point(172, 74)
        Me.ipdDefg.Name = "ipdDefg"
        Me.ipdDefg.Size = New System.Drawing.Size(111, 21)
        Me.ipdDefg.TabIndex = 85
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(13, 78)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 84
        Me.Label35.Text = "Default gateway:"
        '
        'ipdNet
        '
        Me.ipdNet.IsReadOnly = False
        Me.ipdNet.Location = New System.Drawing.Point(172, 49)
        Me.ipdNet.Name = "ipdNet"
        Me.ipdNet.Size = New System.Drawing.Size(111, 21)
        Me.ipdNet.TabIndex = 83
        '
        'ipdIP
        '
        Me.ipdIP.IsReadOnly = False
        Me.ipdIP.Location = New System.Drawing.Point(172, 24)
        Me.ipdIP.Name = "ipdIP"
        Me.ipdIP.Size = New System.Drawing.Size(111, 21)
        Me.ipdIP.TabIndex = 81
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(33, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(73, 13)
        Me.Label31.TabIndex = 66
        Me.Label31.Text = "Module Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(139, 17)
        Me.txtName.MaxLength = 16
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(146, 20)
        Me.txtName.TabIndex = 67
        '
        'tbpSerial
        '
        Me.tbpSerial.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpSerial.Controls.Add(Me.Panel3)
        Me.tbpSerial.Location = New System.Drawing.Point(4, 22)
        Me.tbpSerial.Name = "tbpSerial"
        Me.tbpSerial.Size = New System.Drawing.Size(483, 352)
        Me.tbpSerial.TabIndex = 2
        Me.tbpSerial.Text = "Serial"
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.cmbSIf)
        Me.Panel3.Controls.Add(Me.cmbBaudRate)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.cmbDataBit)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.cmbParity)
        Me.Panel3.Controls.Add(Me.cmbFlow)
        Me.Panel3.Controls.Add(Me.cmbStopBit)
        Me.Panel3.Controls.Add(Me.Label39)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Location = New System.Drawing.Point(83, 65)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(316, 223)
        Me.Panel3.TabIndex = 90
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(225, 181)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(62, 17)
        Me.CheckBox1.TabIndex = 91
        Me.CheckBox1.Text = "RS-232"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(37, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 13)
        Me.Label36.TabIndex = 82
        Me.Label36.Text = "Baud Rate"
        '
        'cmbSIf
        '
        Me.cmbSIf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSIf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSIf.FormattingEnabled = True
        Me.cmbSIf.Items.AddRange(New Object() {"RS-422", "RS-485"})
        Me.cmbSIf.Location = New System.Drawing.Point(134, 179)
        Me.cmbSIf.Name = "cmbSIf"
        Me.cmbSIf.Size = New System.Drawing.Size(74, 21)
        Me.cmbSIf.TabIndex = 88
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(134, 29)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(74, 21)
        Me.cmbBaudRate.TabIndex = 78
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(37, 182)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(78, 13)
        Me.Label37.TabIndex = 89
        Me.Label37.Text = "Serial Interface"
        '
        'cmbDataBit
        '
        Me.cmbDataBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataBit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbDataBit.FormattingEnabled = True
        Me.cmbDataBit.Items.AddRange(New Object() {"7 Bit", "8 Bit"})
        Me.cmbDataBit.Location = New System.Drawing.Point(134, 59)
        Me.cmbDataBit.Name = "cmbDataBit"
        Me.cmbDataBit.Size = New System.Drawing.Size(59, 21)
        Me.cmbDataBit.TabIndex = 79
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(37, 152)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 13)
        Me.Label38.TabIndex = 87
        Me.Label38.Text = "Flow"
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.cmbParity.Location = New System.Drawing.Point(134, 89)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(59, 21)
        Me.cmbParity.TabIndex = 80
        '
        'cmbFlow
        '
        Me.cmbFlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFlow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFlow.FormattingEnabled = True
        Me.cmbFlow.Items.AddRange(New Object() {"None", "XOnXOff", "Hardware"})
        Me.cmbFlow.Location = New System.Drawing.Point(134, 149)
        Me.cmbFlow.Name = "cmbFlow"
        Me.cmbFlow.Size = New System.Drawing.Size(74, 21)
        Me.cmbFlow.TabIndex = 86
        '
        'cmbStopBit
        '
        Me.cmbStopBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStopBit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbStopBit.FormattingEnabled = True
        Me.cmbStopBit.Items.AddRange(New Object() {"1 Bit", "2 Bit"})
        Me.cmbStopBit.Location = New System.Drawing.Point(134, 119)
        Me.cmbStopBit.Name = "cmbStopBit"
        Me.cmbStopBit.Size = New System.Drawing.Size(59, 21)
        Me.cmbStopBit.TabIndex = 81
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(37, 122)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(44, 13)
        Me.Label39.TabIndex = 85
        Me.Label39.Text = "Stop Bit"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(37, 62)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 83
        Me.Label40.Text = "Data Bits"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(37, 92)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 13)
        Me.Label44.TabIndex = 84
        Me.Label44.Text = "Parity"
        '
        'tbpPack
        '
        Me.tbpPack.BackColor = System.Drawing.Color.LightGray
        Me.tbpPack.Controls.Add(Me.Panel6)
        Me.tbpPack.Location = New System.Drawing.Point(4, 22)
        Me.tbpPack.Name = "tbpPack"
        Me.tbpPack.Size = New System.Drawing.Size(483, 352)
        Me.tbpPack.TabIndex = 4
        Me.tbpPack.Text = "Packet Control"
        Me.tbpPack.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(483, 352)
        Me.Panel6.TabIndex = 85
        '
        'Panel7
        '
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel7.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel7.Controls.Add(Me.chkDelimit)
        Me.Panel7.Controls.Add(Me.chkTmr)
        Me.Panel7.Controls.Add(Me.chkPacket)
        Me.Panel7.Controls.Add(Me.gpbDlm)
        Me.Panel7.Controls.Add(Me.Label72)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Controls.Add(Me.nudForc)
        Me.Panel7.Controls.Add(Me.Label74)
        Me.Panel7.Controls.Add(Me.Label49)
        Me.Panel7.Controls.Add(Me.Label73)
        Me.Panel7.Controls.Add(Me.nudPakLen)
        Me.Panel7.Location = New System.Drawing.Point(-20, -9)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(523, 371)
        Me.Panel7.TabIndex = 207
        '
        'chkDelimit
        '
        Me.chkDelimit.AutoSize = True
        Me.chkDelimit.Location = New System.Drawing.Point(121, 126)
        Me.chkDelimit.Name = "chkDelimit"
        Me.chkDelimit.Size = New System.Drawing.Size(59, 17)
        Me.chkDelimit.TabIndex = 218
        Me.chkDelimit.Text = "Enable"
        Me.chkDelimit.UseVisualStyleBackColor = True
        '
        'chkTmr
        '
        Me.chkTmr.AutoSize = True
        Me.chkTmr.Location = New System.Drawing.Point(121, 94)
        Me.chkTmr.Name = "chkTmr"
        Me.chkTmr.Size = New System.Drawing.Size(59, 17)
        Me.chkTmr.TabIndex = 217
        Me.chkTmr.Text = "Enable"
        Me.chkTmr.UseVisualStyleBackColor = True
        '
        'chkPacket
        '
        Me.chkPacket.AutoSize = True
        Me.chkPacket.Location = New System.Drawing.Point(121, 63)
        Me.chkPacket.Name = "chkPacket"
        Me.chkPacket.Size = New System.Drawing.Size(59, 17)
        Me.chkPacket.TabIndex = 216
        Me.chkPacket.Text = "Enable"
        Me.chkPacket.UseVisualStyleBackColor = True
        '
        'gpbDlm
        '
        Me.gpbDlm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbDlm.Controls.Add(Me.lbDelRange)
        Me.gpbDlm.Controls.Add(Me.Label10)
        Me.gpbDlm.Controls.Add(Me.cmbStripChar)
        Me.gpbDlm.Controls.Add(Me.Label45)
        Me.gpbDlm.Controls.Add(Me.Label46)
        Me.gpbDlm.Controls.Add(Me.nudDlmHex2)
        Me.gpbDlm.Controls.Add(Me.Label47)
        Me.gpbDlm.Controls.Add(Me.nudDlmHex1)
        Me.gpbDlm.Controls.Add(Me.labelDlm2)
        Me.gpbDlm.Controls.Add(Me.radDlm12)
        Me.gpbDlm.Controls.Add(Me.radDlm1)
        Me.gpbDlm.ForeColor = System.Drawing.Color.Green
        Me.gpbDlm.Location = New System.Drawing.Point(94, 154)
        Me.gpbDlm.Name = "gpbDlm"
        Me.gpbDlm.Size = New System.Drawing.Size(322, 166)
        Me.gpbDlm.TabIndex = 203
        Me.gpbDlm.TabStop = False
        Me.gpbDlm.Text = "Delimiter"
        '
        'lbDelRange
        '
        Me.lbDelRange.AutoSize = True
        Me.lbDelRange.ForeColor = System.Drawing.Color.Blue
        Me.lbDelRange.Location = New System.Drawing.Point(191, 94)
        Me.lbDelRange.Name = "lbDelRange"
        Me.lbDelRange.Size = New System.Drawing.Size(46, 13)
        Me.lbDelRange.TabIndex = 206
        Me.lbDelRange.Text = "(00 - FF)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(191, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 205
        Me.Label10.Text = "(00 - FF)"
        '
        'cmbStripChar
        '
        Me.cmbStripChar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStripChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbStripChar.FormattingEnabled = True
        Me.cmbStripChar.Items.AddRange(New Object() {"Not Used", "Used"})
        Me.cmbStripChar.Location = New System.Drawing.Point(122, 123)
        Me.cmbStripChar.Name = "cmbStripChar"
        Me.cmbStripChar.Size = New System.Drawing.Size(102, 21)
        Me.cmbStripChar.TabIndex = 204
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(17, 127)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(71, 13)
        Me.Label45.TabIndex = 203
        Me.Label45.Text = "Strip Delimiter"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(17, 34)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(69, 13)
        Me.Label46.TabIndex = 88
        Me.Label46.Text = "Delimiter Use"
        '
        'nudDlmHex2
        '
        Me.nudDlmHex2.Hexadecimal = True
        Me.nudDlmHex2.Location = New System.Drawing.Point(122, 92)
        Me.nudDlmHex2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDlmHex2.Name = "nudDlmHex2"
        Me.nudDlmHex2.Size = New System.Drawing.Size(47, 20)
        Me.nudDlmHex2.TabIndex = 87
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(17, 65)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(84, 13)
        Me.Label47.TabIndex = 84
        Me.Label47.Text = "Delimiter 1 (Hex)"
        '
        'nudDlmHex1
        '
        Me.nudDlmHex1.Hexadecimal = True
        Me.nudDlmHex1.Location = New System.Drawing.Point(122, 61)
        Me.nudDlmHex1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDlmHex1.Name = "nudDlmHex1"
        Me.nudDlmHex1.Size = New System.Drawing.Size(47, 20)
        Me.nudDlmHex1.TabIndex = 85
        '
        'labelDlm2
        '
        Me.labelDlm2.AutoSize = True
        Me.labelDlm2.ForeColor = System.Drawing.Color.Blue
        Me.labelDlm2.Location = New System.Drawing.Point(17, 96)
        Me.labelDlm2.Name = "labelDlm2"
        Me.labelDlm2.Size = New System.Drawing.Size(84, 13)
        Me.labelDlm2.TabIndex = 86
        Me.labelDlm2.Text = "Delimiter 2 (Hex)"
        '
        'radDlm12
        '
        Me.radDlm12.AutoSize = True
        Me.radDlm12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlm12.Location = New System.Drawing.Point(212, 32)
        Me.radDlm12.Name = "radDlm12"
        Me.radDlm12.Size = New System.Drawing.Size(92, 17)
        Me.radDlm12.TabIndex = 1
        Me.radDlm12.Text = "Delimiter 1 && 2"
        Me.radDlm12.UseVisualStyleBackColor = True
        '
        'radDlm1
        '
        Me.radDlm1.AutoSize = True
        Me.radDlm1.Checked = True
        Me.radDlm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlm1.Location = New System.Drawing.Point(124, 32)
        Me.radDlm1.Name = "radDlm1"
        Me.radDlm1.Size = New System.Drawing.Size(74, 17)
        Me.radDlm1.TabIndex = 0
        Me.radDlm1.TabStop = True
        Me.radDlm1.Text = "Delimiter 1"
        Me.radDlm1.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.DarkRed
        Me.Label72.Location = New System.Drawing.Point(359, 95)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(92, 13)
        Me.Label72.TabIndex = 207
        Me.Label72.Text = "msec (10 - 65535)"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(186, 95)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 13)
        Me.Label50.TabIndex = 82
        Me.Label50.Text = "Force Transmit"
        '
        'nudForc
        '
        Me.nudForc.Location = New System.Drawing.Point(286, 93)
        Me.nudForc.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudForc.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudForc.Name = "nudForc"
        Me.nudForc.Size = New System.Drawing.Size(59, 20)
        Me.nudForc.TabIndex = 83
        Me.nudForc.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Black
        Me.Label74.Location = New System.Drawing.Point(186, 127)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(83, 13)
        Me.Label74.TabIndex = 215
        Me.Label74.Text = "Delimiter Control"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(186, 64)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 13)
        Me.Label49.TabIndex = 212
        Me.Label49.Text = "Packet Length"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.DarkRed
        Me.Label73.Location = New System.Drawing.Point(359, 64)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(86, 13)
        Me.Label73.TabIndex = 214
        Me.Label73.Text = "bytes (20 - 1024)"
        '
        'nudPakLen
        '
        Me.nudPakLen.Location = New System.Drawing.Point(286, 62)
        Me.nudPakLen.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudPakLen.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudPakLen.Name = "nudPakLen"
        Me.nudPakLen.Size = New System.Drawing.Size(59, 20)
        Me.nudPakLen.TabIndex = 213
        Me.nudPakLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'tbpOptMode
        '
        Me.tbpOptMode.Controls.Add(Me.cmbOpm)
        Me.tbpOptMode.Controls.Add(Me.Label51)
        Me.tbpOptMode.Controls.Add(Me.tbcOptSet)
        Me.tbpOptMode.Location = New System.Drawing.Point(4, 22)
        Me.tbpOptMode.Name = "tbpOptMode"
        Me.tbpOptMode.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpOptMode.Size = New System.Drawing.Size(483, 352)
        Me.tbpOptMode.TabIndex = 0
        Me.tbpOptMode.Text = "Operation Mode"
        Me.tbpOptMode.UseVisualStyleBackColor = True
        '
        'cmbOpm
        '
        Me.cmbOpm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOpm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOpm.FormattingEnabled = True
        Me.cmbOpm.Items.AddRange(New Object() {"UDP", "TCP (Client)", "TCP (Server)"})
        Me.cmbOpm.Location = New System.Drawing.Point(121, 13)
        Me.cmbOpm.Name = "cmbOpm"
        Me.cmbOpm.Size = New System.Drawing.Size(86, 21)
        Me.cmbOpm.TabIndex = 200
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Blue
        Me.Label51.Location = New System.Drawing.Point(16, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(83, 13)
        Me.Label51.TabIndex = 198
        Me.Label51.Text = "Operation Mode"
        '
        'tbcOptSet
        '
        Me.tbcOptSet.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcOptSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcOptSet.Controls.Add(Me.tbpUDP)
        Me.tbcOptSet.Controls.Add(Me.tbpTCPClient)
        Me.tbcOptSet.Controls.Add(Me.tbpTCPServer)
        Me.tbcOptSet.Location = New System.Drawing.Point(0, 46)
        Me.tbcOptSet.Multiline = True
        Me.tbcOptSet.Name = "tbcOptSet"
        Me.tbcOptSet.SelectedIndex = 0
        Me.tbcOptSet.Size = New System.Drawing.Size(480, 335)
        Me.tbcOptSet.TabIndex = 197
        '
        'tbpUDP
        '
        Me.tbpUDP.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpUDP.Controls.Add(Me.numUdpCon)
        Me.tbpUDP.Controls.Add(Me.Label2)
        Me.tbpUDP.Controls.Add(Me.gpbUdpDes)
        Me.tbpUDP.Controls.Add(Me.Label55)
        Me.tbpUDP.Controls.Add(Me.nudUdpSorPort)
        Me.tbpUDP.Location = New System.Drawing.Point(4, 4)
        Me.tbpUDP.Name = "tbpUDP"
        Me.tbpUDP.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpUDP.Size = New System.Drawing.Size(472, 309)
        Me.tbpUDP.TabIndex = 1
        Me.tbpUDP.Text = "UDP"
        '
        'numUdpCon
        '
        Me.numUdpCon.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.numUdpCon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.numUdpCon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.numUdpCon.FormattingEnabled = True
        Me.numUdpCon.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.numUdpCon.Location = New System.Drawing.Point(390, 12)
        Me.numUdpCon.Name = "numUdpCon"
        Me.numUdpCon.Size = New System.Drawing.Size(61, 21)
        Me.numUdpCon.TabIndex = 207
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(272, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 206
        Me.Label2.Text = "Number of connection"
        '
        'gpbUdpDes
        '
        Me.gpbUdpDes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gpbUdpDes.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem4)
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem1)
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem3)
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem2)
        Me.gpbUdpDes.Location = New System.Drawing.Point(6, 39)
        Me.gpbUdpDes.Name = "gpbUdpDes"
        Me.gpbUdpDes.Size = New System.Drawing.Size(453, 264)
        Me.gpbUdpDes.TabIndex = 79
        Me.gpbUdpDes.TabStop = False
        Me.gpbUdpDes.Text = "UDP Mode"
        '
        'pnlUdpcRem4
        '
        Me.pnlUdpcRem4.Controls.Add(Me.Label12)
        Me.pnlUdpcRem4.Controls.Add(Me.numUdpPort4)
        Me.pnlUdpcRem4.Controls.Add(Me.ipdUdpDes4)
        Me.pnlUdpcRem4.Controls.Add(Me.Label6)
        Me.pnlUdpcRem4.Location = New System.Drawing.Point(3, 157)
        Me.pnlUdpcRem4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem4.Name = "pnlUdpcRem4"
        Me.pnlUdpcRem4.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem4.TabIndex = 112
        Me.pnlUdpcRem4.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(284, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 85
        Me.Label12.Text = "Remote Port"
        '
        'numUdpPort4
        '
        Me.numUdpPort4.Location = New System.Drawing.Point(367, 3)
        Me.numUdpPort4.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numUdpPort4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUdpPort4.Name = "numUdpPort4"
        Me.numUdpPort4.Size = New System.Drawing.Size(59, 20)
        Me.numUdpPort4.TabIndex = 83
        Me.numUdpPort4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ipdUdpDes4
        '
        Me.ipdUdpDes4.IsReadOnly = False
        Me.ipdUdpDes4.Location = New System.Drawing.Point(154, 2)
        Me.ipdUdpDes4.Name = "ipdUdpDes4"
        Me.ipdUdpDes4.Size = New System.Drawing.Size(111, 21)
        Me.ipdUdpDes4.TabIndex = 81
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(10, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 13)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "4:  Destination IP Address"
        '
        'pnlUdpcRem1
        '
        Me.pnlUdpcRem1.Controls.Add(Me.Label5)
        Me.pnlUdpcRem1.Controls.Add(Me.ipdUdpDes1)
        Me.pnlUdpcRem1.Controls.Add(Me.numUdpPort1)
        Me.pnlUdpcRem1.Controls.Add(Me.Label52)
        Me.pnlUdpcRem1.Location = New System.Drawing.Point(3, 38)
        Me.pnlUdpcRem1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem1.Name = "pnlUdpcRem1"
        Me.pnlUdpcRem1.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem1.TabIndex = 111
        Me.pnlUdpcRem1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(10, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 13)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "1:  Destination IP Address"
        '
        'ipdUdpDes1
        '
        Me.ipdUdpDes1.IsReadOnly = False
        Me.ipdUdpDes1.Location = New System.Drawing.Point(154, 3)
        Me.ipdUdpDes1.Name = "ipdUdpDes1"
        Me.ipdUdpDes1.Size = New System.Drawing.Size(111, 21)
        Me.ipdUdpDes1.TabIndex = 73
        '
        'numUdpPort1
        '
        Me.numUdpPort1.Location = New System.Drawing.Point(367, 3)
        Me.numUdpPort1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numUdpPort1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUdpPort1.Name = "numUdpPort1"
        Me.numUdpPort1.Size = New System.Drawing.Size(59, 20)
        Me.numUdpPort1.TabIndex = 79
        Me.numUdpPort1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Blue
        Me.Label52.Location = New System.Drawing.Point(284, 6)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(66, 13)
        Me.Label52.TabIndex = 82
        Me.Label52.Text = "Remote Port"
        '
        'pnlUdpcRem3
        '
        Me.pnlUdpcRem3.Controls.Add(Me.Label11)
        Me.pnlUdpcRem3.Controls.Add(Me.numUdpPort3)
        Me.pnlUdpcRem3.Controls.Add(Me.ipdUdpDes3)
        Me.pnlUdpcRem3.Controls.Add(Me.Label3)
        Me.pnlUdpcRem3.Location = New System.Drawing.Point(3, 116)
        Me.pnlUdpcRem3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem3.Name = "pnlUdpcRem3"
        Me.pnlUdpcRem3.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem3.TabIndex = 111
        Me.pnlUdpcRem3.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(284, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 84
        Me.Label11.Text = "Remote Port"
        '
        'numUdpPort3
        '
        Me.numUdpPort3.Location = New System.Drawing.Point(367, 3)
        Me.numUdpPort3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numUdpPort3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUdpPort3.Name = "numUdpPort3"
        Me.numUdpPort3.Size = New System.Drawing.Size(59, 20)
        Me.numUdpPort3.TabIndex = 83
        Me.numUdpPort3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ipdUdpDes3
        '
        Me.ipdUdpDes3.IsReadOnly = False
        Me.ipdUdpDes3.Location = New System.Drawing.Point(154, 2)
        Me.ipdUdpDes3.Name = "ipdUdpDes3"
        Me.ipdUdpDes3.Size = New System.Drawing.Size(111, 21)
        Me.ipdUdpDes3.TabIndex = 81
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(10, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 13)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "3:  Destination IP Address"
        '
        'pnlUdpcRem2
        '
        Me.pnlUdpcRem2.Controls.Add(Me.Label1)
        Me.pnlUdpcRem2.Controls.Add(Me.numUdpPort2)
        Me.pnlUdpcRem2.Controls.Add(Me.Label4)
        Me.pnlUdpcRem2.Controls.Add(Me.ipdUdpDes2)
        Me.pnlUdpcRem2.Location = New System.Drawing.Point(3, 76)
        Me.pnlUdpcRem2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem2.Name = "pnlUdpcRem2"
        Me.pnlUdpcRem2.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem2.TabIndex = 110
        Me.pnlUdpcRem2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(284, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Remote Port"
        '
        'numUdpPort2
        '
        Me.numUdpPort2.Location = New System.Drawing.Point(367, 3)
        Me.numUdpPort2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numUdpPort2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUdpPort2.Name = "numUdpPort2"
        Me.numUdpPort2.Size = New System.Drawing.Size(59, 20)
        Me.numUdpPort2.TabIndex = 83
        Me.numUdpPort2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(10, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 13)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "2:  Destination IP Address"
        '
        'ipdUdpDes2
        '
        Me.ipdUdpDes2.IsReadOnly = False
        Me.ipdUdpDes2.Location = New System.Drawing.Point(154, 2)
        Me.ipdUdpDes2.Name = "ipdUdpDes2"
        Me.ipdUdpDes2.Size = New System.Drawing.Size(111, 21)
        Me.ipdUdpDes2.TabIndex = 75
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(67, 15)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(81, 13)
        Me.Label55.TabIndex = 78
        Me.Label55.Text = "Local listen port"
        '
        'nudUdpSorPort
        '
        Me.nudUdpSorPort.Location = New System.Drawing.Point(170, 13)
        Me.nudUdpSorPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudUdpSorPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUdpSorPort.Name = "nudUdpSorPort"
        Me.nudUdpSorPort.Size = New System.Drawing.Size(59, 20)
        Me.nudUdpSorPort.TabIndex = 79
        Me.nudUdpSorPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tbpTCPClient
        '
        Me.tbpTCPClient.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpTCPClient.Controls.Add(Me.cmbTcpcNum)
        Me.tbpTCPClient.Controls.Add(Me.Label89)
        Me.tbpTCPClient.Controls.Add(Me.GroupBox3)
        Me.tbpTCPClient.Location = New System.Drawing.Point(4, 4)
        Me.tbpTCPClient.Name = "tbpTCPClient"
        Me.tbpTCPClient.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTCPClient.Size = New System.Drawing.Size(472, 309)
        Me.tbpTCPClient.TabIndex = 0
        Me.tbpTCPClient.Text = "TCP (Client)"
        '
        'cmbTcpcNum
        '
        Me.cmbTcpcNum.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbTcpcNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTcpcNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTcpcNum.FormattingEnabled = True
        Me.cmbTcpcNum.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cmbTcpcNum.Location = New System.Drawing.Point(368, 10)
        Me.cmbTcpcNum.Name = "cmbTcpcNum"
        Me.cmbTcpcNum.Size = New System.Drawing.Size(61, 21)
        Me.cmbTcpcNum.TabIndex = 205
        '
        'Label89
        '
        Me.Label89.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label89.AutoSize = True
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.Location = New System.Drawing.Point(250, 13)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(112, 13)
        Me.Label89.TabIndex = 204
        Me.Label89.Text = "Number of connection"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox3.Controls.Add(Me.pnlTcpcRem4)
        Me.GroupBox3.Controls.Add(Me.pnlTcpcRem3)
        Me.GroupBox3.Controls.Add(Me.pnlTcpcRem2)
        Me.GroupBox3.Controls.Add(Me.pnlTcpcRem1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 41)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(460, 255)
        Me.GroupBox3.TabIndex = 203
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Remote"
        '
        'pnlTcpcRem4
        '
        Me.pnlTcpcRem4.Controls.Add(Me.Label9)
        Me.pnlTcpcRem4.Controls.Add(Me.nudTcpcRemPort4)
        Me.pnlTcpcRem4.Controls.Add(Me.ipdTcpcRem4)
        Me.pnlTcpcRem4.Controls.Add(Me.Label78)
        Me.pnlTcpcRem4.Location = New System.Drawing.Point(6, 150)
        Me.pnlTcpcRem4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpcRem4.Name = "pnlTcpcRem4"
        Me.pnlTcpcRem4.Size = New System.Drawing.Size(448, 26)
        Me.pnlTcpcRem4.TabIndex = 111
        Me.pnlTcpcRem4.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(282, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 13)
        Me.Label9.TabIndex = 87
        Me.Label9.Text = "Port"
        '
        'nudTcpcRemPort4
        '
        Me.nudTcpcRemPort4.Location = New System.Drawing.Point(334, 2)
        Me.nudTcpcRemPort4.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpcRemPort4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpcRemPort4.Name = "nudTcpcRemPort4"
        Me.nudTcpcRemPort4.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpcRemPort4.TabIndex = 83
        Me.nudTcpcRemPort4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ipdTcpcRem4
        '
        Me.ipdTcpcRem4.IsReadOnly = False
        Me.ipdTcpcRem4.Location = New System.Drawing.Point(116, 2)
        Me.ipdTcpcRem4.Name = "ipdTcpcRem4"
        Me.ipdTcpcRem4.Size = New System.Drawing.Size(111, 21)
        Me.ipdTcpcRem4.TabIndex = 81
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.ForeColor = System.Drawing.Color.Blue
        Me.Label78.Location = New System.Drawing.Point(13, 6)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(73, 13)
        Me.Label78.TabIndex = 80
        Me.Label78.Text = "4:  IP Address"
        '
        'pnlTcpcRem3
        '
        Me.pnlTcpcRem3.Controls.Add(Me.Label8)
        Me.pnlTcpcRem3.Controls.Add(Me.nudTcpcRemPort3)
        Me.pnlTcpcRem3.Controls.Add(Me.ipdTcpcRem3)
        Me.pnlTcpcRem3.Controls.Add(Me.Label80)
        Me.pnlTcpcRem3.Location = New System.Drawing.Point(6, 112)
        Me.pnlTcpcRem3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpcRem3.Name = "pnlTcpcRem3"
        Me.pnlTcpcRem3.Size = New System.Drawing.Size(448, 26)
        Me.pnlTcpcRem3.TabIndex = 110
        Me.pnlTcpcRem3.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(282, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Port"
        '
        'nudTcpcRemPort3
        '
        Me.nudTcpcRemPort3.Location = New System.Drawing.Point(334, 2)
        Me.nudTcpcRemPort3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpcRemPort3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpcRemPort3.Name = "nudTcpcRemPort3"
        Me.nudTcpcRemPort3.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpcRemPort3.TabIndex = 83
        Me.nudTcpcRemPort3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ipdTcpcRem3
        '
        Me.ipdTcpcRem3.IsReadOnly = False
        Me.ipdTcpcRem3.Location = New System.Drawing.Point(116, 2)
        Me.ipdTcpcRem3.Name = "ipdTcpcRem3"
        Me.ipdTcpcRem3.Size = New System.Drawing.Size(111, 21)
        Me.ipdTcpcRem3.TabIndex = 81
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.ForeColor = System.Drawing.Color.Blue
        Me.Label80.Location = New System.Drawing.Point(13, 6)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(73, 13)
        Me.Label80.TabIndex = 80
        Me.Label80.Text = "3:  IP Address"
        '
        'pnlTcpcRem2
        '
        Me.pnlTcpcRem2.Controls.Add(Me.Label7)
        Me.pnlTcpcRem2.Controls.Add(Me.nudTcpcRemPort2)
        Me.pnlTcpcRem2.Controls.Add(Me.ipdTcpcRem2)
        Me.pnlTcpcRem2.Controls.Add(Me.Label76)
        Me.pnlTcpcRem2.Location = New System.Drawing.Point(6, 70)
        Me.pnlTcpcRem2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpcRem2.Name = "pnlTcpcRem2"
        Me.pnlTcpcRem2.Size = New System.Drawing.Size(448, 26)
        Me.pnlTcpcRem2.TabIndex = 109
        Me.pnlTcpcRem2.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(282, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Port"
        '
        'nudTcpcRemPort2
        '
        Me.nudTcpcRemPort2.Location = New System.Drawing.Point(334, 2)
        Me.nudTcpcRemPort2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpcRemPort2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpcRemPort2.Name = "nudTcpcRemPort2"
        Me.nudTcpcRemPort2.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpcRemPort2.TabIndex = 83
        Me.nudTcpcRemPort2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ipdTcpcRem2
        '
        Me.ipdTcpcRem2.IsReadOnly = False
        Me.ipdTcpcRem2.Location = New System.Drawing.Point(116, 2)
        Me.ipdTcpcRem2.Name = "ipdTcpcRem2"
        Me.ipdTcpcRem2.Size = New System.Drawing.Size(111, 21)
        Me.ipdTcpcRem2.TabIndex = 81
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.ForeColor = System.Drawing.Color.Blue
        Me.Label76.Location = New System.Drawing.Point(13, 6)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(73, 13)
        Me.Label76.TabIndex = 80
        Me.Label76.Text = "2:  IP Address"
        '
        'pnlTcpcRem1
        '
        Me.pnlTcpcRem1.Controls.Add(Me.Label58)
        Me.pnlTcpcRem1.Controls.Add(Me.txtTcpcRem1)
        Me.pnlTcpcRem1.Controls.Add(Me.nudTcpcRemPort1)
        Me.pnlTcpcRem1.Controls.Add(Me.ipdTcpcRem1)
        Me.pnlTcpcRem1.Controls.Add(Me.Label59)
        Me.pnlTcpcRem1.Location = New System.Drawing.Point(6, 29)
        Me.pnlTcpcRem1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpcRem1.Name = "pnlTcpcRem1"
        Me.pnlTcpcRem1.Size = New System.Drawing.Size(448, 26)
        Me.pnlTcpcRem1.TabIndex = 108
        Me.pnlTcpcRem1.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.Blue
        Me.Label58.Location = New System.Drawing.Point(282, 6)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(26, 13)
        Me.Label58.TabIndex = 82
        Me.Label58.Text = "Port"
        '
        'txtTcpcRem1
        '
        Me.txtTcpcRem1.Location = New System.Drawing.Point(116, 2)
        Me.txtTcpcRem1.MaxLength = 32
        Me.txtTcpcRem1.Name = "txtTcpcRem1"
        Me.txtTcpcRem1.Size = New System.Drawing.Size(111, 20)
        Me.txtTcpcRem1.TabIndex = 84
        '
        'nudTcpcRemPort1
        '
        Me.nudTcpcRemPort1.Location = New System.Drawing.Point(334, 2)
        Me.nudTcpcRemPort1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpcRemPort1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpcRemPort1.Name = "nudTcpcRemPort1"
        Me.nudTcpcRemPort1.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpcRemPort1.TabIndex = 83
        Me.nudTcpcRemPort1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ipdTcpcRem1
        '
        Me.ipdTcpcRem1.IsReadOnly = False
        Me.ipdTcpcRem1.Location = New System.Drawing.Point(116, 2)
        Me.ipdTcpcRem1.Name = "ipdTcpcRem1"
        Me.ipdTcpcRem1.Size = New System.Drawing.Size(111, 21)
        Me.ipdTcpcRem1.TabIndex = 81
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(13, 6)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(93, 13)
        Me.Label59.TabIndex = 80
        Me.Label59.Text = "1:  IP / HostName"
        '
        'tbpTCPServer
        '
        Me.tbpTCPServer.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpTCPServer.Controls.Add(Me.cmbTcpServerNum)
        Me.tbpTCPServer.Controls.Add(Me.Label32)
        Me.tbpTCPServer.Controls.Add(Me.GroupBox4)
        Me.tbpTCPServer.Location = New System.Drawing.Point(4, 4)
        Me.tbpTCPServer.Name = "tbpTCPServer"
        Me.tbpTCPServer.Size = New System.Drawing.Size(472, 309)
        Me.tbpTCPServer.TabIndex = 2
        Me.tbpTCPServer.Text = "TCP (Server)"
        '
        'cmbTcpServerNum
        '
        Me.cmbTcpServerNum.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbTcpServerNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTcpServerNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTcpServerNum.FormattingEnabled = True
        Me.cmbTcpServerNum.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cmbTcpServerNum.Location = New System.Drawing.Point(368, 11)
        Me.cmbTcpServerNum.Name = "cmbTcpServerNum"
        Me.cmbTcpServerNum.Size = New System.Drawing.Size(61, 21)
        Me.cmbTcpServerNum.TabIndex = 208
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(266, 14)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(96, 13)
        Me.Label32.TabIndex = 207
        Me.Label32.Text = "Number of Server :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox4.Controls.Add(Me.pnlTcpServer4)
        Me.GroupBox4.Controls.Add(Me.pnlTcpServer3)
        Me.GroupBox4.Controls.Add(Me.pnlTcpServer2)
        Me.GroupBox4.Controls.Add(Me.pnlTcpServer1)
        Me.GroupBox4.Location = New System.Drawing.Point(43, 42)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(386, 255)
        Me.GroupBox4.TabIndex = 206
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Server"
        '
        'pnlTcpServer4
        '
        Me.pnlTcpServer4.Controls.Add(Me.Label109)
        Me.pnlTcpServer4.Controls.Add(Me.nudTcpServerTmout4)
        Me.pnlTcpServer4.Controls.Add(Me.nudTcpServerPort4)
        Me.pnlTcpServer4.Controls.Add(Me.Label98)
        Me.pnlTcpServer4.Controls.Add(Me.Label99)
        Me.pnlTcpServer4.Location = New System.Drawing.Point(6, 144)
        Me.pnlTcpServer4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpServer4.Name = "pnlTcpServer4"
        Me.pnlTcpServer4.Size = New System.Drawing.Size(374, 26)
        Me.pnlTcpServer4.TabIndex = 111
        Me.pnlTcpServer4.Visible = False
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.ForeColor = System.Drawing.Color.DarkRed
        Me.Label109.Location = New System.Drawing.Point(190, 6)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(37, 13)
        Me.Label109.TabIndex = 87
        Me.Label109.Text = "mSec."
        '
        'nudTcpServerTmout4
        '
        Me.nudTcpServerTmout4.Location = New System.Drawing.Point(116, 4)
        Me.nudTcpServerTmout4.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerTmout4.Name = "nudTcpServerTmout4"
        Me.nudTcpServerTmout4.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerTmout4.TabIndex = 86
        Me.nudTcpServerTmout4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudTcpServerPort4
        '
        Me.nudTcpServerPort4.Location = New System.Drawing.Point(292, 4)
        Me.nudTcpServerPort4.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerPort4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpServerPort4.Name = "nudTcpServerPort4"
        Me.nudTcpServerPort4.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerPort4.TabIndex = 83
        Me.nudTcpServerPort4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.ForeColor = System.Drawing.Color.Blue
        Me.Label98.Location = New System.Drawing.Point(246, 6)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(26, 13)
        Me.Label98.TabIndex = 82
        Me.Label98.Text = "Port"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.ForeColor = System.Drawing.Color.Blue
        Me.Label99.Location = New System.Drawing.Point(23, 6)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(71, 13)
        Me.Label99.TabIndex = 80
        Me.Label99.Text = "4 :   Idle Time"
        '
        'pnlTcpServer3
        '
        Me.pnlTcpServer3.Controls.Add(Me.Label108)
        Me.pnlTcpServer3.Controls.Add(Me.nudTcpServerTmout3)
        Me.pnlTcpServer3.Controls.Add(Me.nudTcpServerPort3)
        Me.pnlTcpServer3.Controls.Add(Me.Label100)
        Me.pnlTcpServer3.Controls.Add(Me.Label101)
        Me.pnlTcpServer3.Location = New System.Drawing.Point(6, 105)
        Me.pnlTcpServer3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpServer3.Name = "pnlTcpServer3"
        Me.pnlTcpServer3.Size = New System.Drawing.Size(374, 26)
        Me.pnlTcpServer3.TabIndex = 110
        Me.pnlTcpServer3.Visible = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.ForeColor = System.Drawing.Color.DarkRed
        Me.Label108.Location = New System.Drawing.Point(190, 6)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(37, 13)
        Me.Label108.TabIndex = 87
        Me.Label108.Text = "mSec."
        '
        'nudTcpServerTmout3
        '
        Me.nudTcpServerTmout3.Location = New System.Drawing.Point(116, 4)
        Me.nudTcpServerTmout3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerTmout3.Name = "nudTcpServerTmout3"
        Me.nudTcpServerTmout3.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerTmout3.TabIndex = 86
        Me.nudTcpServerTmout3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudTcpServerPort3
        '
        Me.nudTcpServerPort3.Location = New System.Drawing.Point(292, 4)
        Me.nudTcpServerPort3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerPort3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpServerPort3.Name = "nudTcpServerPort3"
        Me.nudTcpServerPort3.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerPort3.TabIndex = 83
        Me.nudTcpServerPort3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.ForeColor = System.Drawing.Color.Blue
        Me.Label100.Location = New System.Drawing.Point(246, 6)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(26, 13)
        Me.Label100.TabIndex = 82
        Me.Label100.Text = "Port"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.ForeColor = System.Drawing.Color.Blue
        Me.Label101.Location = New System.Drawing.Point(23, 6)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(71, 13)
        Me.Label101.TabIndex = 80
        Me.Label101.Text = "3 :   Idle Time"
        '
        'pnlTcpServer2
        '
        Me.pnlTcpServer2.Controls.Add(Me.Label107)
        Me.pnlTcpServer2.Controls.Add(Me.nudTcpServerTmout2)
        Me.pnlTcpServer2.Controls.Add(Me.nudTcpServerPort2)
        Me.pnlTcpServer2.Controls.Add(Me.Label102)
        Me.pnlTcpServer2.Controls.Add(Me.Label103)
        Me.pnlTcpServer2.Location = New System.Drawing.Point(6, 67)
        Me.pnlTcpServer2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpServer2.Name = "pnlTcpServer2"
        Me.pnlTcpServer2.Size = New System.Drawing.Size(374, 26)
        Me.pnlTcpServer2.TabIndex = 109
        Me.pnlTcpServer2.Visible = False
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.ForeColor = System.Drawing.Color.DarkRed
        Me.Label107.Location = New System.Drawing.Point(190, 6)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(37, 13)
        Me.Label107.TabIndex = 87
        Me.Label107.Text = "mSec."
        '
        'nudTcpServerTmout2
        '
        Me.nudTcpServerTmout2.Location = New System.Drawing.Point(116, 4)
        Me.nudTcpServerTmout2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerTmout2.Name = "nudTcpServerTmout2"
        Me.nudTcpServerTmout2.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerTmout2.TabIndex = 86
        Me.nudTcpServerTmout2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudTcpServerPort2
        '
        Me.nudTcpServerPort2.Location = New System.Drawing.Point(292, 4)
        Me.nudTcpServerPort2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerPort2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpServerPort2.Name = "nudTcpServerPort2"
        Me.nudTcpServerPort2.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerPort2.TabIndex = 83
        Me.nudTcpServerPort2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.ForeColor = System.Drawing.Color.Blue
        Me.Label102.Location = New System.Drawing.Point(246, 6)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(26, 13)
        Me.Label102.TabIndex = 82
        Me.Label102.Text = "Port"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.ForeColor = System.Drawing.Color.Blue
        Me.Label103.Location = New System.Drawing.Point(23, 6)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(71, 13)
        Me.Label103.TabIndex = 80
        Me.Label103.Text = "2 :   Idle Time"
        '
        'pnlTcpServer1
        '
        Me.pnlTcpServer1.Controls.Add(Me.Label106)
        Me.pnlTcpServer1.Controls.Add(Me.nudTcpServerTmout1)
        Me.pnlTcpServer1.Controls.Add(Me.nudTcpServerPort1)
        Me.pnlTcpServer1.Controls.Add(Me.Label104)
        Me.pnlTcpServer1.Controls.Add(Me.Label105)
        Me.pnlTcpServer1.Location = New System.Drawing.Point(6, 29)
        Me.pnlTcpServer1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpServer1.Name = "pnlTcpServer1"
        Me.pnlTcpServer1.Size = New System.Drawing.Size(374, 26)
        Me.pnlTcpServer1.TabIndex = 108
        Me.pnlTcpServer1.Visible = False
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.ForeColor = System.Drawing.Color.DarkRed
        Me.Label106.Location = New System.Drawing.Point(190, 6)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(37, 13)
        Me.Label106.TabIndex = 85
        Me.Label106.Text = "mSec."
        '
        'nudTcpServerTmout1
        '
        Me.nudTcpServerTmout1.Location = New System.Drawing.Point(116, 4)
        Me.nudTcpServerTmout1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerTmout1.Name = "nudTcpServerTmout1"
        Me.nudTcpServerTmout1.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerTmout1.TabIndex = 84
        Me.nudTcpServerTmout1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudTcpServerPort1
        '
        Me.nudTcpServerPort1.Location = New System.Drawing.Point(292, 4)
        Me.nudTcpServerPort1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTcpServerPort1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTcpServerPort1.Name = "nudTcpServerPort1"
        Me.nudTcpServerPort1.Size = New System.Drawing.Size(59, 20)
        Me.nudTcpServerPort1.TabIndex = 83
        Me.nudTcpServerPort1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.ForeColor = System.Drawing.Color.Blue
        Me.Label104.Location = New System.Drawing.Point(246, 6)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(26, 13)
        Me.Label104.TabIndex = 82
        Me.Label104.Text = "Port"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.ForeColor = System.Drawing.Color.Blue
        Me.Label105.Location = New System.Drawing.Point(23, 6)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(71, 13)
        Me.Label105.TabIndex = 80
        Me.Label105.Text = "1 :   Idle Time"
        '
        'tbpAbout
        '
        Me.tbpAbout.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpAbout.Controls.Add(Me.btnWrSerial)
        Me.tbpAbout.Controls.Add(Me.btnWrMac)
        Me.tbpAbout.Controls.Add(Me.Panel4)
        Me.tbpAbout.Location = New System.Drawing.Point(4, 22)
        Me.tbpAbout.Name = "tbpAbout"
        Me.tbpAbout.Size = New System.Drawing.Size(483, 352)
        Me.tbpAbout.TabIndex = 5
        Me.tbpAbout.Text = "About"
        '
        'btnWrSerial
        '
        Me.btnWrSerial.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnWrSerial.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnWrSerial.Location = New System.Drawing.Point(205, 307)
        Me.btnWrSerial.Name = "btnWrSerial"
        Me.btnWrSerial.Size = New System.Drawing.Size(73, 23)
        Me.btnWrSerial.TabIndex = 275
        Me.btnWrSerial.TabStop = False
        Me.btnWrSerial.Text = "Write Serial"
        Me.btnWrSerial.UseVisualStyleBackColor = False
        Me.btnWrSerial.Visible = False
        '
        'btnWrMac
        '
        Me.btnWrMac.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnWrMac.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnWrMac.Location = New System.Drawing.Point(190, 278)
        Me.btnWrMac.Name = "btnWrMac"
        Me.btnWrMac.Size = New System.Drawing.Size(103, 23)
        Me.btnWrMac.TabIndex = 273
        Me.btnWrMac.TabStop = False
        Me.btnWrMac.Text = "Write MacAddress"
        Me.btnWrMac.UseVisualStyleBackColor = False
        Me.btnWrMac.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel4.Controls.Add(Me.txtSerial)
        Me.Panel4.Controls.Add(Me.Label63)
        Me.Panel4.Controls.Add(Me.Label64)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.lblMduName)
        Me.Panel4.Controls.Add(Me.Label70)
        Me.Panel4.Controls.Add(Me.lblMduVer)
        Me.Panel4.Controls.Add(Me.Label71)
        Me.Panel4.Location = New System.Drawing.Point(79, 57)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(325, 205)
        Me.Panel4.TabIndex = 272
        '
        'txtSerial
        '
        Me.txtSerial.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtSerial.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial.Location = New System.Drawing.Point(154, 163)
        Me.txtSerial.MaxLength = 4
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(36, 13)
        Me.txtSerial.TabIndex = 284
        Me.txtSerial.TabStop = False
        Me.txtSerial.Text = "-"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(32, 163)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(73, 13)
        Me.Label63.TabIndex = 281
        Me.Label63.Text = "Serial Number"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.Blue
        Me.Label64.Location = New System.Drawing.Point(32, 120)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(66, 13)
        Me.Label64.TabIndex = 280
        Me.Label64.Text = "MacAddress"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtMac1)
        Me.Panel5.Controls.Add(Me.txtMac6)
        Me.Panel5.Controls.Add(Me.txtMac2)
        Me.Panel5.Controls.Add(Me.txtMac5)
        Me.Panel5.Controls.Add(Me.txtMac3)
        Me.Panel5.Controls.Add(Me.txtMac4)
        Me.Panel5.Controls.Add(Me.Label65)
        Me.Panel5.Controls.Add(Me.Label66)
        Me.Panel5.Controls.Add(Me.Label67)
        Me.Panel5.Controls.Add(Me.Label68)
        Me.Panel5.Controls.Add(Me.Label69)
        Me.Panel5.Location = New System.Drawing.Point(149, 117)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(137, 19)
        Me.Panel5.TabIndex = 279
        '
        'txtMac1
        '
        Me.txtMac1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtMac1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMac1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMac1.Location = New System.Drawing.Point(1, 2)
        Me.txtMac1.MaxLength = 2
        Me.txtMac1.Name = "txtMac1"
        Me.txtMac1.ReadOnly = True
        Me.txtMac1.Size = New System.Drawing.Size(20, 13)
        Me.txtMac1.TabIndex = 273
        Me.txtMac1.TabStop = False
        Me.txtMac1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMac6
        '
        Me.txtMac6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtMac6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMac6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMac6.Location = New System.Drawing.Point(116, 2)
        Me.txtMac6.MaxLength = 2
        Me.txtMac6.Name = "txtMac6"
        Me.txtMac6.ReadOnly = True
        Me.txtMac6.Size = New System.Drawing.Size(20, 13)
        Me.txtMac6.TabIndex = 278
        Me.txtMac6.TabStop = False
        Me.txtMac6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMac2
        '
        Me.txtMac2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtMac2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMac2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMac2.Location = New System.Drawing.Point(24, 2)
        Me.txtMac2.MaxLength = 2
        Me.txtMac2.Name = "txtMac2"
        Me.txtMac2.ReadOnly = True
        Me.txtMac2.Size = New System.Drawing.Size(20, 13)
        Me.txtMac2.TabIndex = 274
        Me.txtMac2.TabStop = False
        Me.txtMac2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMac5
        '
        Me.txtMac5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtMac5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMac5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMac5.Location = New System.Drawing.Point(93, 2)
        Me.txtMac5.MaxLength = 2
        Me.txtMac5.Name = "txtMac5"
        Me.txtMac5.ReadOnly = True
        Me.txtMac5.Size = New System.Drawing.Size(20, 13)
        Me.txtMac5.TabIndex = 277
        Me.txtMac5.TabStop = False
        Me.txtMac5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMac3
        '
        Me.txtMac3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtMac3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMac3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMac3.Location = New System.Drawing.Point(47, 2)
        Me.txtMac3.MaxLength = 2
        Me.txtMac3.Name = "txtMac3"
        Me.txtMac3.ReadOnly = True
        Me.txtMac3.Size = New System.Drawing.Size(20, 13)
        Me.txtMac3.TabIndex = 275
        Me.txtMac3.TabStop = False
        Me.txtMac3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMac4
        '
        Me.txtMac4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtMac4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMac4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMac4.Location = New System.Drawing.Point(70, 2)
        Me.txtMac4.MaxLength = 2
        Me.txtMac4.Name = "txtMac4"
        Me.txtMac4.ReadOnly = True
        Me.txtMac4.Size = New System.Drawing.Size(20, 13)
        Me.txtMac4.TabIndex = 276
        Me.txtMac4.TabStop = False
        Me.txtMac4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(110, 1)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(10, 13)
        Me.Label65.TabIndex = 283
        Me.Label65.Text = ":"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(87, 1)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(10, 13)
        Me.Label66.TabIndex = 282
        Me.Label66.Text = ":"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(64, 1)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(10, 13)
        Me.Label67.TabIndex = 281
        Me.Label67.Text = ":"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(41, 1)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(10, 13)
        Me.Label68.TabIndex = 280
        Me.Label68.Text = ":"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(18, 1)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(10, 13)
        Me.Label69.TabIndex = 279
        Me.Label69.Text = ":"
        '
        'lblMduName
        '
        Me.lblMduName.AutoSize = True
        Me.lblMduName.ForeColor = System.Drawing.Color.Black
        Me.lblMduName.Location = New System.Drawing.Point(151, 34)
        Me.lblMduName.Name = "lblMduName"
        Me.lblMduName.Size = New System.Drawing.Size(34, 13)
        Me.lblMduName.TabIndex = 273
        Me.lblMduName.Text = "RC33"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.Blue
        Me.Label70.Location = New System.Drawing.Point(32, 34)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(73, 13)
        Me.Label70.TabIndex = 272
        Me.Label70.Text = "Module Name"
        '
        'lblMduVer
        '
        Me.lblMduVer.AutoSize = True
        Me.lblMduVer.ForeColor = System.Drawing.Color.Black
        Me.lblMduVer.Location = New System.Drawing.Point(151, 77)
        Me.lblMduVer.Name = "lblMduVer"
        Me.lblMduVer.Size = New System.Drawing.Size(38, 13)
        Me.lblMduVer.TabIndex = 271
        Me.lblMduVer.Text = "V1.1.0"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.ForeColor = System.Drawing.Color.Blue
        Me.Label71.Location = New System.Drawing.Point(32, 77)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(91, 13)
        Me.Label71.TabIndex = 270
        Me.Label71.Text = "Hardware Version"
        '
        'frmConfig
        '
        Me.AcceptButton = Me.btnWrite
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.tbcCfg)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.btnWrite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmConfig"
        Me.tbcCfg.ResumeLayout(False)
        Me.tbpNetwork.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlUserDNS.ResumeLayout(False)
        Me.pnlUserDNS.PerformLayout()
        Me.gpbOnUserDNS.ResumeLayout(False)
        Me.gpbOnUserDNS.PerformLayout()
        Me.pnlDhcp.ResumeLayout(False)
        Me.pnlDhcp.PerformLayout()
        Me.gpbOffDHCP.ResumeLayout(False)
        Me.gpbOffDHCP.PerformLayout()
        Me.tbpSerial.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tbpPack.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.gpbDlm.ResumeLayout(False)
        Me.gpbDlm.PerformLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudForc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpOptMode.ResumeLayout(False)
        Me.tbpOptMode.PerformLayout()
        Me.tbcOptSet.ResumeLayout(False)
        Me.tbpUDP.ResumeLayout(False)
        Me.tbpUDP.PerformLayout()
        Me.gpbUdpDes.ResumeLayout(False)
        Me.pnlUdpcRem4.ResumeLayout(False)
        Me.pnlUdpcRem4.PerformLayout()
        CType(Me.numUdpPort4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUdpcRem1.ResumeLayout(False)
        Me.pnlUdpcRem1.PerformLayout()
        CType(Me.numUdpPort1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUdpcRem3.ResumeLayout(False)
        Me.pnlUdpcRem3.PerformLayout()
        CType(Me.numUdpPort3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUdpcRem2.ResumeLayout(False)
        Me.pnlUdpcRem2.PerformLayout()
        CType(Me.numUdpPort2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUdpSorPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpTCPClient.ResumeLayout(False)
        Me.tbpTCPClient.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.pnlTcpcRem4.ResumeLayout(False)
        Me.pnlTcpcRem4.PerformLayout()
        CType(Me.nudTcpcRemPort4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTcpcRem3.ResumeLayout(False)
        Me.pnlTcpcRem3.PerformLayout()
        CType(Me.nudTcpcRemPort3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTcpcRem2.ResumeLayout(False)
        Me.pnlTcpcRem2.PerformLayout()
        CType(Me.nudTcpcRemPort2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTcpcRem1.ResumeLayout(False)
        Me.pnlTcpcRem1.PerformLayout()
        CType(Me.nudTcpcRemPort1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpTCPServer.ResumeLayout(False)
        Me.tbpTCPServer.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.pnlTcpServer4.ResumeLayout(False)
        Me.pnlTcpServer4.PerformLayout()
        CType(Me.nudTcpServerTmout4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTcpServerPort4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTcpServer3.ResumeLayout(False)
        Me.pnlTcpServer3.PerformLayout()
        CType(Me.nudTcpServerTmout3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTcpServerPort3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTcpServer2.ResumeLayout(False)
        Me.pnlTcpServer2.PerformLayout()
        CType(Me.nudTcpServerTmout2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTcpServerPort2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTcpServer1.ResumeLayout(False)
        Me.pnlTcpServer1.PerformLayout()
        CType(Me.nudTcpServerTmout1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTcpServerPort1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAbout.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
