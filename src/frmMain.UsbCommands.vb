' Handles the USB-connection commands and settings controls of the main form, working against the
' module object in Data.mduUSB. The write-serial, reboot and set-default commands share one
' pattern. Each disables the form and runs module calls that stop at the first False. It then
' closes SerialPort1, waits with Delay and reopens the port with one retry. A Finally block
' restores the form and cursor. Menu items forward to the matching toolbar handlers, and the
' remaining handlers show, hide, enable or fill controls according to which module type
' Data.mduUSB is.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



#Region "Tsb .No.3 Connect/Disconnect"

    ''' <summary>
    ''' Runs the fixed chain WriteSerialNumber, LoadDefault, SaveConfig, ResetSystem. A False from
    ''' any step shows a message and returns before SerialPort1 is touched, so the port stays open.
    ''' Exit Sub still runs the outer Finally, which re-enables the form and resets the cursor.
    ''' </summary>
    Private Sub btnWrSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrSerial.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)

            With Data.mduUSB
                If Not .WriteSerialNumber(txtSerial.Text) Then
                    MessageBox.Show("Can not write SerialNumber module.", "write SerialNumber module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' After a successful write, the SerialNumber property is set on the module object
                ' for the three types checked here, so the object holds what was written. A module
                ' of any other type keeps its old value.
                If TypeOf (Data.mduUSB) Is UsbModuleV1 Then
                    With DirectCast(Data.mduUSB, UsbModuleV1)
                        .SerialNumber = txtSerial.Text
                    End With
                ElseIf TypeOf (Data.mduUSB) Is clsUsbMduV1_1 Then
                    With DirectCast(Data.mduUSB, clsUsbMduV1_1)
                        .SerialNumber = txtSerial.Text
                    End With
                ElseIf TypeOf (Data.mduUSB) Is clsUsbMduV1_2 Then
                    With DirectCast(Data.mduUSB, clsUsbMduV1_2)
                        .SerialNumber = txtSerial.Text
                    End With
                End If
                If Not .LoadDefault Then
                    MessageBox.Show("Can not set factory module.", "Set Factory module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If Not .SaveConfig Then
                    MessageBox.Show("Can not save module.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If Not .ResetSystem Then
                    MessageBox.Show("Can not ResetSystem module.", "ResetSystem module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End With

            'SerialPort1
            Try
                ' If Close throws while Err.Number is 57, Close is tried once more, and a throw
                ' from that second attempt falls to the outer Catch. Any other exception goes to
                ' the status strip and abandons the command with the port left as it was.
                SerialPort1.Close()
            Catch ex As Exception When Err.Number = 57
                SerialPort1.Close()
            Catch ex As Exception
                ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message) : Exit Sub
            End Try

            ' This command passes 13000 to Delay, more than the 10000 passed by the reboot and
            ' set-default commands.
            Delay(13000, True)
            Try
                SerialPort1.Open()
            Catch ex As Exception
                Try
                    SerialPort1.Open()
                Catch ex1 As Exception
                    DisplayConON(False)
                    MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ShowTssl("Can't Open Port.")
                End Try
            End Try

            MessageBox.Show("Successfully. Write Serial.", "Write Serial - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Successfully. Write Serial.")
        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbWrite_Click : " & ex.Message, "Write Serial - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' EnableFrm(False) and the wait cursor are set before the Try, so even the Cancel path's Exit
    ''' Sub reaches the Finally that restores them.
    ''' </summary>
    Private Sub tsbUsbRe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsbRe.Click
        Me.Cursor = Cursors.WaitCursor
        EnableFrm(False)
        Try
            If MessageBox.Show("Are you sure to reboot Module ?", "Question - " & ProgramName, MessageBoxButtons.OKCancel, _
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Sub

            With Data.mduUSB
                ' Only ResetSystem is sent here. A False return stops the command before the port
                ' is closed.
                If Not .ResetSystem Then
                    MessageBox.Show("Can not reboot module.", "Reboot module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End With

            Try
                SerialPort1.Close()
            Catch ex As Exception When Err.Number = 57
                SerialPort1.Close()
            Catch ex As Exception
                ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message) : Exit Sub
            End Try

            Delay(10000, True)

            ' The success message comes after the pause but before the port is reopened, so it is
            ' shown whatever the reopen attempts do.
            MessageBox.Show("Successfully. Reboot Module.", "Reboot Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Successfully. Reboot Module.")

            Try
                ' Worked case: the first Open throws and the second succeeds. The Exit Sub in the
                ' Catch still runs this Finally, IsOpen is True, and tsbUsbRd_Click is called. If
                ' both attempts fail, IsOpen is False and no read call is made.
                SerialPort1.Open()
            Catch ex As Exception
                Try
                    SerialPort1.Open()
                Catch ex1 As Exception
                    DisplayConON(False)
                    MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ShowTssl("Can't Open Port.") : Exit Sub
                End Try
                Exit Sub
            Finally
                If SerialPort1.IsOpen Then tsbUsbRd_Click(Nothing, Nothing)
            End Try

        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbReboot_Click : " & ex.Message, "Reboot Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub tsbReboot_Click") : Exit Sub
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same close, wait and reopen sequence as the reboot command, preceded by LoadDefault
    ''' and a Delay of 3000 before ResetSystem. Unlike the write-serial command, it does not call
    ''' SaveConfig between them.
    ''' </summary>
    Private Sub tsbUsbWrDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsbWrDef.Click
        Me.Cursor = Cursors.WaitCursor
        EnableFrm(False)
        Try
            If MessageBox.Show("Are you sure to set default config?", "Question - " & ProgramName, MessageBoxButtons.OKCancel, _
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then Exit Sub

            With Data.mduUSB
                If Not .LoadDefault Then
                    MessageBox.Show("Can not set default module.", "Set default module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Delay(3000, True)

                If Not .ResetSystem Then
                    MessageBox.Show("Can not reboot module.", "Set default module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End With

            Try
                SerialPort1.Close()
            Catch ex As Exception When Err.Number = 57
                SerialPort1.Close()
            Catch ex As Exception
                ShowTssl("Error! Sub tsbWrDefFac_Click : " & ex.Message) : Exit Sub
            End Try

            Delay(10000, True)

            MessageBox.Show("Successfully. Set default module.", "Set default module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Successfully. Set default module.")

            Try
                SerialPort1.Open()
            Catch ex As Exception
                Try
                    SerialPort1.Open()
                Catch ex1 As Exception
                    DisplayConON(False)
                    MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ShowTssl("Can't Open Port.") : Exit Sub
                End Try
                Exit Sub
            Finally
                ' As in the reboot command, this Finally runs on every path out of the Try. It
                ' calls tsbUsbRd_Click whenever either Open attempt left the port open.
                If SerialPort1.IsOpen Then tsbUsbRd_Click(Nothing, Nothing)
            End Try

        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbWrDefFac_Click : " & ex.Message, "Set default module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub tsbWrDefFac_Click") : Exit Sub
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsbSelCon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelCon.SelectedIndexChanged
        ' The tab page follows the combo's index directly, so tbcSelCon's pages must be in the
        ' same order as tsbSelCon's items. Index 1 shows only the LAN search menu item and index 0
        ' only the four USB items. Any other index leaves the items as they were but still
        ' switches the tab and closes the dropdown.
        tbcSelCon.SelectedIndex = tsbSelCon.SelectedIndex
        If tsbSelCon.SelectedIndex = 1 Then
            tsmiLanSearch.Visible = True
            tsmiUsbWr.Visible = False
            tsmiUsbRd.Visible = False
            tsmiUsbReboot.Visible = False
            tsmiUsbWrDef.Visible = False
        ElseIf tsbSelCon.SelectedIndex = 0 Then
            tsmiLanSearch.Visible = False
            tsmiUsbWr.Visible = True
            tsmiUsbRd.Visible = True
            tsmiUsbReboot.Visible = True
            tsmiUsbWrDef.Visible = True
        End If
        tsmiSelCon.HideDropDown()
    End Sub

    ''' <summary>
    ''' These menu wrappers pass Nothing for sender and e, so the handlers they call must not depend
    ''' on either argument.
    ''' </summary>
    Private Sub tsmiLanSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLanSearch.Click
        tsmiSearch_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiUsbWr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUsbWr.Click
        tsbUsbWr_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiUsbRd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUsbRd.Click
        tsbUsbRd_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiUsbReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUsbReboot.Click
        tsbUsbRe_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiUsbWrDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUsbWrDef.Click
        tsbUsbWrDef_Click(Nothing, Nothing)
    End Sub

    Private Sub cmbTcpcNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TcpClientCountCombo.SelectedIndexChanged
        ' SelectedIndex -1 means nothing is selected. Letting it through would make i <= -1 false
        ' for every i and hide all four panels in the first branch.
        If TcpClientCountCombo.SelectedIndex = -1 Then Exit Sub
        Dim i As Integer
        ' SelectedIndex n shows panels 0 to n, so index 0 means one client. The first type that
        ' matches wins. ModuleBaseV1_0 modules always show a single remote panel.
        If TypeOf (Data.mduUSB) Is ModuleBaseV1_2 OrElse TypeOf (Data.mduUSB) Is ModuleBaseV1_1 Then
            ' pnlTcpcRems needs at least four entries. A module of none of the listed types leaves
            ' every panel as it was.
            For i = 0 To 3
                If i <= TcpClientCountCombo.SelectedIndex Then
                    pnlTcpcRems(i).Visible = True
                Else
                    pnlTcpcRems(i).Visible = False
                End If
            Next
        ElseIf TypeOf (Data.mduUSB) Is ModuleBaseV1_0 Then
            pnlTcpcRems(0).Visible = True
            For i = 1 To 3
                pnlTcpcRems(i).Visible = False
            Next
        End If
    End Sub

    Private Sub cmbTcpServerNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTcpServerNum.SelectedIndexChanged
        ' As with the client combo, -1 would hide all four server panels in the first branch, so
        ' it returns early.
        If cmbTcpServerNum.SelectedIndex = -1 Then Exit Sub
        Dim i As Integer
        ' Only ModuleBaseV1_2 modules get up to four servers. ModuleBaseV1_1 and ModuleBaseV1_0
        ' always show one server panel.
        If TypeOf (Data.mduUSB) Is ModuleBaseV1_2 Then
            ' Example: SelectedIndex 0 leaves only panel 0 visible, the same layout the other
            ' branch forces for ModuleBaseV1_1 and ModuleBaseV1_0.
            For i = 0 To 3
                If i <= cmbTcpServerNum.SelectedIndex Then
                    pnlTcpServers(i).Visible = True
                Else
                    pnlTcpServers(i).Visible = False
                End If
            Next
        ElseIf TypeOf (Data.mduUSB) Is ModuleBaseV1_1 OrElse TypeOf (Data.mduUSB) Is ModuleBaseV1_0 Then
            pnlTcpServers(0).Visible = True
            For i = 1 To 3
                pnlTcpServers(i).Visible = False
            Next
        End If
    End Sub

    Private Sub radOffDhcp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOffDhcp.CheckedChanged
        ' When checked, the group is enabled and the three address fields are refilled from the
        ' module object of whichever type matches, replacing any edits in them. Other types leave
        ' the fields unchanged.
        If radOffDhcp.Checked Then
            DhcpOffGroup.Enabled = True
            If TypeOf (Data.mduUSB) Is ModuleBaseV1_0 Then
                With DirectCast(Data.mduUSB, ModuleBaseV1_0)
                    IpAddressBox.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End With
            ElseIf TypeOf (Data.mduUSB) Is ModuleBaseV1_1 Then
                With DirectCast(Data.mduUSB, ModuleBaseV1_1)
                    IpAddressBox.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End With
            ElseIf TypeOf (Data.mduUSB) Is ModuleBaseV1_2 Then
                With DirectCast(Data.mduUSB, ModuleBaseV1_2)
                    IpAddressBox.Text = .IPAddress
                    ipdNet.Text = .Netmask
                    ipdDefg.Text = .DefaultGateway
                End With
            End If

            ' Setting Checked raises radOnUserDNS_CheckedChanged when the value changes, which
            ' enables gpbOnUserDNS and, for ModuleBaseV1_2, loads the stored DNS servers.
            ' Disabling radOffUserDNS keeps user DNS on while DHCP is off.
            radOnUserDNS.Checked = True
            radOffUserDNS.Enabled = False
        Else
            DhcpOffGroup.Enabled = False
            IpAddressBox.Text = "0.0.0.0"
            ipdNet.Text = "0.0.0.0"
            ipdDefg.Text = "0.0.0.0"
            radOffUserDNS.Enabled = True
        End If
    End Sub

    Private Sub radOnUserDNS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOnUserDNS.CheckedChanged
        gpbOnUserDNS.Enabled = radOnUserDNS.Checked
        If radOnUserDNS.Checked Then
            ' Only ModuleBaseV1_2 fills the stored DNS servers. For other types the fields keep
            ' whatever text they already had.
            If TypeOf (Data.mduUSB) Is ModuleBaseV1_2 Then
                With DirectCast(Data.mduUSB, ModuleBaseV1_2)
                    ipdPriDNS.Text = .PrimaryDNSServer
                    ipdSeconDNS.Text = .SecondaryDNSServer
                End With
            End If
        Else
            ipdPriDNS.Text = "0.0.0.0"
            ipdSeconDNS.Text = "0.0.0.0"
        End If
    End Sub

    Private Sub dgvMdu_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMdu.CellMouseDoubleClick
        ' The event arguments are not passed on, so the clicked cell does not reach tsmiCfg_Click.
        tsmiCfg_Click(Nothing, Nothing)
    End Sub

    Private Sub numUdpCon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numUdpCon.SelectedIndexChanged
        If TcpClientCountCombo.SelectedIndex = -1 Then Exit Sub
        Dim i As Integer

        ' Uses the same visibility rule as the TCP client panels, driven by numUdpCon's index.
        ' Index 1 shows UDP panels 0 and 1 and hides 2 and 3, while ModuleBaseV1_0 shows only
        ' panel 0.
        If TypeOf (Data.mduUSB) Is ModuleBaseV1_2 OrElse TypeOf (Data.mduUSB) Is ModuleBaseV1_1 Then
            pnlUdpcRems(0).Visible = True
            For i = 0 To 3
                If i <= numUdpCon.SelectedIndex Then
                    pnlUdpcRems(i).Visible = True
                Else
                    pnlUdpcRems(i).Visible = False
                End If
            Next
        ElseIf TypeOf (Data.mduUSB) Is ModuleBaseV1_0 Then
            pnlUdpcRems(0).Visible = True
            For i = 1 To 3
                pnlUdpcRems(i).Visible = False
            Next
        End If
    End Sub

    Private Sub radDlm12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delimiter12Radio.CheckedChanged
        ' The second delimiter field, its label and the range label are shown only while the
        ' two-delimiter option is checked.
        If Delimiter12Radio.Checked Then
            nudDlmHex2.Visible = True
            labelDlm2.Visible = True
            lbDelRange.Visible = True
        Else
            nudDlmHex2.Visible = False
            labelDlm2.Visible = False
            lbDelRange.Visible = False
        End If
    End Sub

    Private Sub chkPacket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPacket.CheckedChanged
        ' nudPakLen is enabled exactly when chkPacket is checked. Disabling it does not change its
        ' value.
        If chkPacket.Checked = False Then
            nudPakLen.Enabled = False
        Else
            nudPakLen.Enabled = True
        End If
    End Sub

    Private Sub chkTmr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForceTransmitCheck.CheckedChanged
        ' nudForc is enabled exactly when ForceTransmitCheck is checked.
        If ForceTransmitCheck.Checked = False Then
            nudForc.Enabled = False
        Else
            nudForc.Enabled = True
        End If
    End Sub

    Private Sub chkDelimit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelimit.CheckedChanged
        ' Re-enabling the group re-syncs the second delimiter field and its label with
        ' Delimiter12Radio's current state. lbDelRange is not touched here, and disabling the
        ' group leaves visibility as it was.
        If chkDelimit.Checked Then
            DelimiterGroup.Enabled = True
            If Delimiter12Radio.Checked Then
                nudDlmHex2.Visible = True
                labelDlm2.Visible = True
            Else
                nudDlmHex2.Visible = False
                labelDlm2.Visible = False
            End If
        Else
            DelimiterGroup.Enabled = False
        End If
    End Sub

#End Region

End Class
