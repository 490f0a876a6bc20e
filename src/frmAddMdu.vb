''' <summary>
''' Asks for a module IP address and checks it before accepting it. It rejects a malformed address,
''' the broadcast address, and any address already used as a KeyIP in frmMain.Data.Modules. Each
''' failed check shows a warning and leaves the dialog open. The caller reads the public IP field
''' after the dialog closes; it is still empty after Cancel.
''' </summary>
Public Class frmAddMdu

    Public IP As String = ""


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If IpdAddMdu.IsValid = False Then
            Windows.Forms.MessageBox.Show("IP incorrect. Please try again.", "Warning - " & frmMain.ProgramName, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If

        If IpdAddMdu.Text = "255.255.255.255" Then
            Windows.Forms.MessageBox.Show("IP cann't use '255.255.255.255'. Please insert new IP.", "Warning - " & frmMain.ProgramName, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' check duplicate IP
        For Each mdu As ILanMduable In frmMain.Data.Modules
            ' The match is exact text, so an address counts as a duplicate only when its string
            ' equals the stored KeyIP.
            If IpdAddMdu.Text = mdu.KeyIP Then
                Windows.Forms.MessageBox.Show("IP (" & mdu.KeyIP & ") is exist. Please insert new IP.", "Warning - " & frmMain.ProgramName, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next


        IP = IpdAddMdu.Text

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmAddMdu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set on Shown, not Load, so the cursor lands in the IP box once the dialog is
        ' visible.
        ipdAddMdu.Focus()
    End Sub
End Class
