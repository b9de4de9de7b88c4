Partial Class frmSplash

	' Overrides dispose to make sure that all the components are disposed of
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	Friend WithEvents lblDateLimite As System.Windows.Forms.Label
	Friend WithEvents lblTelecharger As System.Windows.Forms.Label
	Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents lblHelp1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplash))
        Me.lblHelp1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdOk = New System.Windows.Forms.Button
        Me.lblTelecharger = New System.Windows.Forms.Label
        Me.lblDateLimite = New System.Windows.Forms.Label
        '
        'lblHelp1
        '
        Me.lblHelp1.Location = New System.Drawing.Point(0, 80)
        Me.lblHelp1.Size = New System.Drawing.Size(240, 32)
        Me.lblHelp1.Text = "Avec Meeting 360, améliorez simplement l'efficacité de vos réunions"
        Me.lblHelp1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(56, 8)
        Me.PictureBox1.Size = New System.Drawing.Size(120, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblVersion.ForeColor = System.Drawing.Color.Red
        Me.lblVersion.Location = New System.Drawing.Point(16, 112)
        Me.lblVersion.Size = New System.Drawing.Size(200, 20)
        Me.lblVersion.Text = "Version Béta"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 248)
        Me.Label4.Size = New System.Drawing.Size(200, 17)
        Me.Label4.Text = "Copyright 2004-2005 Northwind Labs "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(96, 216)
        Me.cmdOk.Size = New System.Drawing.Size(48, 24)
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.Visible = False
        '
        'lblTelecharger
        '
        Me.lblTelecharger.Location = New System.Drawing.Point(8, 168)
        Me.lblTelecharger.Size = New System.Drawing.Size(224, 48)
        Me.lblTelecharger.Text = "Téléchargez la nouvelle version sur"
        Me.lblTelecharger.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDateLimite
        '
        Me.lblDateLimite.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblDateLimite.ForeColor = System.Drawing.Color.Red
        Me.lblDateLimite.Location = New System.Drawing.Point(16, 136)
        Me.lblDateLimite.Size = New System.Drawing.Size(200, 20)
        Me.lblDateLimite.Text = "limitée au"
        Me.lblDateLimite.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSplash
        '
        Me.Controls.Add(Me.lblDateLimite)
        Me.Controls.Add(Me.lblTelecharger)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblHelp1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Text = "Meeting 360"

    End Sub

End Class
