''' <summary>
''' Stand-in over System.IO.Ports.SerialPort, for Mono only: there ReadExisting waits for the next
''' byte when none has arrived, where .NET returns "" at once, as the program's serial exchanges
''' expect before each request. Everything else is the framework's own port.
''' </summary>
Public Class SerialPort
    Inherits System.IO.Ports.SerialPort

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        container.Add(Me)
    End Sub

    Public Shadows Function ReadExisting() As String
        If BytesToRead = 0 Then Return ""
        Return MyBase.ReadExisting()
    End Function

End Class
