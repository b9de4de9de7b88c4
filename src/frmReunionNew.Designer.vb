Partial Class frmReunionNew

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents lblDateNow As System.Windows.Forms.Label
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents cmdLancer As System.Windows.Forms.Button
	Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
	Friend WithEvents txtCommentaire As System.Windows.Forms.TextBox
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents lblHour As System.Windows.Forms.Label
	Friend WithEvents lblComment As System.Windows.Forms.Label
	Friend WithEvents lblHelp As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblComment = New System.Windows.Forms.Label
        Me.txtCommentaire = New System.Windows.Forms.TextBox
        Me.cmdLancer = New System.Windows.Forms.Button
        Me.lblHour = New System.Windows.Forms.Label
        Me.lblDateNow = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblHelp = New System.Windows.Forms.Label
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        '
        'lblComment
        '
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Size = New System.Drawing.Size(216, 16)
        Me.lblComment.Text = "Entrez un commentaire si vous voulez :"
        '
        'txtCommentaire
        '
        Me.txtCommentaire.Location = New System.Drawing.Point(8, 40)
        Me.txtCommentaire.Multiline = True
        Me.txtCommentaire.Size = New System.Drawing.Size(224, 32)
        Me.txtCommentaire.Text = ""
        '
        'cmdLancer
        '
        Me.cmdLancer.Location = New System.Drawing.Point(128, 112)
        Me.cmdLancer.Size = New System.Drawing.Size(104, 32)
        Me.cmdLancer.Text = "Démarrer"
        '
        'lblHour
        '
        Me.lblHour.Location = New System.Drawing.Point(8, 8)
        Me.lblHour.Size = New System.Drawing.Size(40, 16)
        Me.lblHour.Text = "Il est "
        '
        'lblDateNow
        '
        Me.lblDateNow.Location = New System.Drawing.Point(64, 8)
        Me.lblDateNow.Size = New System.Drawing.Size(168, 16)
        Me.lblDateNow.Text = "heure maintenant"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(8, 112)
        Me.cmdCancel.Size = New System.Drawing.Size(104, 32)
        Me.cmdCancel.Text = "Annuler"
        '
        'lblHelp
        '
        Me.lblHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblHelp.ForeColor = System.Drawing.Color.Blue
        Me.lblHelp.Location = New System.Drawing.Point(8, 80)
        Me.lblHelp.Size = New System.Drawing.Size(224, 32)
        Me.lblHelp.Text = "Cliquez sur Démarrer et passez le Pocket PC à la première personne "
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'InputPanel1
        '
        Me.InputPanel1.Enabled = True
        '
        'frmReunionNew
        '
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblDateNow)
        Me.Controls.Add(Me.lblHour)
        Me.Controls.Add(Me.cmdLancer)
        Me.Controls.Add(Me.txtCommentaire)
        Me.Controls.Add(Me.lblComment)
        Me.Menu = Me.MainMenu1
        Me.Text = "Nouvelle enquête"

    End Sub

End Class
