' Lists USB devices named in colUsbAvailable, which the caller must fill before Load. Each entry's
' "Device Parameters" PortName is read from its subkey under clsDataCfg.UsbKey in HKLM and shown
' as "name : port". On OK, the chosen entry's port is resolved into portName.
Imports Microsoft.Win32

Public Class frmSelectUSB

    Dim regRefUSB As RegistryKey
    Dim regVirtual As RegistryKey
    Public portName As String
    Public colUsbAvailable As New Collection

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' Collection is 1-based, so combo index 0 maps to item 1. This relies on Load adding
            ' items in collection order.
            regVirtual = regRefUSB.OpenSubKey(colUsbAvailable(cmbSelect.SelectedIndex + 1))
            regVirtual = regVirtual.OpenSubKey("Device Parameters")
            portName = regVirtual.GetValue("PortName").ToString
        Catch ex As Exception
            ' Any failure here yields "Not Open Port" in portName, yet the dialog still returns
            ' OK.
            portName = "Not Open Port"
        End Try
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSelectUSB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Select Module. - " & frmMain.ProgramName
        regRefUSB = Registry.LocalMachine.OpenSubKey(clsDataCfg.UsbKey)
        Dim element As String
        For Each element In colUsbAvailable
            regVirtual = regRefUSB.OpenSubKey(element)
            regVirtual = regVirtual.OpenSubKey("Device Parameters")
            portName = regVirtual.GetValue("PortName").ToString
            cmbSelect.Items.Add(element & " : " & portName)
        Next

        ' This needs at least one entry, since setting index 0 on an empty list throws.
        cmbSelect.SelectedIndex = 0
    End Sub

End Class
