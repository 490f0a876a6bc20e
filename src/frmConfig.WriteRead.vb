' Edits the settings of one selected module, pushing them to the device or pulling them back. The
' constructor stores the module and groups the repeated per-channel controls into arrays, and Load
' then fills the controls and applies factory-mode locking. Write checks the typed IP against
' every other module, copies the controls into the module, then writes, saves, pauses, resets and
' updates the module's key IP, stopping at the first step that returns False. Read pulls settings
' from the device and refreshes the controls. Both handlers disable the form and show a wait
' cursor, and their Finally blocks restore both on every exit path.
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal ModuleSelected As ILanMduable)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = "Set Config - " & frmMain.ProgramName

        ' Every handler below acts on this one module, so it must be set before Load runs.
        mduSelected = ModuleSelected

        txtMac = New TextBox() {txtMac1, txtMac2, txtMac3, txtMac4, txtMac5, txtMac6}

        ' This array is to put the TcpClient into the array
        pnlTcpcRems = New Panel() {pnlTcpcRem1, pnlTcpcRem2, pnlTcpcRem3, pnlTcpcRem4}
        ' Each array holds four entries in the same order as the panel array above, so one index
        ' picks the panel, address and port of the same TCP client.
        ipdTcpcRems = New IPAddress() {ipdTcpcRem1, ipdTcpcRem2, ipdTcpcRem3, ipdTcpcRem4}
        nudTcpcRemPorts = New NumericUpDown() {nudTcpcRemPort1, nudTcpcRemPort2, nudTcpcRemPort3, nudTcpcRemPort4}

        pnlUdpcRems = New Panel() {pnlUdpcRem1, pnlUdpcRem2, pnlUdpcRem3, pnlUdpcRem4}
        ' The UDP controls carry different name prefixes, but they are placed at matching indices
        ' in the same way as the TCP client arrays.
        ipdUdpcRems = New IPAddress() {ipdUdpDes1, ipdUdpDes2, ipdUdpDes3, ipdUdpDes4}
        nudUdpcRemPorts = New NumericUpDown() {numUdpPort1, numUdpPort2, numUdpPort3, numUdpPort4}

        ' Server port, timeout and panel arrays also share indices one to four.
        nudTcpServerPorts = New NumericUpDown() {nudTcpServerPort1, nudTcpServerPort2, nudTcpServerPort3, nudTcpServerPort4}
        nudTcpServerTmouts = New NumericUpDown() {nudTcpServerTmout1, nudTcpServerTmout2, nudTcpServerTmout3, nudTcpServerTmout4}
        pnlTcpServers = New Panel() {pnlTcpServer1, pnlTcpServer2, pnlTcpServer3, pnlTcpServer4}

    End Sub

    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ShowFormVersion()

        ' Controls are filled first, and the factory-mode locking below is applied afterwards.
        RefreshControl()

        ' In factory mode the MAC and serial controls are unlocked here as on frmMain.
        btnWrMac.Visible = frmMain.FactoryMode
        btnWrSerial.Visible = frmMain.FactoryMode
        txtSerial.ReadOnly = Not frmMain.FactoryMode
        For Each box As TextBox In txtMac
            box.ReadOnly = Not frmMain.FactoryMode
        Next

    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click

        Try
            Enabled = False
            Cursor = Cursors.WaitCursor

            ' Cancel is the default button, and leaving here still runs Finally, so the form is
            ' re-enabled.
            If MessageBox.Show("Are you sure to write Module.", "Question - " & frmMain.ProgramName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Sub

            For Each mdu As ILanMduable In frmMain.Data.Modules

                ' The selected module is skipped, so keeping its current IP passes. The check runs
                ' before SaveFrmControl, so a clash leaves the module untouched.
                If Not mdu.Equals(mduSelected) AndAlso ipdIP.Text = mdu.KeyIP Then
                    MessageBox.Show("This IP(" & mdu.KeyIP & ") is exist. Please insert new IP and then try again.", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Next

            ' The module must hold the form's values before WriteModule sends them.
            SaveFrmControl()

            With mduSelected

                ' A False result from any step ends the sequence silently, and the later steps are
                ' skipped.
                If Not .WriteModule Then Exit Sub

                If Not .SaveModule Then Exit Sub

                frmMain.Delay(2000, True)

                If Not .ResetModule Then Exit Sub

                ' The key IP is updated only after a successful reset, and the 20000 delay then
                ' covers the reboot.
                If frmMain.Data.UpdateMduKeyIP(mduSelected) Then
                    frmMain.ToolStripStatusLabel3.Text = (clsDataCfg.Model & " is Rebootting. Please Wait .")
                    frmMain.Delay(20000, True)
                    MessageBox.Show("Successfully. Write Module.", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmMain.ShowTssl("Successfully. Write Module.")
                Else
                    MessageBox.Show("Cannot Update KeyIP Module", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            End With

        Catch ex As Exception
            ' The exception text goes only to the console, while the user sees a generic failure
            ' message.
            Console.WriteLine(ex.Message)
            MessageBox.Show("Write Module Not Successful", "Write Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
            Enabled = True
        End Try

    End Sub

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click

        Try
            Enabled = False
            Cursor = Cursors.WaitCursor

            ' Controls are refreshed only when the read succeeds, and a False result shows no
            ' message.
            If mduSelected.ReadModule Then
                RefreshControl()
                MessageBox.Show("Read Module Successful", "Read Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.ShowTssl("Read Module Successful")
            End If

        Catch ex As Exception
            MessageBox.Show("Error! Read Module: " & ex.Message, "Read Module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Error! " & ex.Message)
        Finally
            Cursor = Cursors.Default
            Enabled = True
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns
        ' Cancel to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

End Class
