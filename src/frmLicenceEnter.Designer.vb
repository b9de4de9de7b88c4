Partial Class frmLicenceEnter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblAide As System.Windows.Forms.Label
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents lblNumInstall As System.Windows.Forms.Label
    Friend WithEvents lblNumUser As System.Windows.Forms.Label
    Friend WithEvents lblCle As System.Windows.Forms.Label
    Friend WithEvents InputPanel2 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents txtNumUser As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblNumInstall = New System.Windows.Forms.Label()
        Me.lblNumSerie = New System.Windows.Forms.Label()
        Me.txtNumUser = New System.Windows.Forms.TextBox()
        Me.lblNumUser = New System.Windows.Forms.Label()
        Me.lblCle = New System.Windows.Forms.Label()
        Me.txtCle = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblAide = New System.Windows.Forms.Label()
        Me.lblSite = New System.Windows.Forms.Label()
        Me.InputPanel2 = New Microsoft.WindowsCE.Forms.InputPanel()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        '
        'lblNumInstall
        '
        Me.lblNumInstall.Location = New System.Drawing.Point(16, 48)
        Me.lblNumInstall.Size = New System.Drawing.Size(200, 16)
        Me.lblNumInstall.Text = "Numéro série :"
        '
        'lblNumSerie
        '
        Me.lblNumSerie.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblNumSerie.Location = New System.Drawing.Point(32, 64)
        Me.lblNumSerie.Size = New System.Drawing.Size(184, 20)
        Me.lblNumSerie.Text = "Label2"
        '
        'txtNumUser
        '
        Me.txtNumUser.Location = New System.Drawing.Point(32, 96)
        Me.txtNumUser.Size = New System.Drawing.Size(168, 20)
        Me.txtNumUser.Text = ""
        '
        'lblNumUser
        '
        Me.lblNumUser.Location = New System.Drawing.Point(16, 80)
        Me.lblNumUser.Size = New System.Drawing.Size(208, 16)
        Me.lblNumUser.Text = "Numéro utilisateur :"
        '
        'lblCle
        '
        Me.lblCle.Location = New System.Drawing.Point(16, 120)
        Me.lblCle.Size = New System.Drawing.Size(208, 16)
        Me.lblCle.Text = "Clé d'activation :"
        '
        'txtCle
        '
        Me.txtCle.Location = New System.Drawing.Point(32, 136)
        Me.txtCle.Size = New System.Drawing.Size(168, 20)
        Me.txtCle.Text = ""
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(80, 160)
        Me.cmdOk.Size = New System.Drawing.Size(80, 24)
        Me.cmdOk.Text = "Valider"
        '
        'lblAide
        '
        Me.lblAide.Location = New System.Drawing.Point(16, 8)
        Me.lblAide.Size = New System.Drawing.Size(208, 40)
        Me.lblAide.Text = "Entrez votre numéro d'utilisateur et la clé d'activation ci-dessous :"
        '
        'lblSite
        '
        Me.lblSite.Location = New System.Drawing.Point(16, 192)
        Me.lblSite.Size = New System.Drawing.Size(208, 64)
        Me.lblSite.Text = "Pour obtenir une clé d'activation, consultez www.vendor-site.example"
        '
        'frmLicenceEnter
        '
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.lblAide)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblCle)
        Me.Controls.Add(Me.txtCle)
        Me.Controls.Add(Me.lblNumUser)
        Me.Controls.Add(Me.txtNumUser)
        Me.Controls.Add(Me.lblNumSerie)
        Me.Controls.Add(Me.lblNumInstall)
        Me.Menu = Me.MainMenu1
        Me.Text = "Meeting 360"

    End Sub

    Friend WithEvents lblNumSerie As System.Windows.Forms.Label
    Friend WithEvents txtCle As System.Windows.Forms.TextBox
End Class
