''' <summary>
''' Checks that clsDataCfg finds modules by position counted from one, and that UpdateMduKeyIP
''' re-keys a module only to a free address while it keeps its position.
''' </summary>
<Collection("Ui")>
Public Class DataCfgTests

    <Fact>
    Public Sub ModulesAreCountedFromOneAndMoveToTheirNewAddressInPlace()
        Ui.Run(Sub()
                   Ui.MainForm()
                   Dim data As New clsDataCfg
                   Dim first As New LanModule(1, "127.0.0.2"), second As New LanModule(2, "127.0.0.3"), third As New LanModule(3, "127.0.0.4")
                   data.Modules.Add(first, "127.0.0.2") : data.Modules.Add(second, "127.0.0.3") : data.Modules.Add(third, "127.0.0.4")
                   Assert.Same(first, data(1))
                   Assert.Same(third, data(3))

                   second.IPAddress = "127.0.0.4"
                   Assert.False(data.UpdateMduKeyIP(second))
                   Assert.Equal("127.0.0.3", second.KeyIP)

                   ' A free address succeeds: the key moves, yet data(2) is still the same module.
                   second.IPAddress = "127.0.0.13"
                   Assert.True(data.UpdateMduKeyIP(second))
                   Assert.Equal("127.0.0.13", second.KeyIP)
                   Assert.Same(second, data(2))
                   Assert.True(data.Modules.Contains("127.0.0.13"))
                   Assert.False(data.Modules.Contains("127.0.0.3"))
               End Sub)
    End Sub

End Class
