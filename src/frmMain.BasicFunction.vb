' Partial frmMain code for the main window of a tool that reads and configures network modules,
' and also one module linked through a USB serial port. Right-click menu handlers act on
' mduSelected, the module chosen in the grid: they read, add, configure, reset or restore
' defaults. Most of them disable pnlBase and show a wait cursor until the module call returns,
' then refresh the grid with ShowList. The constructor handles an uninstall switch, builds arrays
' over repeated channel controls, and binds udpClient to a UDP port found by counting up from
' 8888. For USB, OpenPort gets a COM port name from ReadPort, opens SerialPort1 and stores in
' Data.mduUSB the first protocol handler whose module name and version match.
Option Explicit On

Imports IPAddress
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Net.NetworkInformation
Imports System.IO.Ports
Imports System.Windows
Imports System.Net
Imports System.Net.Sockets
Imports System.Collections.ObjectModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Basic Function"

#Region "Refresh List"
    Private Sub RefreshDetail(Optional ByVal IsShowDetail As Boolean = True)
        ' With On Error Resume Next, a failing line such as one reading a Nothing mduSelected is
        ' skipped and the next one runs, so labels that fail to read keep their old text instead
        ' of raising an error.
        On Error Resume Next
        Dim strNothing As String
        If IsShowDetail Then
            With mduSelected
                'Tab Module
                lblName.Text = .Name
                lblMac.Text = .MacAddress
                lblIP.Text = .IPAddress
                lblNet.Text = .Netmask
                lblDefg.Text = .DefaultGateway
                ' Only an EnableDHCP value of exactly 1 shows ON; any other value, including 0 or
                ' 2, shows OFF.
                lblDhcp.Text = IIf(.EnableDHCP = 1, "ON", "OFF")
            End With
            'Tab Port Config
            With mduSelected.PortCfg
                ' Enum member names here cannot start with a digit, so the leading underscore is
                ' trimmed for display; for example a member named _9600 shows as 9600.
                lblBaudRate.Text = .BaudRate.ToString.TrimStart("_")
                ' Underscores left after the trim become spaces, so a name like _1_5 shows as 1 5.
                lblDataBit.Text = .DataBit.ToString.TrimStart("_").Replace("_"c, " "c)
                lblParity.Text = .Parity.ToString
                lblStopBit.Text = .StopBit.ToString.TrimStart("_").Replace("_"c, " "c)
                lblFlow.Text = .Flow.ToString
                lblSIf.Text = .TypCon.ToString.Replace("_"c, " "c)
            End With
        Else
            ' With no detail to show, every label on both tabs gets the same "..." text.
            strNothing = "..."
            'Tab Module
            lblName.Text = strNothing
            lblMac.Text = strNothing
            lblIP.Text = strNothing
            lblNet.Text = strNothing
            lblDefg.Text = strNothing
            lblDhcp.Text = strNothing
            'Tab Port Config
            lblBaudRate.Text = strNothing
            lblDataBit.Text = strNothing
            lblParity.Text = strNothing
            lblStopBit.Text = strNothing
            lblFlow.Text = strNothing
            lblSIf.Text = strNothing
        End If

    End Sub
#End Region

#Region "Close Program"
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Button2 is the default, so pressing Enter answers No and cancelling the close keeps the
        ' form open.
        If MessageBox.Show("Do you want to exit?", "Close Program - " & ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
            Exit Sub
        End If
        Try
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
        Catch ex2 As Exception When Err.Number = 57
            Try
                If SerialPort1.IsOpen Then
                    SerialPort1.Close()
                End If
            Catch ex3 As Exception
                ShowTssl("Error! Sub frmMain_FormClosing : " & ex3.Message)
            End Try
        Catch ex As Exception
            ShowTssl("Error! Sub frmMain_FormClosing : " & ex.Message)
        End Try
        End
    End Sub
#End Region

#Region "View Help"
    Private Sub tsmiViewHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewHelp.Click
        Try
            Dim proStart As New Process
            ' The help document is looked up in a Help folder beside the executable; a missing
            ' file or a failed start lands in the Catch and shows the error box.
            proStart.StartInfo.FileName = GetAppPath() & "\Help\" & InitialFileHelp
            proStart.Start()

        Catch ex As Exception
            MessageBox.Show("Can't open Help File.", ProgramName & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Get Application Path"
    Public Shared Function GetAppPath() As String
        ' Takes the folder of the running assembly's file, so paths built from it do not depend on
        ' the current working directory.
        Return IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function
#End Region

#Region "Show Right Click Menu Strip"
    Private Sub dgvMdu_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvMdu.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Each right click disables these four module actions before the menu opens at the
            ' cursor position.
            tsmiCfg.Enabled = False
            tsmiRd.Enabled = False
            tsmiReset.Enabled = False
            tsmiSetDef.Enabled = False
            ctmsMdu.Show(Control.MousePosition)
        End If
    End Sub
#End Region

#Region "Search Module"
    Private Sub tsmiSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiSearch.Click
        Try
            ' Disabling the panel and showing the wait cursor stops further clicks while the
            ' blocking search runs; Finally restores both even when SearchModule or ShowList
            ' throws.
            pnlBase.Enabled = False
            Cursor = Cursors.WaitCursor
            SearchModule()
            ShowList()
            MessageBox.Show("Search module finish!", "Search module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch Ex As Exception
            Console.WriteLine(Ex.ToString)
            MessageBox.Show("Search Module Not Successful", "Search Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
            pnlBase.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Asks for an IP with frmAddMdu, whose checks refuse a wrong, broadcast or listed one, then
    ''' reads the module at that IP and lists it.
    ''' </summary>
    Private Sub tsmiAddMdu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAddMdu.Click
        Dim fAdd As New frmAddMdu
        fAdd.ShowDialog()
        ' An empty IP means the dialog returned without an accepted address, so nothing is read or
        ' listed.
        If fAdd.IP = "" Then Exit Sub
        ' The new module's number is one more than the current count, so it follows the modules
        ' already listed.
        Dim mdu As New LanModule(Data.Modules.Count + 1, fAdd.IP)
        ' The module is listed only when it answers the read; if it doesn't, it is dropped without
        ' any message.
        If mdu.ReadModule() Then
            Data.Modules.Add(mdu, fAdd.IP)
            ShowList()
        End If
    End Sub
#End Region

#Region "Read Module"
    Private Sub tsmiRd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiRd.Click
        Try
            pnlBase.Enabled = False
            ' A False result shows no message and leaves the grid as it is; only a thrown
            ' exception gives the failure box.
            If mduSelected.ReadModule = True Then
                ShowList()
                MessageBox.Show("Read Module Successful", "Read Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch Ex As Exception
            Console.WriteLine(Ex.ToString)
            MessageBox.Show("Read Module Not Successful", "Read Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            pnlBase.Enabled = True
        End Try
    End Sub
#End Region

#Region "Reset Module"
    Private Sub tsmiReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiReset.Click
        Try
            pnlBase.Enabled = False
            Cursor = Cursors.WaitCursor
            If mduSelected.ResetModule() = False Then
                MessageBox.Show("Can not reset module.", "Reset module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Exit Sub inside Try still runs Finally, so the cursor and panel are restored on
                ' this early exit too.
                Exit Sub
            End If

            ToolStripStatusLabel3.Text = clsDataCfg.Model & " is Rebootting. Please Wait ."
            ' Waits 20000 ms (20 s) for the module to reboot before reporting that the reset is
            ' complete.
            Delay(20000, True)
            MessageBox.Show("Reset complete", "Reset module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Reset complete")
        Catch ex2 As Exception
            ShowTssl("Error! " & ex2.ToString)
        Finally
            Cursor = Cursors.Default
            pnlBase.Enabled = True
        End Try

    End Sub
#End Region

#Region "Config Module"
    Private Sub tsmiCfg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiCfg.Click
        Dim fConfig As New frmConfig(mduSelected)
        fConfig.ShowDialog()
        ' The grid is refreshed after the dialog closes, whether or not the configuration was
        ' changed.
        ShowList()
    End Sub
#End Region

#Region "Set Default Config Module"
    Private Sub tsmiSetDef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiSetDef.Click
        Try
            pnlBase.Enabled = False
            ' The wait cursor is set before the confirmation box, so it stays shown while the
            ' question is open.
            Cursor = Cursors.WaitCursor
            If MessageBox.Show("Are you sure to set default config.", "Question - " & ProgramName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' The steps run in a fixed order: load defaults, save them, pause 3000 ms, then reset.
            ' Each failure stops the chain, so a failed save never leads to a reset.
            If mduSelected.SetDefaultModule() = False Then
                MessageBox.Show("Can not set default module.", "Set default module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If mduSelected.SaveModule() = False Then
                MessageBox.Show("Can not save module.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Delay(3000, True)
            If mduSelected.ResetModule() = False Then
                MessageBox.Show("Can not reset module.", "Reset module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ToolStripStatusLabel3.Text = clsDataCfg.Model & " is Rebootting. Please Wait ."
            ' As in tsmiReset_Click, a 20 s wait covers the reboot before success is reported.
            Delay(20000, True)
            MessageBox.Show("Successfully. Set default config module.", "Set default config module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Successfully. Set default config module.")
        Catch ex2 As Exception
            ShowTssl("Error! " & ex2.ToString)
        Finally
            Cursor = Cursors.Default
            pnlBase.Enabled = True
        End Try
    End Sub
#End Region

#Region "Tmr Clear Tssl"
    Private Sub tmrClr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClr.Tick
        ToolStripStatusLabel3.Text = ""
        ' The timer turns itself off after one tick, so each enabling clears the status text only
        ' once.
        tmrClr.Enabled = False
    End Sub
#End Region

#Region "Tmr Delay Connect"
    Private Sub tmrDelayConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDelayConnect.Tick
        ' Marks the delay as over by putting the string "False" in the timer's Tag, then stops the
        ' timer so this runs only once per enabling.
        tmrDelayConnect.Tag = "False"
        tmrDelayConnect.Enabled = False
    End Sub
#End Region

#Region "Change Resize Form"
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Both status labels track the form width minus fixed margins; for example, a form 800
        ' wide gives widths of 786 and 652.
        ToolStripStatusLabel2.Size = New Size(Me.Size.Width - 14, 22)
        ToolStripStatusLabel3.Size = New Size(Me.Size.Width - 148, 17)
    End Sub
#End Region

#Region "Tmr Disp Delay"
    ''' <summary>
    ''' Starts at -1 so the first tick raises it to 0, which puts the progress bar at its start.
    ''' </summary>
    Dim intTmrDispDelayNow As Integer = -1
    Private Sub tmrDispDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDispDelay.Tick
        intTmrDispDelayNow += 1
        ' Counts ticks up to the delay timer's interval in seconds; with an Interval of 20000 that
        ' limit is 20, so values 0 to 20 are shown and later ticks change nothing.
        If intTmrDispDelayNow <= tmrDelayConnect.Interval / 1000 Then
            ToolStripStatusLabel3.Text = clsDataCfg.Model & " is Rebootting. Please Wait ."
            ' Assigning a value outside the progress bar's Minimum to Maximum range throws, so
            ' tspb1's range must cover 0 up to the interval in seconds.
            tspb1.Value = intTmrDispDelayNow
        End If
    End Sub
#End Region

#Region "About"

    ''' <summary>
    ''' Used by tsmiViewHelp_Click as the help file name inside the Help folder.
    ''' </summary>
    Dim InitialFileHelp As String = "RC33 Utility.pdf"
    Dim InitialFileName As String = "Initial.xml"
    ''' <summary>
    ''' Holds the module list and the USB handler that the rest of the form and other Friend code
    ''' share.
    ''' </summary>
    Friend Data As New clsDataCfg
    ''' <summary>
    ''' One About form is created with frmMain and shown again on each click.
    ''' </summary>
    Dim frmAbout1 As New frmAbout
    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        frmAbout1.ShowDialog()
    End Sub
    Private PathInitialFile As String = ""
#End Region

#Region "Constructor"
    Public Sub New()
        Dim Arg, ProductCode, Uninstall, WinSysDir As String
        Dim startupInfo As ProcessStartInfo

        ' Looks for an argument of the form /u=code; the part after "=" is passed to msiexec with
        ' /x, and End ends the process before any form is built.
        For Each Arg In Environment.GetCommandLineArgs
            If Arg.Split("=")(0).ToLower = "/u" Then
                ProductCode = Arg.Split("=")(1)
                WinSysDir = Environment.GetFolderPath(Environment.SpecialFolder.System)
                Uninstall = WinSysDir & "\msiexec.exe"
                startupInfo = New ProcessStartInfo(Uninstall, "/x" & " " + ProductCode)
                Process.Start(startupInfo)
                Me.Close()
                Application.Exit()
                End
            End If
        Next

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' These arrays are filled after InitializeComponent because the controls must exist first;
        ' index 0 holds control 1 of each group.
        txtMac = {txtMac1, txtMac2, txtMac3, txtMac4, txtMac5, txtMac6}
        pnlTcpcRems = {pnlTcpcRem1, pnlTcpcRem2, pnlTcpcRem3, pnlTcpcRem4}
        ipdTcpcRems = {ipdTcpcRem1, ipdTcpcRem2, ipdTcpcRem3, ipdTcpcRem4}
        nudTcpcRemPorts = {nudTcpcRemPort1, nudTcpcRemPort2, nudTcpcRemPort3, nudTcpcRemPort4}
        pnlUdpcRems = {pnlUdpcRem1, pnlUdpcRem2, pnlUdpcRem3, pnlUdpcRem4}
        ipdUdpcRems = {ipdUdpDes1, ipdUdpDes2, ipdUdpDes3, ipdUdpDes4}
        nudUdpcRemPorts = {numUdpPort1, numUdpPort2, numUdpPort3, numUdpPort4}
        nudTcpServerPorts = {nudTcpServerPort1, nudTcpServerPort2, nudTcpServerPort3, nudTcpServerPort4}
        nudTcpServerTmouts = {nudTcpServerTmout1, nudTcpServerTmout2, nudTcpServerTmout3, nudTcpServerTmout4}
        pnlTcpServers = {pnlTcpServer1, pnlTcpServer2, pnlTcpServer3, pnlTcpServer4}
        Dim port As Integer
        port = 8888
        ' Counts up from 8888 until Func.IsOpenUDPPort reports False; for example, if 8888 and
        ' 8889 report True, the client binds to 8890.
        Do While True
            If Func.IsOpenUDPPort(port.ToString) = False Then
                Exit Do
            Else
                port += 1
            End If
        Loop
        Try
            udpClient = New UdpClient(port)
        Catch ex As Exception
            ' Without a bound UDP client the form cannot work, so the error is shown and the
            ' program ends.
            MessageBox.Show(ex.Message, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try
        ' Receives on this socket stop with an error after 3000 ms (3 s) instead of waiting
        ' forever.
        udpClient.Client.ReceiveTimeout = 3000

    End Sub
#End Region

#Region "Switch TabPage Option Setting"
    Private Sub cmbOpm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectModeCombo.SelectedIndexChanged

        ' The tab changes only for these exact combo texts; any other text leaves the current tab
        ' selected.
        Select Case ConnectModeCombo.Text
            Case "UDP"
                tbcOptSet.SelectedTab = tbcOptSet.TabPages("tbpUDP")
            Case "TCP (Client)"
                tbcOptSet.SelectedTab = tbcOptSet.TabPages("tbpTCPClient")
            Case "TCP (Server)"
                tbcOptSet.SelectedTab = tbcOptSet.TabPages("tbpTCPServer")
        End Select

    End Sub
#End Region

#Region "Enable Form"
    Private Sub EnableFrm(ByVal bolEnable As Boolean)
        ' Menu, toolbar and panel are switched together so no control stays usable while the form
        ' is disabled.
        If bolEnable = False Then
            msp1.Enabled = False
            tspTool.Enabled = False
            pnlBase.Enabled = False
        Else
            pnlBase.Enabled = True
            msp1.Enabled = True
            tspTool.Enabled = True
        End If
    End Sub
#End Region

#End Region

#Region "Communicate with Module by USB Port"

#Region "Local variable For USB"
    ''' <summary>
    ''' Returns a COM port name, or one of three fixed messages that OpenPort compares by exact
    ''' text, so those strings must stay the same in both places.
    ''' </summary>
    Public Function ReadPort() As String
        Dim strModule As String
        Try
            Dim frm As New frmSelectUSB
            Dim regVirtual As RegistryKey
            Dim regSerial As RegistryKey
            Dim listUSB, listCOM As New Collection
            Dim regRefUSB As RegistryKey
            Dim regRefCOM As RegistryKey
            regRefUSB = Registry.LocalMachine.OpenSubKey(clsDataCfg.UsbKey)
            For Each Ref As String In regRefUSB.GetSubKeyNames
                ' Only USB device keys whose names contain clsDataCfg.Model count as candidates.
                If Ref.Contains(clsDataCfg.Model) Then
                    listUSB.Add(Ref)
                End If
            Next
            regRefCOM = Registry.LocalMachine.OpenSubKey("HARDWARE\\DEVICEMAP\\SERIALCOMM")

            For Each Ref As String In regRefCOM.GetValueNames
                ' Keeps only serial map entries whose value names contain \Device\USBSER.
                If Ref.Contains("\Device\USBSER") Then
                    listCOM.Add(Ref)
                End If
            Next

            For Each strRefUSB As String In listUSB
                Try
                    regVirtual = regRefUSB.OpenSubKey(strRefUSB)
                    regVirtual = regVirtual.OpenSubKey("Device Parameters")
                    Dim DeviceName As String = regVirtual.GetValue("PortName").ToString
                    For Each strRefCOM As String In listCOM
                        ' A device counts as available when its PortName matches the data of one
                        ' of those serial map entries.
                        If DeviceName = regRefCOM.GetValue(strRefCOM).ToString Then
                            frm.colUsbAvailable.Add(strRefUSB)
                        End If
                    Next
                Catch ex As Exception
                End Try
            Next

            If frm.colUsbAvailable.Count = 0 Then
                strModule = "Module can't available"
            ElseIf frm.colUsbAvailable.Count = 1 Then
                ' Collection indexes start at 1, so Item(1) is the single match, and its port
                ' opens without asking the user.
                regVirtual = regRefUSB.OpenSubKey(frm.colUsbAvailable.Item(1))
                regVirtual = regVirtual.OpenSubKey("Device Parameters")
                Dim DeviceName As String = regVirtual.GetValue("PortName").ToString
                strModule = DeviceName
            Else
                ' With more than one match, frmSelectUSB lets the user choose; closing it any way
                ' other than OK gives "Abort by User".
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    strModule = frm.portName
                Else
                    strModule = "Abort by User"
                End If

                frm.Close()
            End If
            Return strModule
        Catch ex As Exception
            ShowTssl("Error can't scan CommPort : " & ex.Message)
            Return "Can't Open Port"
        End Try
    End Function
#End Region

#Region "Open USb Port Fuction"
    Private Function OpenPort() As Boolean
        Dim strPortName As String
        Dim TmpUsbPort As IUsbMduable
        Try
            strPortName = ReadPort()
            If strPortName = "Module can't available" Or strPortName = "Can't Open Port" Or strPortName = "Abort by User" Then
                ShowTssl("Can't Open Port  (" & strPortName & ")")
                ' In a Boolean function, Return Nothing returns False.
                Return Nothing
            End If
            SerialPort1.PortName = strPortName
            Try
                SerialPort1.Open()
            Catch ex As Exception
                ShowTssl("Can't Open Port.")
                Return Nothing
            End Try
            '############ v2.0 ##############
            Data.mduUSB = Nothing
            TmpUsbPort = New clsUsbMduV1_2
            ' Handlers are tried newest first and the first match wins: this one takes a version
            ' containing V1.1 or V2, and the later ones need the exact text V1.1.0 or V1.0.0.
            If TmpUsbPort.GetModuleName = clsDataCfg.Model AndAlso (TmpUsbPort.GetModuleVersion.Contains("V1.1") Or TmpUsbPort.GetModuleVersion.Contains("V2")) Then
                Data.mduUSB = TmpUsbPort
                Return True
            End If
            '################################

            '############ v1.1 ##############
            TmpUsbPort = New clsUsbMduV1_1
            If TmpUsbPort.GetModuleName = clsDataCfg.Model AndAlso TmpUsbPort.GetModuleVersion = "V1.1.0" Then
                Data.mduUSB = TmpUsbPort
                Return True
            End If
            '################################


            '############ v1.0 ##############
            TmpUsbPort = New UsbModuleV1()
            If TmpUsbPort.GetModuleName = clsDataCfg.Model AndAlso TmpUsbPort.GetModuleVersion = "V1.0.0" Then
                Data.mduUSB = TmpUsbPort
                Return True
            End If
            '################################

            Try
                ' When no handler matches, the port is closed before returning False so the next
                ' connect attempt can open it again.
                If SerialPort1.IsOpen Then SerialPort1.Close()
            Catch ex As Exception
                If SerialPort1.IsOpen Then SerialPort1.Close()
            End Try

            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func OpenUSBPort : " & ex.Message, "Error! - " & ProgramName, MessageBoxButtons.OK)
            ShowTssl("Error! Function OpenPort." & ex.Message)
            If SerialPort1.IsOpen Then SerialPort1.Close()
            Return False
        End Try

    End Function
#End Region

#Region "Display Port"
    Public Sub DisplayConON(ByVal bolStatus As Boolean)

        ' Connected: the config tabs appear and the read, write, reboot and default actions are
        ' enabled, while tsmiSelCon is disabled so the connection type can't change mid-session.
        If bolStatus = True Then
            tbcCfg.Visible = True
            tsbUsbCon.Text = "Disconnect"
            tsbUsbWrDef.Enabled = True
            tsbUsbWr.Enabled = True
            tsbUsbRd.Enabled = True
            tsmiUsbWr.Enabled = True
            tsbUsbRe.Enabled = True
            tsbUsbCon.Image = My.Resources.PngCon
            tsmiUsbRd.Enabled = True
            tsmiUsbReboot.Enabled = True
            tsmiUsbWrDef.Enabled = True
            tsmiSelCon.Enabled = False
        ElseIf bolStatus = False Then
            tbcCfg.Visible = False
            tsbUsbCon.Text = "Connect"
            tsbUsbWrDef.Enabled = False
            tsbUsbWr.Enabled = False
            tsbUsbRd.Enabled = False
            tsmiUsbWr.Enabled = False
            tsbUsbRe.Enabled = False
            tsbUsbCon.Image = My.Resources.PngDiscon
            tsmiUsbRd.Enabled = False
            tsmiUsbReboot.Enabled = False
            tsmiUsbWrDef.Enabled = False
            tsmiSelCon.Enabled = True
        End If
    End Sub
#End Region


#End Region

End Class
