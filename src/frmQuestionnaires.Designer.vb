Partial Class frmQuestionnaires
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblQuestionnaires As System.Windows.Forms.Label
    Friend WithEvents lstQuestionnaires As System.Windows.Forms.ListBox
    Friend WithEvents cmdNouveau As System.Windows.Forms.Button
    Friend WithEvents cmdOuvrir As System.Windows.Forms.Button
    Friend WithEvents cmdResultats As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLangue As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuitter As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblQuestionnaires = New System.Windows.Forms.Label
        Me.lstQuestionnaires = New System.Windows.Forms.ListBox
        Me.cmdNouveau = New System.Windows.Forms.Button
        Me.cmdOuvrir = New System.Windows.Forms.Button
        Me.cmdResultats = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuLangue = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuQuitter = New System.Windows.Forms.MenuItem
        '
        'lblQuestionnaires
        '
        Me.lblQuestionnaires.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblQuestionnaires.Location = New System.Drawing.Point(8, 8)
        Me.lblQuestionnaires.Size = New System.Drawing.Size(224, 20)
        Me.lblQuestionnaires.Text = "Vos questionnaires :"
        '
        'lstQuestionnaires
        '
        Me.lstQuestionnaires.Location = New System.Drawing.Point(8, 32)
        Me.lstQuestionnaires.Size = New System.Drawing.Size(224, 186)
        '
        'cmdNouveau
        '
        Me.cmdNouveau.Location = New System.Drawing.Point(8, 232)
        Me.cmdNouveau.Size = New System.Drawing.Size(72, 24)
        Me.cmdNouveau.Text = "Nouveau"
        '
        'cmdOuvrir
        '
        Me.cmdOuvrir.Location = New System.Drawing.Point(84, 232)
        Me.cmdOuvrir.Size = New System.Drawing.Size(72, 24)
        Me.cmdOuvrir.Text = "Ouvrir"
        '
        'cmdResultats
        '
        Me.cmdResultats.Location = New System.Drawing.Point(160, 232)
        Me.cmdResultats.Size = New System.Drawing.Size(72, 24)
        Me.cmdResultats.Text = "Résultats"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.mnuLangue)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.mnuQuitter)
        Me.MenuItem1.Text = "Menu"
        '
        'mnuLangue
        '
        Me.mnuLangue.Text = "Langue"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'mnuQuitter
        '
        Me.mnuQuitter.Text = "Quitter"
        '
        'frmQuestionnaires
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.cmdResultats)
        Me.Controls.Add(Me.cmdOuvrir)
        Me.Controls.Add(Me.cmdNouveau)
        Me.Controls.Add(Me.lstQuestionnaires)
        Me.Controls.Add(Me.lblQuestionnaires)
        Me.Menu = Me.MainMenu1
        Me.Text = "Calromex"

    End Sub

End Class
