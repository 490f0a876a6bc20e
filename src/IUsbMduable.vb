''' <summary>
''' Declares what a USB-attached module must offer. Its operations each return a Boolean, and its
''' name and version come back as strings.
''' </summary>
Public Interface IUsbMduable


    ''' <summary>
    ''' Same eight byte codes and names as the enum in ILanMduable.
    ''' </summary>
    Enum enmPID As Byte
        Read = &H91
        Write = &H92
        Ack = &H93
        NoAck = &H94
        Response = &H95
        ResetSystem = &H96
        SaveConfig = &H97
        Default_ = &H98
    End Enum

    Function WriteAllData() As Boolean
    Function WriteMacAddress(ByVal NewMacAddress() As Byte) As Boolean
    Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean
    Function ReadModuleConfig() As Boolean
    Function SaveConfig() As Boolean
    Function ResetSystem() As Boolean
    Function LoadDefault() As Boolean
    Function GetModuleName() As String
    Function GetModuleVersion() As String

End Interface
