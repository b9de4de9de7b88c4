Partial Class frmQuestionnaireNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
        'Fin de dispose(disposing As Boolean)
    End Sub

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cboTypesQuestionnaires As System.Windows.Forms.ComboBox
    Friend WithEvents lstQuestions As System.Windows.Forms.ListBox
    Friend WithEvents cmdPrendre As System.Windows.Forms.Button
    Friend WithEvents cmdGo360 As System.Windows.Forms.Button
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents lblNbQuestions As System.Windows.Forms.Label
    Friend WithEvents HSQuestions As System.Windows.Forms.HScrollBar
    Friend WithEvents cmdModifier As System.Windows.Forms.Button
    Friend WithEvents lblNbQuestionsChoisies As System.Windows.Forms.Label
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cboTypesQuestionnaires = New System.Windows.Forms.ComboBox
        Me.lblType = New System.Windows.Forms.Label
        Me.cmdModifier = New System.Windows.Forms.Button
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.lstQuestions = New System.Windows.Forms.ListBox
        Me.lblQuestion = New System.Windows.Forms.Label
        Me.cmdPrendre = New System.Windows.Forms.Button
        Me.cmdGo360 = New System.Windows.Forms.Button
        Me.lblNbQuestionsChoisies = New System.Windows.Forms.Label
        Me.lblNbQuestions = New System.Windows.Forms.Label
        Me.HSQuestions = New System.Windows.Forms.HScrollBar
        Me.pnl1 = New System.Windows.Forms.Panel
        Me.pnl2 = New System.Windows.Forms.Panel
        Me.cmdOk = New System.Windows.Forms.Button
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(8, 240)
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.Text = "Annuler"
        '
        'cboTypesQuestionnaires
        '
        Me.cboTypesQuestionnaires.Location = New System.Drawing.Point(8, 64)
        Me.cboTypesQuestionnaires.Size = New System.Drawing.Size(168, 21)
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(8, 48)
        Me.lblType.Size = New System.Drawing.Size(200, 16)
        Me.lblType.Text = "Choisissez le type de questionnaire :"
        '
        'cmdModifier
        '
        Me.cmdModifier.Location = New System.Drawing.Point(88, 208)
        Me.cmdModifier.Size = New System.Drawing.Size(144, 24)
        Me.cmdModifier.Text = "Modifier la sélection"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(8, 24)
        Me.txtCode.Size = New System.Drawing.Size(224, 20)
        Me.txtCode.Text = ""
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 8)
        Me.lblName.Size = New System.Drawing.Size(216, 16)
        Me.lblName.Text = "Entrez un intitulé pour le questionnaire :"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.Text = "Quitter"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "quitter"
        '
        'lstQuestions
        '
        Me.lstQuestions.Location = New System.Drawing.Point(200, 72)
        Me.lstQuestions.Size = New System.Drawing.Size(40, 67)
        Me.lstQuestions.Visible = False
        '
        'lblQuestion
        '
        Me.lblQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblQuestion.Location = New System.Drawing.Point(8, 112)
        Me.lblQuestion.Size = New System.Drawing.Size(160, 96)
        '
        'cmdPrendre
        '
        Me.cmdPrendre.Location = New System.Drawing.Point(176, 104)
        Me.cmdPrendre.Size = New System.Drawing.Size(56, 24)
        Me.cmdPrendre.Text = "Ajouter"
        '
        'cmdGo360
        '
        Me.cmdGo360.Location = New System.Drawing.Point(88, 240)
        Me.cmdGo360.Size = New System.Drawing.Size(144, 24)
        Me.cmdGo360.Text = "Lancer une enquête"
        '
        'lblNbQuestionsChoisies
        '
        Me.lblNbQuestionsChoisies.Location = New System.Drawing.Point(176, 136)
        Me.lblNbQuestionsChoisies.Size = New System.Drawing.Size(56, 16)
        Me.lblNbQuestionsChoisies.Text = "Label4"
        Me.lblNbQuestionsChoisies.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNbQuestions
        '
        Me.lblNbQuestions.Location = New System.Drawing.Point(8, 88)
        Me.lblNbQuestions.Size = New System.Drawing.Size(104, 16)
        '
        'HSQuestions
        '
        Me.HSQuestions.LargeChange = 1
        Me.HSQuestions.Location = New System.Drawing.Point(112, 88)
        Me.HSQuestions.Maximum = 91
        Me.HSQuestions.Size = New System.Drawing.Size(48, 16)
        '
        'pnl1
        '
        Me.pnl1.BackColor = System.Drawing.Color.Gainsboro
        Me.pnl1.Controls.Add(Me.pnl2)
        Me.pnl1.Location = New System.Drawing.Point(176, 160)
        Me.pnl1.Size = New System.Drawing.Size(56, 16)
        '
        'pnl2
        '
        Me.pnl2.BackColor = System.Drawing.Color.Lime
        Me.pnl2.Location = New System.Drawing.Point(4, 3)
        Me.pnl2.Size = New System.Drawing.Size(15, 10)
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(8, 208)
        Me.cmdOk.Size = New System.Drawing.Size(72, 24)
        Me.cmdOk.Text = "Ok"
        '
        'frmQuestionnaireNew
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.pnl1)
        Me.Controls.Add(Me.HSQuestions)
        Me.Controls.Add(Me.lblNbQuestions)
        Me.Controls.Add(Me.lblNbQuestionsChoisies)
        Me.Controls.Add(Me.cmdGo360)
        Me.Controls.Add(Me.cmdPrendre)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.lstQuestions)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cboTypesQuestionnaires)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cmdModifier)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.lblName)
        Me.Menu = Me.MainMenu1
        Me.Text = "Questionnaire"

    End Sub

End Class
