Namespace My

    ''' <summary>The program's start: frmMain, as its default instance, is the main form.</summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.frmMain
        End Sub

    End Class

End Namespace
