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
                   Assert.Equal({"...", "...", "False"}, Ui.StartDetails)
               End Sub)
    End Sub

End Class
