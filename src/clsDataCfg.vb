''' <summary>
''' What the program holds of the modules: the LAN modules found, keyed by the IP they answer on,
''' and the module connected over USB.
''' </summary>
Public Class clsDataCfg

    Public Const Model As String = "RC33"

    ''' <summary>The HKLM key whose subkeys are the USB module instances.</summary>
    Public Const UsbKey As String = "SYSTEM\CurrentControlSet\Enum\USB\VID_0000&PID_0033"

    Public Modules As New Collection

    Public mduUSB As IUsbMduable

    ''' <summary>The LAN module at 1-based position index.</summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As ILanMduable
        Get
            Return Modules(index)
        End Get
    End Property

    ''' <summary>
    ''' Moves mdu to the key of the address it now has, in the same place of the list. False when
    ''' another module holds that address.
    ''' </summary>
    Public Function UpdateMduKeyIP(ByVal mdu As ILanMduable) As Boolean
        If mdu.EnableDHCP = 1 OrElse mdu.KeyIP = mdu.IPAddress Then Return True
        If Modules.Contains(mdu.IPAddress) Then Return False
        Modules.Add(mdu, mdu.IPAddress, , mdu.KeyIP)
        Modules.Remove(mdu.KeyIP)
        mdu.KeyIP = mdu.IPAddress
        Return True
    End Function

End Class
