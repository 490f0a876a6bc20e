''' <summary>
''' About box: on load its title is built from frmMain.ProgramName, and clicking the link label
''' opens the address stored as that link's data.
''' </summary>
Public Class frmAbout

    Public Sub New()

        InitializeComponent()

        ' Configure the LinkLabel's LinkData.
        llbWeb.Links.Add(0, 15, "www.abc.example")

    End Sub

    Private Sub llbWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbWeb.LinkClicked
        ' The link's stored address is passed to Process.Start, which opens it with the system's
        ' default handler.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub


    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "About " & frmMain.ProgramName
    End Sub
End Class
