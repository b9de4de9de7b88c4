Partial Class frmSuivant
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdSuivant As System.Windows.Forms.Button
    Friend WithEvents cmdFin As System.Windows.Forms.Button
    Friend WithEvents lblThanks As System.Windows.Forms.Label
    Friend WithEvents lblHelp1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdSuivant = New System.Windows.Forms.Button
        Me.lblHelp1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblThanks = New System.Windows.Forms.Label
        Me.cmdFin = New System.Windows.Forms.Button
        '
        'cmdSuivant
        '
        Me.cmdSuivant.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.cmdSuivant.Location = New System.Drawing.Point(24, 168)
        Me.cmdSuivant.Size = New System.Drawing.Size(192, 48)
        Me.cmdSuivant.Text = "Autre personne"
        '
        'lblHelp1
        '
        Me.lblHelp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblHelp1.Location = New System.Drawing.Point(8, 104)
        Me.lblHelp1.Size = New System.Drawing.Size(224, 64)
        Me.lblHelp1.Text = "Cliquez sur 'AUTRE PERSONNE' et passez à votre voisin"
        Me.lblHelp1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Yellow
        Me.Panel1.Controls.Add(Me.lblThanks)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Size = New System.Drawing.Size(224, 80)
        '
        'lblThanks
        '
        Me.lblThanks.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular)
        Me.lblThanks.Location = New System.Drawing.Point(8, 16)
        Me.lblThanks.Size = New System.Drawing.Size(208, 48)
        Me.lblThanks.Text = "Merci pour vos réponses"
        Me.lblThanks.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdFin
        '
        Me.cmdFin.Location = New System.Drawing.Point(120, 240)
        Me.cmdFin.Size = New System.Drawing.Size(112, 24)
        Me.cmdFin.Text = "Fin de l'enquête"
        '
        'frmSuivant
        '
        Me.Controls.Add(Me.cmdFin)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblHelp1)
        Me.Controls.Add(Me.cmdSuivant)
        Me.Text = "Merci"

    End Sub
End Class
