''' <summary>
''' Checks the state the program's own start leaves the main form in, and how an Initial.cnf placed
''' in the application directory changes it when the load handler runs again. Both tests share the
''' single form from Ui.MainForm.
''' </summary>
<Collection("Ui")>
Public Class StartTests

    <Fact>
    Public Sub ProgramStartsOnTheLanPageWithNothingListed()
        Ui.Run(Sub()
                   Dim form As frmMain = Ui.MainForm
                   Assert.Equal("Zaldedor RC33 Utility", form.Text)
                   Assert.Equal(1, form.tbcSelCon.SelectedIndex)
                   Assert.Equal({"File", "Select Connection", "Module", "Help"}, form.msp1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text.Replace("&", "")).ToArray)
                   Assert.Equal({"Module Name", "Mac Address", "IP Address"}, form.dgvMdu.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray)
                   ' StartDetails was taken right after the first Show, so tests that later fill
                   ' these labels do not affect this check.
                   Assert.Equal({"...", "...", "False"}, Ui.StartDetails)
               End Sub)
    End Sub

    <Fact>
    Public Sub InitialCnfTurnsOnFactoryModeAndNamesTheBroadcastAddress()
        Ui.Run(Sub()
                   Dim form As frmMain = Ui.MainForm
                   ' My.MyProject is not public, so the application directory is reached through
                   ' reflection and late binding.
                   Dim app As Object = GetType(frmMain).Assembly.GetType("My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                   Dim settings As String = IO.Path.Combine(CStr(CallByName(CallByName(app, "Info", CallType.Get), "DirectoryPath", CallType.Get)), "Initial.cnf")
                   IO.File.WriteAllText(settings, "<ZALDEDOR><Common><Inner>ON</Inner><Broadcast>127.0.0.9</Broadcast></Common></ZALDEDOR>")
                   Try
                       Ui.Invoke(form, "frmMain_Load", Nothing, EventArgs.Empty)
                       Assert.Equal("127.0.0.9", form.BroadcastIP)
                       Assert.False(form.txtMac1.ReadOnly)
                       Using config As New frmConfig(New LanModule2(1, "127.0.0.9"))
                           config.Show()
                           CType(config.tbpAbout.Parent, TabControl).SelectedTab = config.tbpAbout
                           Assert.True(config.btnWrSerial.Visible AndAlso Not config.txtMac6.ReadOnly)
                       End Using
                   Finally
                       ' Deleting the file and loading again returns the form to its default mode
                       ' for the tests that follow, which the last assert confirms.
                       IO.File.Delete(settings)
                       Ui.Invoke(form, "frmMain_Load", Nothing, EventArgs.Empty)
                   End Try
                   Assert.True(form.txtMac1.ReadOnly)
               End Sub)
    End Sub

End Class
