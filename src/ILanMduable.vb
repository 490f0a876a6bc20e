''' <summary>
''' Declares what a network-attached module must offer. FillDataCfg takes raw bytes and reports with
''' a Boolean whether the settings could be filled from them. The properties expose those settings,
''' and the write, save, reset and default operations each report success as a Boolean.
''' </summary>
Public Interface ILanMduable


    ''' <summary>
    ''' Eight consecutive byte codes, &amp;H91 to &amp;H98. Default_ carries a trailing underscore
    ''' because Default is a Visual Basic keyword.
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

    Function FillDataCfg(ByVal bytIn() As Byte) As Boolean
    Function ReadModule() As Boolean
    Function WriteMacAddress(ByVal NewMacAddress() As Byte) As Boolean
    Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean
    Function WriteModule() As Boolean
    Function SaveModule() As Boolean
    Function ResetModule() As Boolean
    Function SetDefaultModule() As Boolean
    ReadOnly Property Order() As Byte
    Property KeyIP() As String
    Property isReadFinish() As Boolean
    Property IPAddress() As String
    Property MacAddress() As String
    Property Name() As String
    Property Netmask() As String
    Property DefaultGateway() As String
    Property EnableDHCP() As Byte
    Property PortCfg() As clsPortCfg
End Interface
