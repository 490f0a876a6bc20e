Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tmrDelayConnect = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDispDelay = New System.Windows.Forms.Timer(Me.components)
        Me.spcIOConf = New System.Windows.Forms.SplitContainer
        Me.chkVsbDetail = New System.Windows.Forms.CheckBox
        Me.trvIO = New System.Windows.Forms.TreeView
        Me.tabIOType = New System.Windows.Forms.TabControl
        Me.tpgAi = New System.Windows.Forms.TabPage
        Me.lblBias = New System.Windows.Forms.Label
        Me.lblZero = New System.Windows.Forms.Label
        Me.chkAiEnb = New System.Windows.Forms.CheckBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblSpan = New System.Windows.Forms.Label
        Me.lblAi = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtAiRter = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtAiMinScal = New System.Windows.Forms.TextBox
        Me.txtAiMaxScal = New System.Windows.Forms.TextBox
        Me.txtAiMinIn = New System.Windows.Forms.TextBox
        Me.txtAiMaxIn = New System.Windows.Forms.TextBox
        Me.lblRter = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbAiType = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.nudAiPoint = New System.Windows.Forms.NumericUpDown
        Me.txtAiUnit = New System.Windows.Forms.TextBox
        Me.txtAiName = New System.Windows.Forms.TextBox
        Me.tpgDi = New System.Windows.Forms.TabPage
        Me.chkDiEnb = New System.Windows.Forms.CheckBox
        Me.txtDiOfflbl = New System.Windows.Forms.TextBox
        Me.txtDiOnlbl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDiName = New System.Windows.Forms.TextBox
        Me.lblDi = New System.Windows.Forms.Label
        Me.tpgDo = New System.Windows.Forms.TabPage
        Me.chkDoEnb = New System.Windows.Forms.CheckBox
        Me.txtDoOfflbl = New System.Windows.Forms.TextBox
        Me.txtDoOnlbl = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDoName = New System.Windows.Forms.TextBox
        Me.lblDo = New System.Windows.Forms.Label
        Me.tpgCt = New System.Windows.Forms.TabPage
        Me.txtCtOffset = New System.Windows.Forms.TextBox
        Me.txtCtMulti = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.nudCtPoint = New System.Windows.Forms.NumericUpDown
        Me.txtCtUnit = New System.Windows.Forms.TextBox
        Me.txtCtName = New System.Windows.Forms.TextBox
        Me.chkCtEnb = New System.Windows.Forms.CheckBox
        Me.lblCt = New System.Windows.Forms.Label
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tspb1 = New System.Windows.Forms.ToolStripProgressBar
        Me.msp1 = New System.Windows.Forms.MenuStrip
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSelCon = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbSelCon = New System.Windows.Forms.ToolStripComboBox
        Me.tsmiModule = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLanSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUsbWr = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUsbRd = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUsbReboot = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUsbWrDef = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.tbcSelCon = New System.Windows.Forms.TabControl
        Me.tbpSelUSB = New System.Windows.Forms.TabPage
        Me.pnlSelUSB = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tslUsbSw = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbUsbWr = New System.Windows.Forms.ToolStripButton
        Me.tsbUsbRd = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbUsbRe = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbUsbWrDef = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbUsbCon = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbUsbOpen = New System.Windows.Forms.ToolStripButton
        Me.tsbUsbSave = New System.Windows.Forms.ToolStripButton
        Me.tbcCfg = New System.Windows.Forms.TabControl
        Me.tbpNetwork = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pnlUserDNS = New System.Windows.Forms.Panel
        Me.radOnUserDNS = New System.Windows.Forms.RadioButton
        Me.radOffUserDNS = New System.Windows.Forms.RadioButton
        Me.gpbOnUserDNS = New System.Windows.Forms.GroupBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.ipdSeconDNS = New IPAddress
        Me.ipdPriDNS = New IPAddress
        Me.pnlDhcp = New System.Windows.Forms.Panel
        Me.radOffDhcp = New System.Windows.Forms.RadioButton
        Me.DhcpOnRadio = New System.Windows.Forms.RadioButton
        Me.DhcpOffGroup = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.ipdDefg = New IPAddress
        Me.Label35 = New System.Windows.Forms.Label
        Me.ipdNet = New IPAddress
        Me.IpAddressBox = New IPAddress
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.tbpSerial = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.SerialInterfaceCombo = New System.Windows.Forms.ComboBox
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmbDataBit = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmbParity = New System.Windows.Forms.ComboBox
        Me.cmbFlow = New System.Windows.Forms.ComboBox
        Me.cmbStopBit = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.tbpPack = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.chkDelimit = New System.Windows.Forms.CheckBox
        Me.ForceTransmitCheck = New System.Windows.Forms.CheckBox
        Me.chkPacket = New System.Windows.Forms.CheckBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.nudForc = New System.Windows.Forms.NumericUpDown
        Me.Label74 = New System.Windows.Forms.Label
        Me.DelimiterGroup = New System.Windows.Forms.GroupBox
        Me.lbDelRange = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.cmbStripChar = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.nudDlmHex2 = New System.Windows.Forms.NumericUpDown
        Me.Label47 = New System.Windows.Forms.Label
        Me.nudDlmHex1 = New System.Windows.Forms.NumericUpDown
        Me.labelDlm2 = New System.Windows.Forms.Label
        Me.Delimiter12Radio = New System.Windows.Forms.RadioButton
        Me.Delimiter1Radio = New System.Windows.Forms.RadioButton
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.nudPakLen = New System.Windows.Forms.NumericUpDown
        Me.tbpOptMode = New System.Windows.Forms.TabPage
        Me.ConnectModeCombo = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.tbcOptSet = New System.Windows.Forms.TabControl
        Me.tbpUDP = New System.Windows.Forms.TabPage
        Me.numUdpCon = New System.Windows.Forms.ComboBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.nudUdpSorPort = New System.Windows.Forms.NumericUpDown
        Me.gpbUdpDes = New System.Windows.Forms.GroupBox
        Me.pnlUdpcRem4 = New System.Windows.Forms.Panel
        Me.Label116 = New System.Windows.Forms.Label
        Me.numUdpPort4 = New System.Windows.Forms.NumericUpDown
        Me.ipdUdpDes4 = New IPAddress
        Me.Label117 = New System.Windows.Forms.Label
        Me.pnlUdpcRem3 = New System.Windows.Forms.Panel
        Me.Label54 = New System.Windows.Forms.Label
        Me.numUdpPort3 = New System.Windows.Forms.NumericUpDown
        Me.ipdUdpDes3 = New IPAddress
        Me.Label75 = New System.Windows.Forms.Label
        Me.pnlUdpcRem2 = New System.Windows.Forms.Panel
        Me.Label52 = New System.Windows.Forms.Label
        Me.numUdpPort2 = New System.Windows.Forms.NumericUpDown
        Me.ipdUdpDes2 = New IPAddress
        Me.Label57 = New System.Windows.Forms.Label
        Me.pnlUdpcRem1 = New System.Windows.Forms.Panel
        Me.Label53 = New System.Windows.Forms.Label
        Me.numUdpPort1 = New System.Windows.Forms.NumericUpDown
        Me.Label56 = New System.Windows.Forms.Label
        Me.ipdUdpDes1 = New IPAddress
        Me.Label55 = New System.Windows.Forms.Label
        Me.tbpTCPClient = New System.Windows.Forms.TabPage
        Me.TcpClientCountCombo = New System.Windows.Forms.ComboBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.pnlTcpcRem4 = New System.Windows.Forms.Panel
        Me.Label82 = New System.Windows.Forms.Label
        Me.nudTcpcRemPort4 = New System.Windows.Forms.NumericUpDown
        Me.ipdTcpcRem4 = New IPAddress
        Me.Label78 = New System.Windows.Forms.Label
        Me.pnlTcpcRem3 = New System.Windows.Forms.Panel
        Me.Label60 = New System.Windows.Forms.Label
        Me.nudTcpcRemPort3 = New System.Windows.Forms.NumericUpDown
        Me.ipdTcpcRem3 = New IPAddress
        Me.Label80 = New System.Windows.Forms.Label
        Me.pnlTcpcRem2 = New System.Windows.Forms.Panel
        Me.Label48 = New System.Windows.Forms.Label
        Me.nudTcpcRemPort2 = New System.Windows.Forms.NumericUpDown
        Me.ipdTcpcRem2 = New IPAddress
        Me.Label76 = New System.Windows.Forms.Label
        Me.pnlTcpcRem1 = New System.Windows.Forms.Panel
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtTcpcRem1 = New System.Windows.Forms.TextBox
        Me.nudTcpcRemPort1 = New System.Windows.Forms.NumericUpDown
        Me.ipdTcpcRem1 = New IPAddress
        Me.Label59 = New System.Windows.Forms.Label
        Me.tbpTCPServer = New System.Windows.Forms.TabPage
        Me.cmbTcpServerNum = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.pnlTcpServer4 = New System.Windows.Forms.Panel
        Me.Label109 = New System.Windows.Forms.Label
        Me.nudTcpServerTmout4 = New System.Windows.Forms.NumericUpDown
        Me.nudTcpServerPort4 = New System.Windows.Forms.NumericUpDown
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.pnlTcpServer3 = New System.Windows.Forms.Panel
        Me.Label108 = New System.Windows.Forms.Label
        Me.nudTcpServerTmout3 = New System.Windows.Forms.NumericUpDown
        Me.nudTcpServerPort3 = New System.Windows.Forms.NumericUpDown
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.pnlTcpServer2 = New System.Windows.Forms.Panel
        Me.Label107 = New System.Windows.Forms.Label
        Me.nudTcpServerTmout2 = New System.Windows.Forms.NumericUpDown
        Me.nudTcpServerPort2 = New System.Windows.Forms.NumericUpDown
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.pnlTcpServer1 = New System.Windows.Forms.Panel
        Me.Label106 = New System.Windows.Forms.Label
        Me.nudTcpServerTmout1 = New System.Windows.Forms.NumericUpDown
        Me.nudTcpServerPort1 = New System.Windows.Forms.NumericUpDown
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.tbpAbout = New System.Windows.Forms.TabPage
        Me.btnWrSerial = New System.Windows.Forms.Button
        Me.btnWrMac = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtMac1 = New System.Windows.Forms.TextBox
        Me.txtMac6 = New System.Windows.Forms.TextBox
        Me.txtMac2 = New System.Windows.Forms.TextBox
        Me.txtMac5 = New System.Windows.Forms.TextBox
        Me.txtMac3 = New System.Windows.Forms.TextBox
        Me.txtMac4 = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.lblMduName = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.ModuleVersionLabel = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.tbpSelLan = New System.Windows.Forms.TabPage
        Me.PnlSelLan = New System.Windows.Forms.Panel
        Me.tspTool = New System.Windows.Forms.ToolStrip
        Me.tslLanSw = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.spc1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblDhcp = New System.Windows.Forms.Label
        Me.lblMac = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblDefg = New System.Windows.Forms.Label
        Me.lblNet = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.lblDataBit = New System.Windows.Forms.Label
        Me.lblSIf = New System.Windows.Forms.Label
        Me.lblParity = New System.Windows.Forms.Label
        Me.lblFlow = New System.Windows.Forms.Label
        Me.lblStopBit = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.dgvMdu = New System.Windows.Forms.DataGridView
        Me.cModuleName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cMacAddress = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cIPAddress = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ctmsMdu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiCfg = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRd = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiReset = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSetDef = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAddMdu = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrClr = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New SerialPort(Me.components)
        Me.tmrTmOut = New System.Windows.Forms.Timer(Me.components)
        Me.spcIOConf.Panel1.SuspendLayout()
        Me.spcIOConf.Panel2.SuspendLayout()
        Me.spcIOConf.SuspendLayout()
        Me.tabIOType.SuspendLayout()
        Me.tpgAi.SuspendLayout()
        CType(Me.nudAiPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgDi.SuspendLayout()
        Me.tpgDo.SuspendLayout()
        Me.tpgCt.SuspendLayout()
        CType(Me.nudCtPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripStatusLabel2.SuspendLayout()
        Me.msp1.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.tbcSelCon.SuspendLayout()
        Me.tbpSelUSB.SuspendLayout()
        Me.pnlSelUSB.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tbcCfg.SuspendLayout()
        Me.tbpNetwork.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlUserDNS.SuspendLayout()
        Me.gpbOnUserDNS.SuspendLayout()
        Me.pnlDhcp.SuspendLayout()
        Me.DhcpOffGroup.SuspendLayout()
        Me.tbpSerial.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tbpPack.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.nudForc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DelimiterGroup.SuspendLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpOptMode.SuspendLayout()
        Me.tbcOptSet.SuspendLayout()
        Me.tbpUDP.SuspendLayout()
        CType(Me.nudUdpSorPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbUdpDes.SuspendLayout()
        Me.pnlUdpcRem4.SuspendLayout()
        CType(Me.numUdpPort4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUdpcRem3.SuspendLayout()
        CType(Me.numUdpPort3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUdpcRem2.SuspendLayout()
        CType(Me.numUdpPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUdpcRem1.SuspendLayout()
        CType(Me.numUdpPort1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tbpSelLan.SuspendLayout()
        Me.PnlSelLan.SuspendLayout()
        Me.tspTool.SuspendLayout()
        Me.spc1.Panel1.SuspendLayout()
        Me.spc1.Panel2.SuspendLayout()
        Me.spc1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvMdu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctmsMdu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrDelayConnect
        '
        Me.tmrDelayConnect.Interval = 5000
        '
        'tmrDispDelay
        '
        Me.tmrDispDelay.Interval = 1000
        '
        'spcIOConf
        '
        Me.spcIOConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcIOConf.Location = New System.Drawing.Point(3, 3)
        Me.spcIOConf.Name = "spcIOConf"
        '
        'spcIOConf.Panel1
        '
        Me.spcIOConf.Panel1.Controls.Add(Me.chkVsbDetail)
        Me.spcIOConf.Panel1.Controls.Add(Me.trvIO)
        '
        'spcIOConf.Panel2
        '
        Me.spcIOConf.Panel2.Controls.Add(Me.tabIOType)
        Me.spcIOConf.Size = New System.Drawing.Size(580, 370)
        Me.spcIOConf.SplitterDistance = 174
        Me.spcIOConf.TabIndex = 0
        '
        'chkVsbDetail
        '
        Me.chkVsbDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVsbDetail.AutoSize = True
        Me.chkVsbDetail.Location = New System.Drawing.Point(3, 348)
        Me.chkVsbDetail.Name = "chkVsbDetail"
        Me.chkVsbDetail.Size = New System.Drawing.Size(100, 17)
        Me.chkVsbDetail.TabIndex = 6
        Me.chkVsbDetail.Text = "All Detail Visible"
        Me.chkVsbDetail.UseVisualStyleBackColor = True
        '
        'trvIO
        '
        Me.trvIO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvIO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.trvIO.Location = New System.Drawing.Point(-2, 0)
        Me.trvIO.Name = "trvIO"
        Me.trvIO.Size = New System.Drawing.Size(177, 344)
        Me.trvIO.TabIndex = 5
        '
        'tabIOType
        '
        Me.tabIOType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabIOType.Controls.Add(Me.tpgAi)
        Me.tabIOType.Controls.Add(Me.tpgDi)
        Me.tabIOType.Controls.Add(Me.tpgDo)
        Me.tabIOType.Controls.Add(Me.tpgCt)
        Me.tabIOType.Location = New System.Drawing.Point(0, -21)
        Me.tabIOType.Name = "tabIOType"
        Me.tabIOType.SelectedIndex = 0
        Me.tabIOType.Size = New System.Drawing.Size(403, 394)
        Me.tabIOType.TabIndex = 1
        Me.tabIOType.TabStop = False
        '
        'tpgAi
        '
        Me.tpgAi.BackColor = System.Drawing.Color.LightGray
        Me.tpgAi.Controls.Add(Me.lblBias)
        Me.tpgAi.Controls.Add(Me.lblZero)
        Me.tpgAi.Controls.Add(Me.chkAiEnb)
        Me.tpgAi.Controls.Add(Me.Label41)
        Me.tpgAi.Controls.Add(Me.lblSpan)
        Me.tpgAi.Controls.Add(Me.lblAi)
        Me.tpgAi.Controls.Add(Me.Label42)
        Me.tpgAi.Controls.Add(Me.txtAiRter)
        Me.tpgAi.Controls.Add(Me.Label43)
        Me.tpgAi.Controls.Add(Me.txtAiMinScal)
        Me.tpgAi.Controls.Add(Me.txtAiMaxScal)
        Me.tpgAi.Controls.Add(Me.txtAiMinIn)
        Me.tpgAi.Controls.Add(Me.txtAiMaxIn)
        Me.tpgAi.Controls.Add(Me.lblRter)
        Me.tpgAi.Controls.Add(Me.Label20)
        Me.tpgAi.Controls.Add(Me.Label21)
        Me.tpgAi.Controls.Add(Me.Label22)
        Me.tpgAi.Controls.Add(Me.Label23)
        Me.tpgAi.Controls.Add(Me.cmbAiType)
        Me.tpgAi.Controls.Add(Me.Label24)
        Me.tpgAi.Controls.Add(Me.Label25)
        Me.tpgAi.Controls.Add(Me.Label26)
        Me.tpgAi.Controls.Add(Me.Label27)
        Me.tpgAi.Controls.Add(Me.nudAiPoint)
        Me.tpgAi.Controls.Add(Me.txtAiUnit)
        Me.tpgAi.Controls.Add(Me.txtAiName)
        Me.tpgAi.Location = New System.Drawing.Point(4, 22)
        Me.tpgAi.Name = "tpgAi"
        Me.tpgAi.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgAi.Size = New System.Drawing.Size(395, 368)
        Me.tpgAi.TabIndex = 0
        Me.tpgAi.Text = "AnalogInput"
        '
        'lblBias
        '
        Me.lblBias.AutoSize = True
        Me.lblBias.BackColor = System.Drawing.Color.Transparent
        Me.lblBias.ForeColor = System.Drawing.Color.Black
        Me.lblBias.Location = New System.Drawing.Point(92, 301)
        Me.lblBias.Name = "lblBias"
        Me.lblBias.Size = New System.Drawing.Size(34, 13)
        Me.lblBias.TabIndex = 237
        Me.lblBias.Text = "Value"
        '
        'lblZero
        '
        Me.lblZero.AutoSize = True
        Me.lblZero.BackColor = System.Drawing.Color.Transparent
        Me.lblZero.ForeColor = System.Drawing.Color.Black
        Me.lblZero.Location = New System.Drawing.Point(92, 281)
        Me.lblZero.Name = "lblZero"
        Me.lblZero.Size = New System.Drawing.Size(34, 13)
        Me.lblZero.TabIndex = 236
        Me.lblZero.Text = "Value"
        '
        'chkAiEnb
        '
        Me.chkAiEnb.AutoSize = True
        Me.chkAiEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAiEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkAiEnb.Location = New System.Drawing.Point(29, 227)
        Me.chkAiEnb.Name = "chkAiEnb"
        Me.chkAiEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkAiEnb.TabIndex = 231
        Me.chkAiEnb.Text = "Record Enable"
        Me.chkAiEnb.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label41.Location = New System.Drawing.Point(31, 261)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(32, 13)
        Me.Label41.TabIndex = 235
        Me.Label41.Text = "Span"
        '
        'lblSpan
        '
        Me.lblSpan.AutoSize = True
        Me.lblSpan.BackColor = System.Drawing.Color.Transparent
        Me.lblSpan.ForeColor = System.Drawing.Color.Black
        Me.lblSpan.Location = New System.Drawing.Point(92, 261)
        Me.lblSpan.Name = "lblSpan"
        Me.lblSpan.Size = New System.Drawing.Size(34, 13)
        Me.lblSpan.TabIndex = 232
        Me.lblSpan.Text = "Value"
        '
        'lblAi
        '
        Me.lblAi.AutoSize = True
        Me.lblAi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblAi.Location = New System.Drawing.Point(148, 18)
        Me.lblAi.Name = "lblAi"
        Me.lblAi.Size = New System.Drawing.Size(112, 20)
        Me.lblAi.TabIndex = 230
        Me.lblAi.Text = "Analog Input"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label42.Location = New System.Drawing.Point(31, 301)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(27, 13)
        Me.Label42.TabIndex = 234
        Me.Label42.Text = "Bias"
        '
        'txtAiRter
        '
        Me.txtAiRter.Location = New System.Drawing.Point(272, 126)
        Me.txtAiRter.Name = "txtAiRter"
        Me.txtAiRter.Size = New System.Drawing.Size(96, 20)
        Me.txtAiRter.TabIndex = 217
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label43.Location = New System.Drawing.Point(31, 281)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(29, 13)
        Me.Label43.TabIndex = 233
        Me.Label43.Text = "Zero"
        '
        'txtAiMinScal
        '
        Me.txtAiMinScal.Location = New System.Drawing.Point(272, 192)
        Me.txtAiMinScal.Name = "txtAiMinScal"
        Me.txtAiMinScal.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMinScal.TabIndex = 224
        '
        'txtAiMaxScal
        '
        Me.txtAiMaxScal.Location = New System.Drawing.Point(95, 192)
        Me.txtAiMaxScal.Name = "txtAiMaxScal"
        Me.txtAiMaxScal.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMaxScal.TabIndex = 222
        '
        'txtAiMinIn
        '
        Me.txtAiMinIn.Location = New System.Drawing.Point(272, 159)
        Me.txtAiMinIn.Name = "txtAiMinIn"
        Me.txtAiMinIn.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMinIn.TabIndex = 221
        '
        'txtAiMaxIn
        '
        Me.txtAiMaxIn.Location = New System.Drawing.Point(95, 159)
        Me.txtAiMaxIn.Name = "txtAiMaxIn"
        Me.txtAiMaxIn.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMaxIn.TabIndex = 218
        '
        'lblRter
        '
        Me.lblRter.AutoSize = True
        Me.lblRter.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblRter.Location = New System.Drawing.Point(202, 130)
        Me.lblRter.Name = "lblRter"
        Me.lblRter.Size = New System.Drawing.Size(68, 13)
        Me.lblRter.TabIndex = 229
        Me.lblRter.Text = "R Terminator"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label20.Location = New System.Drawing.Point(202, 196)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 228
        Me.Label20.Text = "Min Scale"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(31, 196)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 227
        Me.Label21.Text = "Max Scale"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label22.Location = New System.Drawing.Point(202, 163)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 13)
        Me.Label22.TabIndex = 226
        Me.Label22.Text = "Min Input"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(31, 163)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 13)
        Me.Label23.TabIndex = 225
        Me.Label23.Text = "Max Input"
        '
        'cmbAiType
        '
        Me.cmbAiType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAiType.FormattingEnabled = True
        Me.cmbAiType.Items.AddRange(New Object() {"Not Use", "--- TC ---", "TC Type R", "TC Type S", "TC Type K", "TC Type E", "TC Type J", "TC Type T", "TC Type B", "-- RTD --", "Cu 10", "Pt 100", "Pt 1000", "----- R -----", "0 - 600 Ohm", "0 - 1.2K Ohm", "0 - 4K Ohm", "--- Volt ---", "0 - 80mV", "0 - 150mV", "0 - 1V", "0 - 5V", "0 - 15V", "0 - 30V", "---- mA ----", "4 - 20mA", "0 - 20mA", "0 - 40mA"})
        Me.cmbAiType.Location = New System.Drawing.Point(95, 61)
        Me.cmbAiType.Name = "cmbAiType"
        Me.cmbAiType.Size = New System.Drawing.Size(96, 21)
        Me.cmbAiType.TabIndex = 212
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(31, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 223
        Me.Label24.Text = "Type"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(31, 130)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 220
        Me.Label25.Text = "Point"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(202, 97)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(26, 13)
        Me.Label26.TabIndex = 219
        Me.Label26.Text = "Unit"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label27.Location = New System.Drawing.Point(31, 97)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 216
        Me.Label27.Text = "Name"
        '
        'nudAiPoint
        '
        Me.nudAiPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nudAiPoint.Location = New System.Drawing.Point(95, 126)
        Me.nudAiPoint.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudAiPoint.Name = "nudAiPoint"
        Me.nudAiPoint.Size = New System.Drawing.Size(30, 20)
        Me.nudAiPoint.TabIndex = 215
        '
        'txtAiUnit
        '
        Me.txtAiUnit.Location = New System.Drawing.Point(272, 93)
        Me.txtAiUnit.MaxLength = 10
        Me.txtAiUnit.Name = "txtAiUnit"
        Me.txtAiUnit.Size = New System.Drawing.Size(96, 20)
        Me.txtAiUnit.TabIndex = 214
        '
        'txtAiName
        '
        Me.txtAiName.Location = New System.Drawing.Point(95, 93)
        Me.txtAiName.MaxLength = 12
        Me.txtAiName.Name = "txtAiName"
        Me.txtAiName.Size = New System.Drawing.Size(96, 20)
        Me.txtAiName.TabIndex = 213
        '
        'tpgDi
        '
        Me.tpgDi.BackColor = System.Drawing.Color.LightGray
        Me.tpgDi.Controls.Add(Me.chkDiEnb)
        Me.tpgDi.Controls.Add(Me.txtDiOfflbl)
        Me.tpgDi.Controls.Add(Me.txtDiOnlbl)
        Me.tpgDi.Controls.Add(Me.Label2)
        Me.tpgDi.Controls.Add(Me.Label3)
        Me.tpgDi.Controls.Add(Me.Label1)
        Me.tpgDi.Controls.Add(Me.txtDiName)
        Me.tpgDi.Controls.Add(Me.lblDi)
        Me.tpgDi.Location = New System.Drawing.Point(4, 22)
        Me.tpgDi.Name = "tpgDi"
        Me.tpgDi.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgDi.Size = New System.Drawing.Size(395, 368)
        Me.tpgDi.TabIndex = 1
        Me.tpgDi.Text = "Digital Input"
        '
        'chkDiEnb
        '
        Me.chkDiEnb.AutoSize = True
        Me.chkDiEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDiEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkDiEnb.Location = New System.Drawing.Point(30, 155)
        Me.chkDiEnb.Name = "chkDiEnb"
        Me.chkDiEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkDiEnb.TabIndex = 238
        Me.chkDiEnb.Text = "Record Enable"
        Me.chkDiEnb.UseVisualStyleBackColor = True
        '
        'txtDiOfflbl
        '
        Me.txtDiOfflbl.Location = New System.Drawing.Point(275, 110)
        Me.txtDiOfflbl.MaxLength = 10
        Me.txtDiOfflbl.Name = "txtDiOfflbl"
        Me.txtDiOfflbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDiOfflbl.TabIndex = 235
        '
        'txtDiOnlbl
        '
        Me.txtDiOnlbl.Location = New System.Drawing.Point(96, 110)
        Me.txtDiOnlbl.MaxLength = 10
        Me.txtDiOnlbl.Name = "txtDiOnlbl"
        Me.txtDiOnlbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDiOnlbl.TabIndex = 234
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(210, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 237
        Me.Label2.Text = "Off Label"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(32, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 236
        Me.Label3.Text = "On Label"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(32, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 233
        Me.Label1.Text = "Name"
        '
        'txtDiName
        '
        Me.txtDiName.Location = New System.Drawing.Point(96, 64)
        Me.txtDiName.MaxLength = 10
        Me.txtDiName.Name = "txtDiName"
        Me.txtDiName.Size = New System.Drawing.Size(96, 20)
        Me.txtDiName.TabIndex = 232
        '
        'lblDi
        '
        Me.lblDi.AutoSize = True
        Me.lblDi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblDi.Location = New System.Drawing.Point(151, 23)
        Me.lblDi.Name = "lblDi"
        Me.lblDi.Size = New System.Drawing.Size(107, 20)
        Me.lblDi.TabIndex = 231
        Me.lblDi.Text = "Digital Input"
        '
        'tpgDo
        '
        Me.tpgDo.BackColor = System.Drawing.Color.LightGray
        Me.tpgDo.Controls.Add(Me.chkDoEnb)
        Me.tpgDo.Controls.Add(Me.txtDoOfflbl)
        Me.tpgDo.Controls.Add(Me.txtDoOnlbl)
        Me.tpgDo.Controls.Add(Me.Label10)
        Me.tpgDo.Controls.Add(Me.Label11)
        Me.tpgDo.Controls.Add(Me.Label12)
        Me.tpgDo.Controls.Add(Me.txtDoName)
        Me.tpgDo.Controls.Add(Me.lblDo)
        Me.tpgDo.Location = New System.Drawing.Point(4, 22)
        Me.tpgDo.Name = "tpgDo"
        Me.tpgDo.Size = New System.Drawing.Size(395, 368)
        Me.tpgDo.TabIndex = 3
        Me.tpgDo.Text = "Digital Output"
        '
        'chkDoEnb
        '
        Me.chkDoEnb.AutoSize = True
        Me.chkDoEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDoEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkDoEnb.Location = New System.Drawing.Point(30, 155)
        Me.chkDoEnb.Name = "chkDoEnb"
        Me.chkDoEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkDoEnb.TabIndex = 246
        Me.chkDoEnb.Text = "Record Enable"
        Me.chkDoEnb.UseVisualStyleBackColor = True
        '
        'txtDoOfflbl
        '
        Me.txtDoOfflbl.Location = New System.Drawing.Point(275, 110)
        Me.txtDoOfflbl.MaxLength = 10
        Me.txtDoOfflbl.Name = "txtDoOfflbl"
        Me.txtDoOfflbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDoOfflbl.TabIndex = 243
        '
        'txtDoOnlbl
        '
        Me.txtDoOnlbl.Location = New System.Drawing.Point(96, 110)
        Me.txtDoOnlbl.MaxLength = 10
        Me.txtDoOnlbl.Name = "txtDoOnlbl"
        Me.txtDoOnlbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDoOnlbl.TabIndex = 242
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label10.Location = New System.Drawing.Point(210, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 245
        Me.Label10.Text = "Off Label"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(32, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 244
        Me.Label11.Text = "On Label"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label12.Location = New System.Drawing.Point(32, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 241
        Me.Label12.Text = "Name"
        '
        'txtDoName
        '
        Me.txtDoName.Location = New System.Drawing.Point(96, 64)
        Me.txtDoName.MaxLength = 10
        Me.txtDoName.Name = "txtDoName"
        Me.txtDoName.Size = New System.Drawing.Size(96, 20)
        Me.txtDoName.TabIndex = 240
        '
        'lblDo
        '
        Me.lblDo.AutoSize = True
        Me.lblDo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblDo.Location = New System.Drawing.Point(144, 23)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Size = New System.Drawing.Size(120, 20)
        Me.lblDo.TabIndex = 239
        Me.lblDo.Text = "Digital Output"
        '
        'tpgCt
        '
        Me.tpgCt.BackColor = System.Drawing.Color.LightGray
        Me.tpgCt.Controls.Add(Me.txtCtOffset)
        Me.tpgCt.Controls.Add(Me.txtCtMulti)
        Me.tpgCt.Controls.Add(Me.Label13)
        Me.tpgCt.Controls.Add(Me.Label14)
        Me.tpgCt.Controls.Add(Me.Label16)
        Me.tpgCt.Controls.Add(Me.Label17)
        Me.tpgCt.Controls.Add(Me.Label18)
        Me.tpgCt.Controls.Add(Me.nudCtPoint)
        Me.tpgCt.Controls.Add(Me.txtCtUnit)
        Me.tpgCt.Controls.Add(Me.txtCtName)
        Me.tpgCt.Controls.Add(Me.chkCtEnb)
        Me.tpgCt.Controls.Add(Me.lblCt)
        Me.tpgCt.Location = New System.Drawing.Point(4, 22)
        Me.tpgCt.Name = "tpgCt"
        Me.tpgCt.Size = New System.Drawing.Size(395, 368)
        Me.tpgCt.TabIndex = 2
        Me.tpgCt.Text = "Counter"
        '
        'txtCtOffset
        '
        Me.txtCtOffset.Location = New System.Drawing.Point(272, 127)
        Me.txtCtOffset.Name = "txtCtOffset"
        Me.txtCtOffset.Size = New System.Drawing.Size(96, 20)
        Me.txtCtOffset.TabIndex = 241
        '
        'txtCtMulti
        '
        Me.txtCtMulti.Location = New System.Drawing.Point(95, 127)
        Me.txtCtMulti.Name = "txtCtMulti"
        Me.txtCtMulti.Size = New System.Drawing.Size(96, 20)
        Me.txtCtMulti.TabIndex = 238
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(225, 131)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 243
        Me.Label13.Text = "Offset"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(31, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 242
        Me.Label14.Text = "Multiplier"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(31, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 240
        Me.Label16.Text = "Point"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label17.Location = New System.Drawing.Point(225, 65)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 13)
        Me.Label17.TabIndex = 239
        Me.Label17.Text = "Unit"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(31, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 236
        Me.Label18.Text = "Name"
        '
        'nudCtPoint
        '
        Me.nudCtPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nudCtPoint.Location = New System.Drawing.Point(95, 94)
        Me.nudCtPoint.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudCtPoint.Name = "nudCtPoint"
        Me.nudCtPoint.Size = New System.Drawing.Size(30, 20)
        Me.nudCtPoint.TabIndex = 235
        '
        'txtCtUnit
        '
        Me.txtCtUnit.Location = New System.Drawing.Point(272, 61)
        Me.txtCtUnit.MaxLength = 10
        Me.txtCtUnit.Name = "txtCtUnit"
        Me.txtCtUnit.Size = New System.Drawing.Size(96, 20)
        Me.txtCtUnit.TabIndex = 234
        '
        'txtCtName
        '
        Me.txtCtName.Location = New System.Drawing.Point(95, 61)
        Me.txtCtName.MaxLength = 10
        Me.txtCtName.Name = "txtCtName"
        Me.txtCtName.Size = New System.Drawing.Size(96, 20)
        Me.txtCtName.TabIndex = 233
        '
        'chkCtEnb
        '
        Me.chkCtEnb.AutoSize = True
        Me.chkCtEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCtEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkCtEnb.Location = New System.Drawing.Point(30, 166)
        Me.chkCtEnb.Name = "chkCtEnb"
        Me.chkCtEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkCtEnb.TabIndex = 232
        Me.chkCtEnb.Text = "Record Enable"
        Me.chkCtEnb.UseVisualStyleBackColor = True
        '
        'lblCt
        '
        Me.lblCt.AutoSize = True
        Me.lblCt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblCt.Location = New System.Drawing.Point(163, 25)
        Me.lblCt.Name = "lblCt"
        Me.lblCt.Size = New System.Drawing.Size(73, 20)
        Me.lblCt.TabIndex = 231
        Me.lblCt.Text = "Counter"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.tspb1})
        Me.ToolStripStatusLabel2.Location = New System.Drawing.Point(0, 440)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(501, 22)
        Me.ToolStripStatusLabel2.TabIndex = 75
        Me.ToolStripStatusLabel2.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(380, 17)
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspb1
        '
        Me.tspb1.AutoSize = False
        Me.tspb1.Maximum = 20
        Me.tspb1.Name = "tspb1"
        Me.tspb1.Size = New System.Drawing.Size(100, 16)
        Me.tspb1.Visible = False
        '
        'msp1
        '
        Me.msp1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.msp1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiSelCon, Me.tsmiModule, Me.tsmiHelp})
        Me.msp1.Location = New System.Drawing.Point(0, 0)
        Me.msp1.Name = "msp1"
        Me.msp1.Size = New System.Drawing.Size(501, 24)
        Me.msp1.TabIndex = 75
        Me.msp1.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExit})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(35, 20)
        Me.tsmiFile.Text = "&File"
        '
        'tsmiExit
        '
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(92, 22)
        Me.tsmiExit.Text = "E&xit"
        Me.tsmiExit.ToolTipText = "End Program"
        '
        'tsmiSelCon
        '
        Me.tsmiSelCon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelCon})
        Me.tsmiSelCon.Name = "tsmiSelCon"
        Me.tsmiSelCon.Size = New System.Drawing.Size(105, 20)
        Me.tsmiSelCon.Text = "Select Connection"
        '
        'tsbSelCon
        '
        Me.tsbSelCon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsbSelCon.Items.AddRange(New Object() {"USB", "LAN"})
        Me.tsbSelCon.Name = "tsbSelCon"
        Me.tsbSelCon.Size = New System.Drawing.Size(75, 21)
        '
        'tsmiModule
        '
        Me.tsmiModule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLanSearch, Me.tsmiUsbWr, Me.tsmiUsbRd, Me.tsmiUsbReboot, Me.tsmiUsbWrDef})
        Me.tsmiModule.Name = "tsmiModule"
        Me.tsmiModule.Size = New System.Drawing.Size(53, 20)
        Me.tsmiModule.Text = "&Module"
        '
        'tsmiLanSearch
        '
        Me.tsmiLanSearch.Image = CType(resources.GetObject("tsmiLanSearch.Image"), System.Drawing.Image)
        Me.tsmiLanSearch.Name = "tsmiLanSearch"
        Me.tsmiLanSearch.Size = New System.Drawing.Size(144, 22)
        Me.tsmiLanSearch.Text = "Search Module"
        '
        'tsmiUsbWr
        '
        Me.tsmiUsbWr.Enabled = False
        Me.tsmiUsbWr.Image = CType(resources.GetObject("tsmiUsbWr.Image"), System.Drawing.Image)
        Me.tsmiUsbWr.Name = "tsmiUsbWr"
        Me.tsmiUsbWr.Size = New System.Drawing.Size(144, 22)
        Me.tsmiUsbWr.Text = "Write"
        '
        'tsmiUsbRd
        '
        Me.tsmiUsbRd.Enabled = False
        Me.tsmiUsbRd.Image = CType(resources.GetObject("tsmiUsbRd.Image"), System.Drawing.Image)
        Me.tsmiUsbRd.Name = "tsmiUsbRd"
        Me.tsmiUsbRd.Size = New System.Drawing.Size(144, 22)
        Me.tsmiUsbRd.Text = "Read"
        '
        'tsmiUsbReboot
        '
        Me.tsmiUsbReboot.Enabled = False
        Me.tsmiUsbReboot.Image = CType(resources.GetObject("tsmiUsbReboot.Image"), System.Drawing.Image)
        Me.tsmiUsbReboot.Name = "tsmiUsbReboot"
        Me.tsmiUsbReboot.Size = New System.Drawing.Size(144, 22)
        Me.tsmiUsbReboot.Text = "Reboot"
        '
        'tsmiUsbWrDef
        '
        Me.tsmiUsbWrDef.Enabled = False
        Me.tsmiUsbWrDef.Image = CType(resources.GetObject("tsmiUsbWrDef.Image"), System.Drawing.Image)
        Me.tsmiUsbWrDef.Name = "tsmiUsbWrDef"
        Me.tsmiUsbWrDef.Size = New System.Drawing.Size(144, 22)
        Me.tsmiUsbWrDef.Text = "Set Default"
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiViewHelp, Me.ToolStripSeparator1, Me.tsmiAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(40, 20)
        Me.tsmiHelp.Text = "&Help"
        '
        'tsmiViewHelp
        '
        Me.tsmiViewHelp.Image = CType(resources.GetObject("tsmiViewHelp.Image"), System.Drawing.Image)
        Me.tsmiViewHelp.Name = "tsmiViewHelp"
        Me.tsmiViewHelp.Size = New System.Drawing.Size(162, 22)
        Me.tsmiViewHelp.Text = "&View Help"
        Me.tsmiViewHelp.ToolTipText = "View Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(159, 6)
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(162, 22)
        Me.tsmiAbout.Text = "About RC33 Utility"
        Me.tsmiAbout.ToolTipText = "About Program"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.tbcSelCon)
        Me.pnlBase.Controls.Add(Me.msp1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(501, 462)
        Me.pnlBase.TabIndex = 0
        '
        'tbcSelCon
        '
        Me.tbcSelCon.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcSelCon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcSelCon.Controls.Add(Me.tbpSelUSB)
        Me.tbcSelCon.Controls.Add(Me.tbpSelLan)
        Me.tbcSelCon.Location = New System.Drawing.Point(0, 27)
        Me.tbcSelCon.Name = "tbcSelCon"
        Me.tbcSelCon.SelectedIndex = 0
        Me.tbcSelCon.Size = New System.Drawing.Size(503, 435)
        Me.tbcSelCon.TabIndex = 79
        '
        'tbpSelUSB
        '
        Me.tbpSelUSB.Controls.Add(Me.pnlSelUSB)
        Me.tbpSelUSB.Location = New System.Drawing.Point(4, 4)
        Me.tbpSelUSB.Name = "tbpSelUSB"
        Me.tbpSelUSB.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSelUSB.Size = New System.Drawing.Size(495, 409)
        Me.tbpSelUSB.TabIndex = 1
        Me.tbpSelUSB.Text = "USB"
        Me.tbpSelUSB.UseVisualStyleBackColor = True
        '
        'pnlSelUSB
        '
        Me.pnlSelUSB.BackColor = System.Drawing.Color.Silver
        Me.pnlSelUSB.Controls.Add(Me.ToolStrip1)
        Me.pnlSelUSB.Controls.Add(Me.tbcCfg)
        Me.pnlSelUSB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSelUSB.Location = New System.Drawing.Point(3, 3)
        Me.pnlSelUSB.Name = "pnlSelUSB"
        Me.pnlSelUSB.Size = New System.Drawing.Size(489, 403)
        Me.pnlSelUSB.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslUsbSw, Me.ToolStripSeparator6, Me.tsbUsbWr, Me.tsbUsbRd, Me.ToolStripSeparator4, Me.tsbUsbRe, Me.ToolStripSeparator5, Me.tsbUsbWrDef, Me.ToolStripSeparator2, Me.tsbUsbCon, Me.ToolStripSeparator3, Me.tsbUsbOpen, Me.tsbUsbSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(489, 25)
        Me.ToolStrip1.TabIndex = 75
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tslUsbSw
        '
        Me.tslUsbSw.Image = CType(resources.GetObject("tslUsbSw.Image"), System.Drawing.Image)
        Me.tslUsbSw.Name = "tslUsbSw"
        Me.tslUsbSw.Size = New System.Drawing.Size(100, 22)
        Me.tslUsbSw.Text = "Connect by USB"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUsbWr
        '
        Me.tsbUsbWr.Enabled = False
        Me.tsbUsbWr.Image = CType(resources.GetObject("tsbUsbWr.Image"), System.Drawing.Image)
        Me.tsbUsbWr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbWr.Name = "tsbUsbWr"
        Me.tsbUsbWr.Size = New System.Drawing.Size(53, 22)
        Me.tsbUsbWr.Text = "Write"
        Me.tsbUsbWr.ToolTipText = "Write Module Configuration"
        '
        'tsbUsbRd
        '
        Me.tsbUsbRd.Enabled = False
        Me.tsbUsbRd.Image = CType(resources.GetObject("tsbUsbRd.Image"), System.Drawing.Image)
        Me.tsbUsbRd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbRd.Name = "tsbUsbRd"
        Me.tsbUsbRd.Size = New System.Drawing.Size(52, 22)
        Me.tsbUsbRd.Text = "Read"
        Me.tsbUsbRd.ToolTipText = "Read Module Configuration"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUsbRe
        '
        Me.tsbUsbRe.Enabled = False
        Me.tsbUsbRe.Image = CType(resources.GetObject("tsbUsbRe.Image"), System.Drawing.Image)
        Me.tsbUsbRe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbRe.Name = "tsbUsbRe"
        Me.tsbUsbRe.Size = New System.Drawing.Size(62, 22)
        Me.tsbUsbRe.Text = "Reboot"
        Me.tsbUsbRe.ToolTipText = "Reboot Module"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUsbWrDef
        '
        Me.tsbUsbWrDef.Enabled = False
        Me.tsbUsbWrDef.Image = CType(resources.GetObject("tsbUsbWrDef.Image"), System.Drawing.Image)
        Me.tsbUsbWrDef.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbWrDef.Name = "tsbUsbWrDef"
        Me.tsbUsbWrDef.Size = New System.Drawing.Size(81, 22)
        Me.tsbUsbWrDef.Text = "Set Default"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUsbCon
        '
        Me.tsbUsbCon.Image = CType(resources.GetObject("tsbUsbCon.Image"), System.Drawing.Image)
        Me.tsbUsbCon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbCon.Name = "tsbUsbCon"
        Me.tsbUsbCon.Size = New System.Drawing.Size(67, 22)
        Me.tsbUsbCon.Text = "Connect"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator3.Visible = False
        '
        'tsbUsbOpen
        '
        Me.tsbUsbOpen.Image = CType(resources.GetObject("tsbUsbOpen.Image"), System.Drawing.Image)
        Me.tsbUsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbOpen.Name = "tsbUsbOpen"
        Me.tsbUsbOpen.Size = New System.Drawing.Size(53, 20)
        Me.tsbUsbOpen.Text = "Open"
        Me.tsbUsbOpen.ToolTipText = "Open File Configuration"
        Me.tsbUsbOpen.Visible = False
        '
        'tsbUsbSave
        '
        Me.tsbUsbSave.Image = CType(resources.GetObject("tsbUsbSave.Image"), System.Drawing.Image)
        Me.tsbUsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbSave.Name = "tsbUsbSave"
        Me.tsbUsbSave.Size = New System.Drawing.Size(51, 20)
        Me.tsbUsbSave.Text = "Save"
        Me.tsbUsbSave.ToolTipText = "Save  File Configuration"
        Me.tsbUsbSave.Visible = False
        '
        'tbcCfg
        '
        Me.tbcCfg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcCfg.Controls.Add(Me.tbpNetwork)
        Me.tbcCfg.Controls.Add(Me.tbpSerial)
        Me.tbcCfg.Controls.Add(Me.tbpPack)
        Me.tbcCfg.Controls.Add(Me.tbpOptMode)
        Me.tbcCfg.Controls.Add(Me.tbpAbout)
        Me.tbcCfg.Location = New System.Drawing.Point(0, 28)
        Me.tbcCfg.Name = "tbcCfg"
        Me.tbcCfg.SelectedIndex = 0
        Me.tbcCfg.Size = New System.Drawing.Size(491, 378)
        Me.tbcCfg.TabIndex = 1
        Me.tbcCfg.Visible = False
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
        Me.ipdPriDNS.Location = New System.Drawing.Point(171, 24)
        Me.ipdPriDNS.Name = "ipdPriDNS"
        Me.ipdPriDNS.Size = New System.Drawing.Size(111, 21)
        Me.ipdPriDNS.TabIndex = 81
        '
        'pnlDhcp
        '
        Me.pnlDhcp.Controls.Add(Me.radOffDhcp)
        Me.pnlDhcp.Controls.Add(Me.DhcpOnRadio)
        Me.pnlDhcp.Controls.Add(Me.DhcpOffGroup)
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
        'DhcpOnRadio
        '
        Me.DhcpOnRadio.AutoSize = True
        Me.DhcpOnRadio.Checked = True
        Me.DhcpOnRadio.Location = New System.Drawing.Point(36, 6)
        Me.DhcpOnRadio.Name = "DhcpOnRadio"
        Me.DhcpOnRadio.Size = New System.Drawing.Size(188, 17)
        Me.DhcpOnRadio.TabIndex = 82
        Me.DhcpOnRadio.TabStop = True
        Me.DhcpOnRadio.Text = "Obtain an IP address automatically"
        Me.DhcpOnRadio.UseVisualStyleBackColor = True
        '
        'DhcpOffGroup
        '
        Me.DhcpOffGroup.Controls.Add(Me.Label33)
        Me.DhcpOffGroup.Controls.Add(Me.Label34)
        Me.DhcpOffGroup.Controls.Add(Me.ipdDefg)
        Me.DhcpOffGroup.Controls.Add(Me.Label35)
        Me.DhcpOffGroup.Controls.Add(Me.ipdNet)
        Me.DhcpOffGroup.Controls.Add(Me.IpAddressBox)
        Me.DhcpOffGroup.Enabled = False
        Me.DhcpOffGroup.Location = New System.Drawing.Point(20, 33)
        Me.DhcpOffGroup.Name = "DhcpOffGroup"
        Me.DhcpOffGroup.Size = New System.Drawing.Size(348, 108)
        Me.DhcpOffGroup.TabIndex = 81
        Me.DhcpOffGroup.TabStop = False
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
        'IpAddressBox
        '
        Me.IpAddressBox.IsReadOnly = False
        Me.IpAddressBox.Location = New System.Drawing.Point(171, 24)
        Me.IpAddressBox.Name = "IpAddressBox"
        Me.IpAddressBox.Size = New System.Drawing.Size(111, 21)
        Me.IpAddressBox.TabIndex = 81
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
        Me.Panel3.Controls.Add(Me.SerialInterfaceCombo)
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
        Me.Panel3.Location = New System.Drawing.Point(86, 65)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(311, 223)
        Me.Panel3.TabIndex = 90
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(224, 181)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(62, 17)
        Me.CheckBox1.TabIndex = 90
        Me.CheckBox1.Text = "RS-232"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(36, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 13)
        Me.Label36.TabIndex = 82
        Me.Label36.Text = "Baud Rate"
        '
        'SerialInterfaceCombo
        '
        Me.SerialInterfaceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerialInterfaceCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SerialInterfaceCombo.FormattingEnabled = True
        Me.SerialInterfaceCombo.Items.AddRange(New Object() {"RS-422", "RS-485"})
        Me.SerialInterfaceCombo.Location = New System.Drawing.Point(133, 179)
        Me.SerialInterfaceCombo.Name = "SerialInterfaceCombo"
        Me.SerialInterfaceCombo.Size = New System.Drawing.Size(74, 21)
        Me.SerialInterfaceCombo.TabIndex = 88
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(133, 29)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(74, 21)
        Me.cmbBaudRate.TabIndex = 78
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(36, 182)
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
        Me.cmbDataBit.Location = New System.Drawing.Point(133, 59)
        Me.cmbDataBit.Name = "cmbDataBit"
        Me.cmbDataBit.Size = New System.Drawing.Size(59, 21)
        Me.cmbDataBit.TabIndex = 79
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(36, 152)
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
        Me.cmbParity.Location = New System.Drawing.Point(133, 89)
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
        Me.cmbFlow.Location = New System.Drawing.Point(133, 149)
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
        Me.cmbStopBit.Location = New System.Drawing.Point(133, 119)
        Me.cmbStopBit.Name = "cmbStopBit"
        Me.cmbStopBit.Size = New System.Drawing.Size(59, 21)
        Me.cmbStopBit.TabIndex = 81
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(36, 122)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(44, 13)
        Me.Label39.TabIndex = 85
        Me.Label39.Text = "Stop Bit"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(36, 62)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 83
        Me.Label40.Text = "Data Bits"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(36, 92)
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
        Me.Panel7.Controls.Add(Me.ForceTransmitCheck)
        Me.Panel7.Controls.Add(Me.chkPacket)
        Me.Panel7.Controls.Add(Me.Label72)
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Controls.Add(Me.nudForc)
        Me.Panel7.Controls.Add(Me.Label74)
        Me.Panel7.Controls.Add(Me.DelimiterGroup)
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
        Me.chkDelimit.Location = New System.Drawing.Point(105, 123)
        Me.chkDelimit.Name = "chkDelimit"
        Me.chkDelimit.Size = New System.Drawing.Size(59, 17)
        Me.chkDelimit.TabIndex = 218
        Me.chkDelimit.Text = "Enable"
        Me.chkDelimit.UseVisualStyleBackColor = True
        '
        'ForceTransmitCheck
        '
        Me.ForceTransmitCheck.AutoSize = True
        Me.ForceTransmitCheck.Location = New System.Drawing.Point(105, 93)
        Me.ForceTransmitCheck.Name = "ForceTransmitCheck"
        Me.ForceTransmitCheck.Size = New System.Drawing.Size(59, 17)
        Me.ForceTransmitCheck.TabIndex = 217
        Me.ForceTransmitCheck.Text = "Enable"
        Me.ForceTransmitCheck.UseVisualStyleBackColor = True
        '
        'chkPacket
        '
        Me.chkPacket.AutoSize = True
        Me.chkPacket.Location = New System.Drawing.Point(105, 61)
        Me.chkPacket.Name = "chkPacket"
        Me.chkPacket.Size = New System.Drawing.Size(59, 17)
        Me.chkPacket.TabIndex = 216
        Me.chkPacket.Text = "Enable"
        Me.chkPacket.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.DarkRed
        Me.Label72.Location = New System.Drawing.Point(361, 94)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(92, 13)
        Me.Label72.TabIndex = 207
        Me.Label72.Text = "msec (10 - 65535)"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(177, 94)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 13)
        Me.Label50.TabIndex = 82
        Me.Label50.Text = "Force Transmit"
        '
        'nudForc
        '
        Me.nudForc.Location = New System.Drawing.Point(290, 92)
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
        Me.Label74.Location = New System.Drawing.Point(177, 124)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(83, 13)
        Me.Label74.TabIndex = 215
        Me.Label74.Text = "Delimiter Control"
        '
        'DelimiterGroup
        '
        Me.DelimiterGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DelimiterGroup.Controls.Add(Me.lbDelRange)
        Me.DelimiterGroup.Controls.Add(Me.Label61)
        Me.DelimiterGroup.Controls.Add(Me.cmbStripChar)
        Me.DelimiterGroup.Controls.Add(Me.Label45)
        Me.DelimiterGroup.Controls.Add(Me.Label46)
        Me.DelimiterGroup.Controls.Add(Me.nudDlmHex2)
        Me.DelimiterGroup.Controls.Add(Me.Label47)
        Me.DelimiterGroup.Controls.Add(Me.nudDlmHex1)
        Me.DelimiterGroup.Controls.Add(Me.labelDlm2)
        Me.DelimiterGroup.Controls.Add(Me.Delimiter12Radio)
        Me.DelimiterGroup.Controls.Add(Me.Delimiter1Radio)
        Me.DelimiterGroup.ForeColor = System.Drawing.Color.Green
        Me.DelimiterGroup.Location = New System.Drawing.Point(85, 152)
        Me.DelimiterGroup.Name = "DelimiterGroup"
        Me.DelimiterGroup.Size = New System.Drawing.Size(322, 166)
        Me.DelimiterGroup.TabIndex = 203
        Me.DelimiterGroup.TabStop = False
        Me.DelimiterGroup.Text = "Delimiter"
        '
        'lbDelRange
        '
        Me.lbDelRange.AutoSize = True
        Me.lbDelRange.ForeColor = System.Drawing.Color.Blue
        Me.lbDelRange.Location = New System.Drawing.Point(180, 96)
        Me.lbDelRange.Name = "lbDelRange"
        Me.lbDelRange.Size = New System.Drawing.Size(46, 13)
        Me.lbDelRange.TabIndex = 206
        Me.lbDelRange.Text = "(00 - FF)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(180, 65)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(46, 13)
        Me.Label61.TabIndex = 205
        Me.Label61.Text = "(00 - FF)"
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
        'Delimiter12Radio
        '
        Me.Delimiter12Radio.AutoSize = True
        Me.Delimiter12Radio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Delimiter12Radio.Location = New System.Drawing.Point(212, 32)
        Me.Delimiter12Radio.Name = "Delimiter12Radio"
        Me.Delimiter12Radio.Size = New System.Drawing.Size(92, 17)
        Me.Delimiter12Radio.TabIndex = 1
        Me.Delimiter12Radio.Text = "Delimiter 1 && 2"
        Me.Delimiter12Radio.UseVisualStyleBackColor = True
        '
        'Delimiter1Radio
        '
        Me.Delimiter1Radio.AutoSize = True
        Me.Delimiter1Radio.Checked = True
        Me.Delimiter1Radio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Delimiter1Radio.Location = New System.Drawing.Point(124, 32)
        Me.Delimiter1Radio.Name = "Delimiter1Radio"
        Me.Delimiter1Radio.Size = New System.Drawing.Size(74, 17)
        Me.Delimiter1Radio.TabIndex = 0
        Me.Delimiter1Radio.TabStop = True
        Me.Delimiter1Radio.Text = "Delimiter 1"
        Me.Delimiter1Radio.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(177, 62)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 13)
        Me.Label49.TabIndex = 212
        Me.Label49.Text = "Packet Length"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.DarkRed
        Me.Label73.Location = New System.Drawing.Point(361, 62)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(86, 13)
        Me.Label73.TabIndex = 214
        Me.Label73.Text = "bytes (20 - 1024)"
        '
        'nudPakLen
        '
        Me.nudPakLen.Location = New System.Drawing.Point(290, 60)
        Me.nudPakLen.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudPakLen.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudPakLen.Name = "nudPakLen"
        Me.nudPakLen.Size = New System.Drawing.Size(59, 20)
        Me.nudPakLen.TabIndex = 213
        Me.nudPakLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'tbpOptMode
        '
        Me.tbpOptMode.Controls.Add(Me.ConnectModeCombo)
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
        'ConnectModeCombo
        '
        Me.ConnectModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConnectModeCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ConnectModeCombo.FormattingEnabled = True
        Me.ConnectModeCombo.Items.AddRange(New Object() {"UDP", "TCP (Client)", "TCP (Server)"})
        Me.ConnectModeCombo.Location = New System.Drawing.Point(121, 13)
        Me.ConnectModeCombo.Name = "ConnectModeCombo"
        Me.ConnectModeCombo.Size = New System.Drawing.Size(86, 21)
        Me.ConnectModeCombo.TabIndex = 200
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
        Me.tbcOptSet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcOptSet.Controls.Add(Me.tbpUDP)
        Me.tbcOptSet.Controls.Add(Me.tbpTCPClient)
        Me.tbcOptSet.Controls.Add(Me.tbpTCPServer)
        Me.tbcOptSet.Location = New System.Drawing.Point(2, 40)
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
        Me.tbpUDP.Controls.Add(Me.Label118)
        Me.tbpUDP.Controls.Add(Me.nudUdpSorPort)
        Me.tbpUDP.Controls.Add(Me.gpbUdpDes)
        Me.tbpUDP.Controls.Add(Me.Label55)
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
        Me.numUdpCon.TabIndex = 209
        '
        'Label118
        '
        Me.Label118.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label118.AutoSize = True
        Me.Label118.ForeColor = System.Drawing.Color.Black
        Me.Label118.Location = New System.Drawing.Point(272, 15)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(112, 13)
        Me.Label118.TabIndex = 208
        Me.Label118.Text = "Number of connection"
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
        'gpbUdpDes
        '
        Me.gpbUdpDes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gpbUdpDes.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem4)
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem3)
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem2)
        Me.gpbUdpDes.Controls.Add(Me.pnlUdpcRem1)
        Me.gpbUdpDes.Location = New System.Drawing.Point(6, 39)
        Me.gpbUdpDes.Name = "gpbUdpDes"
        Me.gpbUdpDes.Size = New System.Drawing.Size(453, 264)
        Me.gpbUdpDes.TabIndex = 79
        Me.gpbUdpDes.TabStop = False
        Me.gpbUdpDes.Text = "UDP Mode"
        '
        'pnlUdpcRem4
        '
        Me.pnlUdpcRem4.Controls.Add(Me.Label116)
        Me.pnlUdpcRem4.Controls.Add(Me.numUdpPort4)
        Me.pnlUdpcRem4.Controls.Add(Me.ipdUdpDes4)
        Me.pnlUdpcRem4.Controls.Add(Me.Label117)
        Me.pnlUdpcRem4.Location = New System.Drawing.Point(3, 153)
        Me.pnlUdpcRem4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem4.Name = "pnlUdpcRem4"
        Me.pnlUdpcRem4.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem4.TabIndex = 116
        Me.pnlUdpcRem4.Visible = False
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.ForeColor = System.Drawing.Color.Blue
        Me.Label116.Location = New System.Drawing.Point(284, 5)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(66, 13)
        Me.Label116.TabIndex = 85
        Me.Label116.Text = "Remote Port"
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
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.ForeColor = System.Drawing.Color.Blue
        Me.Label117.Location = New System.Drawing.Point(10, 5)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(129, 13)
        Me.Label117.TabIndex = 80
        Me.Label117.Text = "4:  Destination IP Address"
        '
        'pnlUdpcRem3
        '
        Me.pnlUdpcRem3.Controls.Add(Me.Label54)
        Me.pnlUdpcRem3.Controls.Add(Me.numUdpPort3)
        Me.pnlUdpcRem3.Controls.Add(Me.ipdUdpDes3)
        Me.pnlUdpcRem3.Controls.Add(Me.Label75)
        Me.pnlUdpcRem3.Location = New System.Drawing.Point(3, 114)
        Me.pnlUdpcRem3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem3.Name = "pnlUdpcRem3"
        Me.pnlUdpcRem3.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem3.TabIndex = 113
        Me.pnlUdpcRem3.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.Blue
        Me.Label54.Location = New System.Drawing.Point(284, 5)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(66, 13)
        Me.Label54.TabIndex = 84
        Me.Label54.Text = "Remote Port"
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
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(10, 5)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(129, 13)
        Me.Label75.TabIndex = 80
        Me.Label75.Text = "3:  Destination IP Address"
        '
        'pnlUdpcRem2
        '
        Me.pnlUdpcRem2.Controls.Add(Me.Label52)
        Me.pnlUdpcRem2.Controls.Add(Me.numUdpPort2)
        Me.pnlUdpcRem2.Controls.Add(Me.ipdUdpDes2)
        Me.pnlUdpcRem2.Controls.Add(Me.Label57)
        Me.pnlUdpcRem2.Location = New System.Drawing.Point(3, 77)
        Me.pnlUdpcRem2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem2.Name = "pnlUdpcRem2"
        Me.pnlUdpcRem2.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem2.TabIndex = 111
        Me.pnlUdpcRem2.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Blue
        Me.Label52.Location = New System.Drawing.Point(284, 5)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(66, 13)
        Me.Label52.TabIndex = 83
        Me.Label52.Text = "Remote Port"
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
        'ipdUdpDes2
        '
        Me.ipdUdpDes2.IsReadOnly = False
        Me.ipdUdpDes2.Location = New System.Drawing.Point(155, 2)
        Me.ipdUdpDes2.Name = "ipdUdpDes2"
        Me.ipdUdpDes2.Size = New System.Drawing.Size(111, 21)
        Me.ipdUdpDes2.TabIndex = 75
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.Color.Blue
        Me.Label57.Location = New System.Drawing.Point(10, 5)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(129, 13)
        Me.Label57.TabIndex = 80
        Me.Label57.Text = "2:  Destination IP Address"
        '
        'pnlUdpcRem1
        '
        Me.pnlUdpcRem1.Controls.Add(Me.Label53)
        Me.pnlUdpcRem1.Controls.Add(Me.numUdpPort1)
        Me.pnlUdpcRem1.Controls.Add(Me.Label56)
        Me.pnlUdpcRem1.Controls.Add(Me.ipdUdpDes1)
        Me.pnlUdpcRem1.Location = New System.Drawing.Point(3, 38)
        Me.pnlUdpcRem1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUdpcRem1.Name = "pnlUdpcRem1"
        Me.pnlUdpcRem1.Size = New System.Drawing.Size(448, 26)
        Me.pnlUdpcRem1.TabIndex = 112
        Me.pnlUdpcRem1.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Blue
        Me.Label53.Location = New System.Drawing.Point(10, 6)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(129, 13)
        Me.Label53.TabIndex = 80
        Me.Label53.Text = "1:  Destination IP Address"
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
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(284, 6)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(66, 13)
        Me.Label56.TabIndex = 82
        Me.Label56.Text = "Remote Port"
        '
        'ipdUdpDes1
        '
        Me.ipdUdpDes1.IsReadOnly = False
        Me.ipdUdpDes1.Location = New System.Drawing.Point(154, 3)
        Me.ipdUdpDes1.Name = "ipdUdpDes1"
        Me.ipdUdpDes1.Size = New System.Drawing.Size(111, 21)
        Me.ipdUdpDes1.TabIndex = 73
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
        'tbpTCPClient
        '
        Me.tbpTCPClient.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpTCPClient.Controls.Add(Me.TcpClientCountCombo)
        Me.tbpTCPClient.Controls.Add(Me.Label89)
        Me.tbpTCPClient.Controls.Add(Me.GroupBox3)
        Me.tbpTCPClient.Location = New System.Drawing.Point(4, 4)
        Me.tbpTCPClient.Name = "tbpTCPClient"
        Me.tbpTCPClient.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTCPClient.Size = New System.Drawing.Size(472, 309)
        Me.tbpTCPClient.TabIndex = 0
        Me.tbpTCPClient.Text = "TCP (Client)"
        '
        'TcpClientCountCombo
        '
        Me.TcpClientCountCombo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TcpClientCountCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TcpClientCountCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TcpClientCountCombo.FormattingEnabled = True
        Me.TcpClientCountCombo.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.TcpClientCountCombo.Location = New System.Drawing.Point(368, 10)
        Me.TcpClientCountCombo.Name = "TcpClientCountCombo"
        Me.TcpClientCountCombo.Size = New System.Drawing.Size(61, 21)
        Me.TcpClientCountCombo.TabIndex = 205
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
        Me.pnlTcpcRem4.Controls.Add(Me.Label82)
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
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.ForeColor = System.Drawing.Color.Blue
        Me.Label82.Location = New System.Drawing.Point(290, 6)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(26, 13)
        Me.Label82.TabIndex = 87
        Me.Label82.Text = "Port"
        '
        'nudTcpcRemPort4
        '
        Me.nudTcpcRemPort4.Location = New System.Drawing.Point(337, 4)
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
        Me.pnlTcpcRem3.Controls.Add(Me.Label60)
        Me.pnlTcpcRem3.Controls.Add(Me.nudTcpcRemPort3)
        Me.pnlTcpcRem3.Controls.Add(Me.ipdTcpcRem3)
        Me.pnlTcpcRem3.Controls.Add(Me.Label80)
        Me.pnlTcpcRem3.Location = New System.Drawing.Point(6, 109)
        Me.pnlTcpcRem3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpcRem3.Name = "pnlTcpcRem3"
        Me.pnlTcpcRem3.Size = New System.Drawing.Size(448, 26)
        Me.pnlTcpcRem3.TabIndex = 110
        Me.pnlTcpcRem3.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(290, 8)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(26, 13)
        Me.Label60.TabIndex = 86
        Me.Label60.Text = "Port"
        '
        'nudTcpcRemPort3
        '
        Me.nudTcpcRemPort3.Location = New System.Drawing.Point(337, 6)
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
        Me.pnlTcpcRem2.Controls.Add(Me.Label48)
        Me.pnlTcpcRem2.Controls.Add(Me.nudTcpcRemPort2)
        Me.pnlTcpcRem2.Controls.Add(Me.ipdTcpcRem2)
        Me.pnlTcpcRem2.Controls.Add(Me.Label76)
        Me.pnlTcpcRem2.Location = New System.Drawing.Point(6, 71)
        Me.pnlTcpcRem2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlTcpcRem2.Name = "pnlTcpcRem2"
        Me.pnlTcpcRem2.Size = New System.Drawing.Size(448, 26)
        Me.pnlTcpcRem2.TabIndex = 109
        Me.pnlTcpcRem2.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(290, 6)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(26, 13)
        Me.Label48.TabIndex = 85
        Me.Label48.Text = "Port"
        '
        'nudTcpcRemPort2
        '
        Me.nudTcpcRemPort2.Location = New System.Drawing.Point(337, 4)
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
        Me.pnlTcpcRem1.Location = New System.Drawing.Point(6, 28)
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
        Me.Label58.Location = New System.Drawing.Point(290, 9)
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
        Me.nudTcpcRemPort1.Location = New System.Drawing.Point(337, 4)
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
        Me.Label99.Size = New System.Drawing.Size(86, 13)
        Me.Label99.TabIndex = 80
        Me.Label99.Text = "4 :   Idle Timeout"
        '
        'pnlTcpServer3
        '
        Me.pnlTcpServer3.Controls.Add(Me.Label108)
        Me.pnlTcpServer3.Controls.Add(Me.nudTcpServerTmout3)
        Me.pnlTcpServer3.Controls.Add(Me.nudTcpServerPort3)
        Me.pnlTcpServer3.Controls.Add(Me.Label100)
        Me.pnlTcpServer3.Controls.Add(Me.Label101)
        Me.pnlTcpServer3.Location = New System.Drawing.Point(6, 103)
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
        Me.Label101.Size = New System.Drawing.Size(86, 13)
        Me.Label101.TabIndex = 80
        Me.Label101.Text = "3 :   Idle Timeout"
        '
        'pnlTcpServer2
        '
        Me.pnlTcpServer2.Controls.Add(Me.Label107)
        Me.pnlTcpServer2.Controls.Add(Me.nudTcpServerTmout2)
        Me.pnlTcpServer2.Controls.Add(Me.nudTcpServerPort2)
        Me.pnlTcpServer2.Controls.Add(Me.Label102)
        Me.pnlTcpServer2.Controls.Add(Me.Label103)
        Me.pnlTcpServer2.Location = New System.Drawing.Point(6, 65)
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
        Me.Label103.Size = New System.Drawing.Size(86, 13)
        Me.Label103.TabIndex = 80
        Me.Label103.Text = "2 :   Idle Timeout"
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
        Me.Label105.Size = New System.Drawing.Size(86, 13)
        Me.Label105.TabIndex = 80
        Me.Label105.Text = "1 :   Idle Timeout"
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
        Me.Panel4.Controls.Add(Me.ModuleVersionLabel)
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
        'ModuleVersionLabel
        '
        Me.ModuleVersionLabel.AutoSize = True
        Me.ModuleVersionLabel.ForeColor = System.Drawing.Color.Black
        Me.ModuleVersionLabel.Location = New System.Drawing.Point(151, 77)
        Me.ModuleVersionLabel.Name = "ModuleVersionLabel"
        Me.ModuleVersionLabel.Size = New System.Drawing.Size(38, 13)
        Me.ModuleVersionLabel.TabIndex = 271
        Me.ModuleVersionLabel.Text = "V1.1.0"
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
        'tbpSelLan
        '
        Me.tbpSelLan.Controls.Add(Me.PnlSelLan)
        Me.tbpSelLan.Location = New System.Drawing.Point(4, 4)
        Me.tbpSelLan.Name = "tbpSelLan"
        Me.tbpSelLan.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSelLan.Size = New System.Drawing.Size(495, 409)
        Me.tbpSelLan.TabIndex = 0
        Me.tbpSelLan.Text = "LAN"
        Me.tbpSelLan.UseVisualStyleBackColor = True
        '
        'PnlSelLan
        '
        Me.PnlSelLan.Controls.Add(Me.tspTool)
        Me.PnlSelLan.Controls.Add(Me.spc1)
        Me.PnlSelLan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSelLan.Location = New System.Drawing.Point(3, 3)
        Me.PnlSelLan.Name = "PnlSelLan"
        Me.PnlSelLan.Size = New System.Drawing.Size(489, 403)
        Me.PnlSelLan.TabIndex = 78
        '
        'tspTool
        '
        Me.tspTool.BackColor = System.Drawing.Color.LightSalmon
        Me.tspTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslLanSw, Me.ToolStripSeparator7, Me.tsbSearch})
        Me.tspTool.Location = New System.Drawing.Point(0, 0)
        Me.tspTool.Name = "tspTool"
        Me.tspTool.Size = New System.Drawing.Size(489, 25)
        Me.tspTool.TabIndex = 79
        Me.tspTool.Text = "ToolStrip1"
        '
        'tslLanSw
        '
        Me.tslLanSw.Image = CType(resources.GetObject("tslLanSw.Image"), System.Drawing.Image)
        Me.tslLanSw.Name = "tslLanSw"
        Me.tslLanSw.Size = New System.Drawing.Size(100, 22)
        Me.tslLanSw.Text = "Connect by LAN"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tsbSearch
        '
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(97, 22)
        Me.tsbSearch.Text = "Search Module"
        '
        'spc1
        '
        Me.spc1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spc1.Location = New System.Drawing.Point(0, 28)
        Me.spc1.Name = "spc1"
        '
        'spc1.Panel1
        '
        Me.spc1.Panel1.Controls.Add(Me.GroupBox2)
        Me.spc1.Panel1.Controls.Add(Me.GroupBox1)
        Me.spc1.Panel1.Enabled = False
        Me.spc1.Panel1.ForeColor = System.Drawing.Color.Blue
        '
        'spc1.Panel2
        '
        Me.spc1.Panel2.Controls.Add(Me.dgvMdu)
        Me.spc1.Size = New System.Drawing.Size(698, 471)
        Me.spc1.SplitterDistance = 173
        Me.spc1.TabIndex = 75
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.NavajoWhite
        Me.GroupBox2.Controls.Add(Me.lblDhcp)
        Me.GroupBox2.Controls.Add(Me.lblMac)
        Me.GroupBox2.Controls.Add(Me.lblName)
        Me.GroupBox2.Controls.Add(Me.lblDefg)
        Me.GroupBox2.Controls.Add(Me.lblNet)
        Me.GroupBox2.Controls.Add(Me.lblIP)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(167, 178)
        Me.GroupBox2.TabIndex = 199
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Network"
        '
        'lblDhcp
        '
        Me.lblDhcp.AutoSize = True
        Me.lblDhcp.ForeColor = System.Drawing.Color.Blue
        Me.lblDhcp.Location = New System.Drawing.Point(61, 147)
        Me.lblDhcp.Name = "lblDhcp"
        Me.lblDhcp.Size = New System.Drawing.Size(37, 13)
        Me.lblDhcp.TabIndex = 204
        Me.lblDhcp.Text = "DHCP"
        '
        'lblMac
        '
        Me.lblMac.AutoSize = True
        Me.lblMac.ForeColor = System.Drawing.Color.Blue
        Me.lblMac.Location = New System.Drawing.Point(61, 50)
        Me.lblMac.Name = "lblMac"
        Me.lblMac.Size = New System.Drawing.Size(53, 13)
        Me.lblMac.TabIndex = 203
        Me.lblMac.Text = "Mac Add."
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.ForeColor = System.Drawing.Color.Blue
        Me.lblName.Location = New System.Drawing.Point(61, 27)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(73, 13)
        Me.lblName.TabIndex = 202
        Me.lblName.Text = "Module Name"
        '
        'lblDefg
        '
        Me.lblDefg.AutoSize = True
        Me.lblDefg.ForeColor = System.Drawing.Color.Blue
        Me.lblDefg.Location = New System.Drawing.Point(61, 122)
        Me.lblDefg.Name = "lblDefg"
        Me.lblDefg.Size = New System.Drawing.Size(49, 13)
        Me.lblDefg.TabIndex = 201
        Me.lblDefg.Text = "Gateway"
        '
        'lblNet
        '
        Me.lblNet.AutoSize = True
        Me.lblNet.ForeColor = System.Drawing.Color.Blue
        Me.lblNet.Location = New System.Drawing.Point(61, 98)
        Me.lblNet.Name = "lblNet"
        Me.lblNet.Size = New System.Drawing.Size(53, 13)
        Me.lblNet.TabIndex = 200
        Me.lblNet.Text = "Net Mask"
        '
        'lblIP
        '
        Me.lblIP.AutoSize = True
        Me.lblIP.ForeColor = System.Drawing.Color.Blue
        Me.lblIP.Location = New System.Drawing.Point(61, 74)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(42, 13)
        Me.lblIP.TabIndex = 199
        Me.lblIP.Text = "IP Add."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(5, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(5, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "IP Add."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(5, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Net Mask"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(5, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Mac Add."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(5, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "DHCP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(5, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Gateway"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.lblBaudRate)
        Me.GroupBox1.Controls.Add(Me.lblDataBit)
        Me.GroupBox1.Controls.Add(Me.lblSIf)
        Me.GroupBox1.Controls.Add(Me.lblParity)
        Me.GroupBox1.Controls.Add(Me.lblFlow)
        Me.GroupBox1.Controls.Add(Me.lblStopBit)
        Me.GroupBox1.Controls.Add(Me.lbl2)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(4, 187)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(167, 188)
        Me.GroupBox1.TabIndex = 198
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Serial Port"
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.ForeColor = System.Drawing.Color.Blue
        Me.lblBaudRate.Location = New System.Drawing.Point(88, 28)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(58, 13)
        Me.lblBaudRate.TabIndex = 205
        Me.lblBaudRate.Text = "Baud Rate"
        '
        'lblDataBit
        '
        Me.lblDataBit.AutoSize = True
        Me.lblDataBit.ForeColor = System.Drawing.Color.Blue
        Me.lblDataBit.Location = New System.Drawing.Point(88, 53)
        Me.lblDataBit.Name = "lblDataBit"
        Me.lblDataBit.Size = New System.Drawing.Size(50, 13)
        Me.lblDataBit.TabIndex = 206
        Me.lblDataBit.Text = "Data Bits"
        '
        'lblSIf
        '
        Me.lblSIf.AutoSize = True
        Me.lblSIf.ForeColor = System.Drawing.Color.Blue
        Me.lblSIf.Location = New System.Drawing.Point(88, 153)
        Me.lblSIf.Name = "lblSIf"
        Me.lblSIf.Size = New System.Drawing.Size(33, 13)
        Me.lblSIf.TabIndex = 210
        Me.lblSIf.Text = "Serial"
        '
        'lblParity
        '
        Me.lblParity.AutoSize = True
        Me.lblParity.ForeColor = System.Drawing.Color.Blue
        Me.lblParity.Location = New System.Drawing.Point(88, 78)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(33, 13)
        Me.lblParity.TabIndex = 207
        Me.lblParity.Text = "Parity"
        '
        'lblFlow
        '
        Me.lblFlow.AutoSize = True
        Me.lblFlow.ForeColor = System.Drawing.Color.Blue
        Me.lblFlow.Location = New System.Drawing.Point(88, 128)
        Me.lblFlow.Name = "lblFlow"
        Me.lblFlow.Size = New System.Drawing.Size(29, 13)
        Me.lblFlow.TabIndex = 209
        Me.lblFlow.Text = "Flow"
        '
        'lblStopBit
        '
        Me.lblStopBit.AutoSize = True
        Me.lblStopBit.ForeColor = System.Drawing.Color.Blue
        Me.lblStopBit.Location = New System.Drawing.Point(88, 103)
        Me.lblStopBit.Name = "lblStopBit"
        Me.lblStopBit.Size = New System.Drawing.Size(44, 13)
        Me.lblStopBit.TabIndex = 208
        Me.lblStopBit.Text = "Stop Bit"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl2.Location = New System.Drawing.Point(5, 28)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(58, 13)
        Me.lbl2.TabIndex = 70
        Me.lbl2.Text = "Baud Rate"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(5, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 13)
        Me.Label28.TabIndex = 71
        Me.Label28.Text = "Data Bits"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(5, 153)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 13)
        Me.Label29.TabIndex = 77
        Me.Label29.Text = "Serial Interface"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label19.Location = New System.Drawing.Point(5, 78)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 13)
        Me.Label19.TabIndex = 72
        Me.Label19.Text = "Parity"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(5, 128)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "Flow"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(5, 103)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 73
        Me.Label15.Text = "Stop Bit"
        '
        'dgvMdu
        '
        Me.dgvMdu.AllowUserToAddRows = False
        Me.dgvMdu.AllowUserToDeleteRows = False
        Me.dgvMdu.AllowUserToResizeRows = False
        Me.dgvMdu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMdu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMdu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cModuleName, Me.cMacAddress, Me.cIPAddress})
        Me.dgvMdu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dgvMdu.Location = New System.Drawing.Point(0, 0)
        Me.dgvMdu.MultiSelect = False
        Me.dgvMdu.Name = "dgvMdu"
        Me.dgvMdu.ReadOnly = True
        Me.dgvMdu.RowHeadersVisible = False
        Me.dgvMdu.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMdu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMdu.Size = New System.Drawing.Size(312, 372)
        Me.dgvMdu.TabIndex = 13
        '
        'cModuleName
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.cModuleName.DefaultCellStyle = DataGridViewCellStyle1
        Me.cModuleName.HeaderText = "Module Name"
        Me.cModuleName.Name = "cModuleName"
        Me.cModuleName.ReadOnly = True
        Me.cModuleName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cModuleName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cModuleName.Width = 120
        '
        'cMacAddress
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGreen
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.cMacAddress.DefaultCellStyle = DataGridViewCellStyle2
        Me.cMacAddress.HeaderText = "Mac Address"
        Me.cMacAddress.Name = "cMacAddress"
        Me.cMacAddress.ReadOnly = True
        Me.cMacAddress.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cMacAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cMacAddress.Width = 105
        '
        'cIPAddress
        '
        Me.cIPAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.cIPAddress.DefaultCellStyle = DataGridViewCellStyle3
        Me.cIPAddress.HeaderText = "IP Address"
        Me.cIPAddress.Name = "cIPAddress"
        Me.cIPAddress.ReadOnly = True
        Me.cIPAddress.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cIPAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ctmsMdu
        '
        Me.ctmsMdu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCfg, Me.tsmiRd, Me.tsmiReset, Me.tsmiSetDef, Me.ToolStripSeparator8, Me.tsmiSearch, Me.tsmiAddMdu})
        Me.ctmsMdu.Name = "ctmsCd"
        Me.ctmsMdu.Size = New System.Drawing.Size(147, 142)
        '
        'tsmiCfg
        '
        Me.tsmiCfg.Enabled = False
        Me.tsmiCfg.Image = CType(resources.GetObject("tsmiCfg.Image"), System.Drawing.Image)
        Me.tsmiCfg.Name = "tsmiCfg"
        Me.tsmiCfg.Size = New System.Drawing.Size(146, 22)
        Me.tsmiCfg.Text = "Configuration"
        '
        'tsmiRd
        '
        Me.tsmiRd.Enabled = False
        Me.tsmiRd.Image = CType(resources.GetObject("tsmiRd.Image"), System.Drawing.Image)
        Me.tsmiRd.Name = "tsmiRd"
        Me.tsmiRd.Size = New System.Drawing.Size(146, 22)
        Me.tsmiRd.Text = "Read Module"
        '
        'tsmiReset
        '
        Me.tsmiReset.Enabled = False
        Me.tsmiReset.Image = CType(resources.GetObject("tsmiReset.Image"), System.Drawing.Image)
        Me.tsmiReset.Name = "tsmiReset"
        Me.tsmiReset.Size = New System.Drawing.Size(146, 22)
        Me.tsmiReset.Text = "Reboot Module"
        '
        'tsmiSetDef
        '
        Me.tsmiSetDef.Enabled = False
        Me.tsmiSetDef.Image = CType(resources.GetObject("tsmiSetDef.Image"), System.Drawing.Image)
        Me.tsmiSetDef.Name = "tsmiSetDef"
        Me.tsmiSetDef.Size = New System.Drawing.Size(146, 22)
        Me.tsmiSetDef.Text = "Set Default"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(143, 6)
        '
        'tsmiSearch
        '
        Me.tsmiSearch.Image = CType(resources.GetObject("tsmiSearch.Image"), System.Drawing.Image)
        Me.tsmiSearch.Name = "tsmiSearch"
        Me.tsmiSearch.Size = New System.Drawing.Size(146, 22)
        Me.tsmiSearch.Text = "Search Module"
        '
        'tsmiAddMdu
        '
        Me.tsmiAddMdu.Name = "tsmiAddMdu"
        Me.tsmiAddMdu.Size = New System.Drawing.Size(146, 22)
        Me.tsmiAddMdu.Text = "Add Module"
        '
        'tmrClr
        '
        Me.tmrClr.Interval = 2000
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 57600
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 462)
        Me.Controls.Add(Me.ToolStripStatusLabel2)
        Me.Controls.Add(Me.pnlBase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.spcIOConf.Panel1.ResumeLayout(False)
        Me.spcIOConf.Panel1.PerformLayout()
        Me.spcIOConf.Panel2.ResumeLayout(False)
        Me.spcIOConf.ResumeLayout(False)
        Me.tabIOType.ResumeLayout(False)
        Me.tpgAi.ResumeLayout(False)
        Me.tpgAi.PerformLayout()
        CType(Me.nudAiPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgDi.ResumeLayout(False)
        Me.tpgDi.PerformLayout()
        Me.tpgDo.ResumeLayout(False)
        Me.tpgDo.PerformLayout()
        Me.tpgCt.ResumeLayout(False)
        Me.tpgCt.PerformLayout()
        CType(Me.nudCtPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripStatusLabel2.ResumeLayout(False)
        Me.ToolStripStatusLabel2.PerformLayout()
        Me.msp1.ResumeLayout(False)
        Me.msp1.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.tbcSelCon.ResumeLayout(False)
        Me.tbpSelUSB.ResumeLayout(False)
        Me.pnlSelUSB.ResumeLayout(False)
        Me.pnlSelUSB.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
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
        Me.DhcpOffGroup.ResumeLayout(False)
        Me.DhcpOffGroup.PerformLayout()
        Me.tbpSerial.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tbpPack.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.nudForc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DelimiterGroup.ResumeLayout(False)
        Me.DelimiterGroup.PerformLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpOptMode.ResumeLayout(False)
        Me.tbpOptMode.PerformLayout()
        Me.tbcOptSet.ResumeLayout(False)
        Me.tbpUDP.ResumeLayout(False)
        Me.tbpUDP.PerformLayout()
        CType(Me.nudUdpSorPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbUdpDes.ResumeLayout(False)
        Me.pnlUdpcRem4.ResumeLayout(False)
        Me.pnlUdpcRem4.PerformLayout()
        CType(Me.numUdpPort4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUdpcRem3.ResumeLayout(False)
        Me.pnlUdpcRem3.PerformLayout()
        CType(Me.numUdpPort3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUdpcRem2.ResumeLayout(False)
        Me.pnlUdpcRem2.PerformLayout()
        CType(Me.numUdpPort2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUdpcRem1.ResumeLayout(False)
        Me.pnlUdpcRem1.PerformLayout()
        CType(Me.numUdpPort1, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.tbpSelLan.ResumeLayout(False)
        Me.PnlSelLan.ResumeLayout(False)
        Me.PnlSelLan.PerformLayout()
        Me.tspTool.ResumeLayout(False)
        Me.tspTool.PerformLayout()
        Me.spc1.Panel1.ResumeLayout(False)
        Me.spc1.Panel2.ResumeLayout(False)
        Me.spc1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvMdu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctmsMdu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
