''' <summary>A text box for an IPv4 address in dotted form.</summary>
Public Class IPAddress
    Inherits TextBox

    Public Property IsReadOnly() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            MyBase.ReadOnly = value
        End Set
    End Property

    Public ReadOnly Property IsValid() As Boolean
        Get
            Return Func.isIPAddress(Text)
        End Get
    End Property

End Class
