<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.ptbIcon = New System.Windows.Forms.PictureBox()
        Me.ptbZaldedor = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.lblUnderline = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.llbWeb = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.lblManufacture = New System.Windows.Forms.Label()
        Me.lblVerSion = New System.Windows.Forms.Label()
        Me.lblProductName = New System.Windows.Forms.Label()
        CType(Me.ptbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptbZaldedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ptbIcon
        '
        Me.ptbIcon.Image = CType(resources.GetObject("ptbIcon.Image"), System.Drawing.Image)
        Me.ptbIcon.Location = New System.Drawing.Point(24, 82)
        Me.ptbIcon.Name = "ptbIcon"
        Me.ptbIcon.Size = New System.Drawing.Size(32, 32)
        Me.ptbIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptbIcon.TabIndex = 37
        Me.ptbIcon.TabStop = False
        '
        'ptbZaldedor
        '
        Me.ptbZaldedor.BackColor = System.Drawing.Color.White
        Me.ptbZaldedor.Dock = System.Windows.Forms.DockStyle.Top
        Me.ptbZaldedor.Image = CType(resources.GetObject("ptbZaldedor.Image"), System.Drawing.Image)
        Me.ptbZaldedor.Location = New System.Drawing.Point(0, 0)
        Me.ptbZaldedor.Name = "ptbZaldedor"
        Me.ptbZaldedor.Size = New System.Drawing.Size(340, 62)
        Me.ptbZaldedor.TabIndex = 25
        Me.ptbZaldedor.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "RC33"
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.ForeColor = System.Drawing.Color.Blue
        Me.lblMail.Location = New System.Drawing.Point(82, 232)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(89, 13)
        Me.lblMail.TabIndex = 51
        Me.lblMail.Text = "info@abc.example"
        '
        'lblUnderline
        '
        Me.lblUnderline.AutoSize = True
        Me.lblUnderline.Location = New System.Drawing.Point(15, 181)
        Me.lblUnderline.Name = "lblUnderline"
        Me.lblUnderline.Size = New System.Drawing.Size(316, 13)
        Me.lblUnderline.TabIndex = 50
        Me.lblUnderline.Text = "-------------------------------------------------------------------------------------------------------"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(230, 222)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 49
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'llbWeb
        '
        Me.llbWeb.AccessibleDescription = ""
        Me.llbWeb.AutoSize = True
        Me.llbWeb.Location = New System.Drawing.Point(82, 202)
        Me.llbWeb.Name = "llbWeb"
        Me.llbWeb.Size = New System.Drawing.Size(88, 13)
        Me.llbWeb.TabIndex = 48
        Me.llbWeb.TabStop = True
        Me.llbWeb.Text = "www.abc.example"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Email : "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Website : "
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.Location = New System.Drawing.Point(82, 160)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(93, 13)
        Me.lblFax.TabIndex = 45
        Me.lblFax.Text = "Fax.: 0-2000-0000"
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.Location = New System.Drawing.Point(82, 138)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(166, 13)
        Me.lblTel.TabIndex = 44
        Me.lblTel.Text = "Tel.: 0-2000-0001-2, 0-2000-0003"
        '
        'lblManufacture
        '
        Me.lblManufacture.AutoSize = True
        Me.lblManufacture.Location = New System.Drawing.Point(82, 116)
        Me.lblManufacture.Name = "lblManufacture"
        Me.lblManufacture.Size = New System.Drawing.Size(180, 13)
        Me.lblManufacture.TabIndex = 43
        Me.lblManufacture.Text = "Product by  Sample && Partner Co., Ltd."
        '
        'lblVerSion
        '
        Me.lblVerSion.AutoSize = True
        Me.lblVerSion.Location = New System.Drawing.Point(82, 93)
        Me.lblVerSion.Name = "lblVerSion"
        Me.lblVerSion.Size = New System.Drawing.Size(193, 13)
        Me.lblVerSion.TabIndex = 42
        Me.lblVerSion.Text = "Software Version : 3.3.1   (23/04/2014)"
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.Location = New System.Drawing.Point(82, 71)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(249, 13)
        Me.lblProductName.TabIndex = 41
        Me.lblProductName.Text = "RC33 Utility, RS-232/RS-485 to Ethernet Converter"
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 259)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.lblUnderline)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.llbWeb)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.lblTel)
        Me.Controls.Add(Me.lblManufacture)
        Me.Controls.Add(Me.lblVerSion)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.ptbIcon)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ptbZaldedor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmAbout"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About RC33"
        CType(Me.ptbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptbZaldedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ptbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ptbZaldedor As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents lblUnderline As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents llbWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents lblManufacture As System.Windows.Forms.Label
    Friend WithEvents lblVerSion As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label

End Class
