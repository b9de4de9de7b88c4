Partial Public Class frmQuestionnaireEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageProprietes As System.Windows.Forms.TabPage
    Friend WithEvents TabPageResultats As System.Windows.Forms.TabPage
    Friend WithEvents txtCode As System.Windows.Forms.TextBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents optQuestion1 As System.Windows.Forms.RadioButton
    Friend WithEvents optQuestion2 As System.Windows.Forms.RadioButton
    Friend WithEvents optQuestion3 As System.Windows.Forms.RadioButton
    Friend WithEvents lblReponse1 As System.Windows.Forms.Label
    Friend WithEvents nbReponses1 As System.Windows.Forms.Label
    Friend WithEvents lblReponse2 As System.Windows.Forms.Label
    Friend WithEvents nbReponses2 As System.Windows.Forms.Label
    Friend WithEvents nbReponses3 As System.Windows.Forms.Label
    Friend WithEvents lblReponse3 As System.Windows.Forms.Label
    Friend WithEvents histo1 As System.Windows.Forms.Panel
    Friend WithEvents histo2 As System.Windows.Forms.Panel
    Friend WithEvents histo3 As System.Windows.Forms.Panel
    Friend WithEvents lblTexte As System.Windows.Forms.Label
    Friend WithEvents histo0 As System.Windows.Forms.Panel
    Friend WithEvents TabPageQuestions As System.Windows.Forms.TabPage
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents lblDateNew As System.Windows.Forms.Label
    Friend WithEvents lblTypeQuestionnaire As System.Windows.Forms.Label
    Friend WithEvents cmdGo360 As System.Windows.Forms.Button
    Friend WithEvents cboReunions As System.Windows.Forms.ComboBox
    Friend WithEvents nbReponses4 As System.Windows.Forms.Label
    Friend WithEvents nbReponses5 As System.Windows.Forms.Label
    Friend WithEvents histo4 As System.Windows.Forms.Panel
    Friend WithEvents histo5 As System.Windows.Forms.Panel
    Friend WithEvents lblReponse5 As System.Windows.Forms.Label
    Friend WithEvents lblReponse4 As System.Windows.Forms.Label
    Friend WithEvents txtReponses As System.Windows.Forms.TextBox
    Friend WithEvents cmdModifier As System.Windows.Forms.Button
    Friend WithEvents txtQuestion As System.Windows.Forms.TextBox
    Friend WithEvents lstQuestions As System.Windows.Forms.ListBox
    Friend WithEvents HSQuestions As System.Windows.Forms.HScrollBar
    Friend WithEvents lblNbQuestions As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSupprimer As System.Windows.Forms.Button
    Friend WithEvents mnuQuestionnaireSupprimer As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReunionSupprimer As System.Windows.Forms.MenuItem
    Friend WithEvents lblCommentaire As System.Windows.Forms.Label
    Friend WithEvents lblDetailType As System.Windows.Forms.Label
    Friend WithEvents lblDetailCreatedDate As System.Windows.Forms.Label
    Friend WithEvents lblQuestionsAnswers As System.Windows.Forms.Label
    Friend WithEvents lblDetailName As System.Windows.Forms.Label
    Friend WithEvents lblResultatsQuestions As System.Windows.Forms.Label
    Friend WithEvents mnuQuestionnaires As System.Windows.Forms.MenuItem
#Region " Code généré par le Concepteur de Windows Form "

    'REMARQUE : la procédure suivante est requise par le Concepteur de Windows Form
    'Elle peut être modifiée à l'aide du Concepteur de Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageProprietes = New System.Windows.Forms.TabPage
        Me.lblTypeQuestionnaire = New System.Windows.Forms.Label
        Me.lblDateNew = New System.Windows.Forms.Label
        Me.lblDetailType = New System.Windows.Forms.Label
        Me.lblDetailCreatedDate = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.lblDetailName = New System.Windows.Forms.Label
        Me.TabPageQuestions = New System.Windows.Forms.TabPage
        Me.txtReponses = New System.Windows.Forms.TextBox
        Me.lblQuestionsAnswers = New System.Windows.Forms.Label
        Me.cmdModifier = New System.Windows.Forms.Button
        Me.txtQuestion = New System.Windows.Forms.TextBox
        Me.lstQuestions = New System.Windows.Forms.ListBox
        Me.HSQuestions = New System.Windows.Forms.HScrollBar
        Me.lblNbQuestions = New System.Windows.Forms.Label
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdSupprimer = New System.Windows.Forms.Button
        Me.cmdGo360 = New System.Windows.Forms.Button
        Me.TabPageResultats = New System.Windows.Forms.TabPage
        Me.lblCommentaire = New System.Windows.Forms.Label
        Me.histo5 = New System.Windows.Forms.Panel
        Me.histo4 = New System.Windows.Forms.Panel
        Me.nbReponses5 = New System.Windows.Forms.Label
        Me.nbReponses4 = New System.Windows.Forms.Label
        Me.cboReunions = New System.Windows.Forms.ComboBox
        Me.lblReponse5 = New System.Windows.Forms.Label
        Me.lblReponse4 = New System.Windows.Forms.Label
        Me.histo0 = New System.Windows.Forms.Panel
        Me.nbReponses3 = New System.Windows.Forms.Label
        Me.histo3 = New System.Windows.Forms.Panel
        Me.lblReponse3 = New System.Windows.Forms.Label
        Me.nbReponses2 = New System.Windows.Forms.Label
        Me.histo2 = New System.Windows.Forms.Panel
        Me.lblReponse2 = New System.Windows.Forms.Label
        Me.nbReponses1 = New System.Windows.Forms.Label
        Me.histo1 = New System.Windows.Forms.Panel
        Me.lblReponse1 = New System.Windows.Forms.Label
        Me.optQuestion3 = New System.Windows.Forms.RadioButton
        Me.lblTexte = New System.Windows.Forms.Label
        Me.lblResultatsQuestions = New System.Windows.Forms.Label
        Me.optQuestion2 = New System.Windows.Forms.RadioButton
        Me.optQuestion1 = New System.Windows.Forms.RadioButton
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuReunionSupprimer = New System.Windows.Forms.MenuItem
        Me.mnuQuestionnaireSupprimer = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuQuestionnaires = New System.Windows.Forms.MenuItem
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageProprietes)
        Me.TabControl1.Controls.Add(Me.TabPageQuestions)
        Me.TabControl1.Controls.Add(Me.TabPageResultats)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 264)
        '
        'TabPageProprietes
        '
        Me.TabPageProprietes.Controls.Add(Me.lblTypeQuestionnaire)
        Me.TabPageProprietes.Controls.Add(Me.lblDateNew)
        Me.TabPageProprietes.Controls.Add(Me.lblDetailType)
        Me.TabPageProprietes.Controls.Add(Me.lblDetailCreatedDate)
        Me.TabPageProprietes.Controls.Add(Me.txtCode)
        Me.TabPageProprietes.Controls.Add(Me.lblDetailName)
        Me.TabPageProprietes.Location = New System.Drawing.Point(4, 4)
        Me.TabPageProprietes.Size = New System.Drawing.Size(232, 238)
        Me.TabPageProprietes.Text = "Détail"
        '
        'lblTypeQuestionnaire
        '
        Me.lblTypeQuestionnaire.Location = New System.Drawing.Point(72, 87)
        Me.lblTypeQuestionnaire.Size = New System.Drawing.Size(152, 16)
        Me.lblTypeQuestionnaire.Text = "type"
        '
        'lblDateNew
        '
        Me.lblDateNew.Location = New System.Drawing.Point(72, 62)
        Me.lblDateNew.Size = New System.Drawing.Size(96, 16)
        Me.lblDateNew.Text = "date"
        '
        'lblDetailType
        '
        Me.lblDetailType.Location = New System.Drawing.Point(4, 86)
        Me.lblDetailType.Size = New System.Drawing.Size(64, 16)
        Me.lblDetailType.Text = "Type :"
        '
        'lblDetailCreatedDate
        '
        Me.lblDetailCreatedDate.Location = New System.Drawing.Point(4, 62)
        Me.lblDetailCreatedDate.Size = New System.Drawing.Size(52, 16)
        Me.lblDetailCreatedDate.Text = "Créé le :"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(4, 27)
        Me.txtCode.Size = New System.Drawing.Size(224, 20)
        Me.txtCode.Text = ""
        '
        'lblDetailName
        '
        Me.lblDetailName.Location = New System.Drawing.Point(4, 11)
        Me.lblDetailName.Size = New System.Drawing.Size(136, 16)
        Me.lblDetailName.Text = "Intitulé du questionnaire :"
        '
        'TabPageQuestions
        '
        Me.TabPageQuestions.Controls.Add(Me.txtReponses)
        Me.TabPageQuestions.Controls.Add(Me.lblQuestionsAnswers)
        Me.TabPageQuestions.Controls.Add(Me.cmdModifier)
        Me.TabPageQuestions.Controls.Add(Me.txtQuestion)
        Me.TabPageQuestions.Controls.Add(Me.lstQuestions)
        Me.TabPageQuestions.Controls.Add(Me.HSQuestions)
        Me.TabPageQuestions.Controls.Add(Me.lblNbQuestions)
        Me.TabPageQuestions.Controls.Add(Me.cmdAdd)
        Me.TabPageQuestions.Controls.Add(Me.cmdSupprimer)
        Me.TabPageQuestions.Controls.Add(Me.cmdGo360)
        Me.TabPageQuestions.Location = New System.Drawing.Point(4, 4)
        Me.TabPageQuestions.Size = New System.Drawing.Size(232, 238)
        Me.TabPageQuestions.Text = "Questions"
        '
        'txtReponses
        '
        Me.txtReponses.Location = New System.Drawing.Point(160, 32)
        Me.txtReponses.Multiline = True
        Me.txtReponses.Size = New System.Drawing.Size(72, 120)
        Me.txtReponses.Text = ""
        '
        'lblQuestionsAnswers
        '
        Me.lblQuestionsAnswers.Location = New System.Drawing.Point(160, 16)
        Me.lblQuestionsAnswers.Size = New System.Drawing.Size(72, 16)
        Me.lblQuestionsAnswers.Text = "Réponses :"
        '
        'cmdModifier
        '
        Me.cmdModifier.Location = New System.Drawing.Point(80, 152)
        Me.cmdModifier.Size = New System.Drawing.Size(72, 24)
        Me.cmdModifier.Text = "Modifier"
        '
        'txtQuestion
        '
        Me.txtQuestion.Location = New System.Drawing.Point(8, 32)
        Me.txtQuestion.Multiline = True
        Me.txtQuestion.Size = New System.Drawing.Size(144, 120)
        Me.txtQuestion.Text = ""
        '
        'lstQuestions
        '
        Me.lstQuestions.Location = New System.Drawing.Point(176, 208)
        Me.lstQuestions.Size = New System.Drawing.Size(40, 67)
        Me.lstQuestions.Visible = False
        '
        'HSQuestions
        '
        Me.HSQuestions.LargeChange = 1
        Me.HSQuestions.Location = New System.Drawing.Point(104, 16)
        Me.HSQuestions.Maximum = 91
        Me.HSQuestions.Size = New System.Drawing.Size(48, 16)
        '
        'lblNbQuestions
        '
        Me.lblNbQuestions.Location = New System.Drawing.Point(8, 16)
        Me.lblNbQuestions.Size = New System.Drawing.Size(96, 16)
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(8, 176)
        Me.cmdAdd.Size = New System.Drawing.Size(144, 24)
        Me.cmdAdd.Text = "Nouvelle question"
        '
        'cmdSupprimer
        '
        Me.cmdSupprimer.Location = New System.Drawing.Point(8, 152)
        Me.cmdSupprimer.Size = New System.Drawing.Size(72, 24)
        Me.cmdSupprimer.Text = "Supprimer"
        '
        'cmdGo360
        '
        Me.cmdGo360.Location = New System.Drawing.Point(40, 208)
        Me.cmdGo360.Size = New System.Drawing.Size(160, 24)
        Me.cmdGo360.Text = "Lancer une enquête"
        '
        'TabPageResultats
        '
        Me.TabPageResultats.Controls.Add(Me.lblCommentaire)
        Me.TabPageResultats.Controls.Add(Me.histo5)
        Me.TabPageResultats.Controls.Add(Me.histo4)
        Me.TabPageResultats.Controls.Add(Me.nbReponses5)
        Me.TabPageResultats.Controls.Add(Me.nbReponses4)
        Me.TabPageResultats.Controls.Add(Me.cboReunions)
        Me.TabPageResultats.Controls.Add(Me.lblReponse5)
        Me.TabPageResultats.Controls.Add(Me.lblReponse4)
        Me.TabPageResultats.Controls.Add(Me.histo0)
        Me.TabPageResultats.Controls.Add(Me.nbReponses3)
        Me.TabPageResultats.Controls.Add(Me.histo3)
        Me.TabPageResultats.Controls.Add(Me.lblReponse3)
        Me.TabPageResultats.Controls.Add(Me.nbReponses2)
        Me.TabPageResultats.Controls.Add(Me.histo2)
        Me.TabPageResultats.Controls.Add(Me.lblReponse2)
        Me.TabPageResultats.Controls.Add(Me.nbReponses1)
        Me.TabPageResultats.Controls.Add(Me.histo1)
        Me.TabPageResultats.Controls.Add(Me.lblReponse1)
        Me.TabPageResultats.Controls.Add(Me.optQuestion3)
        Me.TabPageResultats.Controls.Add(Me.lblTexte)
        Me.TabPageResultats.Controls.Add(Me.lblResultatsQuestions)
        Me.TabPageResultats.Controls.Add(Me.optQuestion2)
        Me.TabPageResultats.Controls.Add(Me.optQuestion1)
        Me.TabPageResultats.Location = New System.Drawing.Point(4, 4)
        Me.TabPageResultats.Size = New System.Drawing.Size(232, 238)
        Me.TabPageResultats.Text = "Enquêtes"
        '
        'lblCommentaire
        '
        Me.lblCommentaire.Location = New System.Drawing.Point(8, 32)
        Me.lblCommentaire.Size = New System.Drawing.Size(216, 16)
        '
        'histo5
        '
        Me.histo5.BackColor = System.Drawing.Color.Red
        Me.histo5.Location = New System.Drawing.Point(104, 216)
        Me.histo5.Size = New System.Drawing.Size(120, 16)
        '
        'histo4
        '
        Me.histo4.BackColor = System.Drawing.Color.Orange
        Me.histo4.Location = New System.Drawing.Point(104, 196)
        Me.histo4.Size = New System.Drawing.Size(120, 16)
        '
        'nbReponses5
        '
        Me.nbReponses5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nbReponses5.Location = New System.Drawing.Point(88, 216)
        Me.nbReponses5.Size = New System.Drawing.Size(16, 16)
        '
        'nbReponses4
        '
        Me.nbReponses4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nbReponses4.Location = New System.Drawing.Point(88, 196)
        Me.nbReponses4.Size = New System.Drawing.Size(16, 16)
        '
        'cboReunions
        '
        Me.cboReunions.Location = New System.Drawing.Point(8, 8)
        Me.cboReunions.Size = New System.Drawing.Size(216, 21)
        '
        'lblReponse5
        '
        Me.lblReponse5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReponse5.Location = New System.Drawing.Point(8, 216)
        Me.lblReponse5.Size = New System.Drawing.Size(72, 16)
        Me.lblReponse5.Text = "- - "
        Me.lblReponse5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReponse4
        '
        Me.lblReponse4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReponse4.Location = New System.Drawing.Point(8, 196)
        Me.lblReponse4.Size = New System.Drawing.Size(72, 16)
        Me.lblReponse4.Text = "-"
        Me.lblReponse4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'histo0
        '
        Me.histo0.BackColor = System.Drawing.Color.Yellow
        Me.histo0.Location = New System.Drawing.Point(104, 128)
        Me.histo0.Size = New System.Drawing.Size(120, 8)
        Me.histo0.Visible = False
        '
        'nbReponses3
        '
        Me.nbReponses3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nbReponses3.Location = New System.Drawing.Point(88, 176)
        Me.nbReponses3.Size = New System.Drawing.Size(16, 16)
        '
        'histo3
        '
        Me.histo3.BackColor = System.Drawing.Color.Yellow
        Me.histo3.Location = New System.Drawing.Point(104, 176)
        Me.histo3.Size = New System.Drawing.Size(120, 16)
        '
        'lblReponse3
        '
        Me.lblReponse3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReponse3.Location = New System.Drawing.Point(8, 176)
        Me.lblReponse3.Size = New System.Drawing.Size(72, 16)
        Me.lblReponse3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'nbReponses2
        '
        Me.nbReponses2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nbReponses2.Location = New System.Drawing.Point(88, 156)
        Me.nbReponses2.Size = New System.Drawing.Size(16, 16)
        '
        'histo2
        '
        Me.histo2.BackColor = System.Drawing.Color.MediumTurquoise
        Me.histo2.Location = New System.Drawing.Point(104, 156)
        Me.histo2.Size = New System.Drawing.Size(120, 16)
        '
        'lblReponse2
        '
        Me.lblReponse2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReponse2.Location = New System.Drawing.Point(8, 156)
        Me.lblReponse2.Size = New System.Drawing.Size(72, 16)
        Me.lblReponse2.Text = "+"
        Me.lblReponse2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'nbReponses1
        '
        Me.nbReponses1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nbReponses1.Location = New System.Drawing.Point(88, 136)
        Me.nbReponses1.Size = New System.Drawing.Size(16, 16)
        '
        'histo1
        '
        Me.histo1.BackColor = System.Drawing.Color.Lime
        Me.histo1.Location = New System.Drawing.Point(104, 136)
        Me.histo1.Size = New System.Drawing.Size(120, 16)
        '
        'lblReponse1
        '
        Me.lblReponse1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReponse1.Location = New System.Drawing.Point(8, 136)
        Me.lblReponse1.Size = New System.Drawing.Size(72, 16)
        Me.lblReponse1.Text = "++"
        Me.lblReponse1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'optQuestion3
        '
        Me.optQuestion3.Location = New System.Drawing.Point(160, 52)
        Me.optQuestion3.Size = New System.Drawing.Size(28, 16)
        Me.optQuestion3.Text = "3"
        '
        'lblTexte
        '
        Me.lblTexte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTexte.ForeColor = System.Drawing.Color.Blue
        Me.lblTexte.Location = New System.Drawing.Point(8, 68)
        Me.lblTexte.Size = New System.Drawing.Size(216, 56)
        Me.lblTexte.Text = "ici la question"
        '
        'lblResultatsQuestions
        '
        Me.lblResultatsQuestions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblResultatsQuestions.Location = New System.Drawing.Point(8, 52)
        Me.lblResultatsQuestions.Size = New System.Drawing.Size(64, 16)
        Me.lblResultatsQuestions.Text = "Questions :"
        '
        'optQuestion2
        '
        Me.optQuestion2.Location = New System.Drawing.Point(120, 52)
        Me.optQuestion2.Size = New System.Drawing.Size(29, 16)
        Me.optQuestion2.Text = "2"
        '
        'optQuestion1
        '
        Me.optQuestion1.Location = New System.Drawing.Point(80, 52)
        Me.optQuestion1.Size = New System.Drawing.Size(24, 16)
        Me.optQuestion1.Text = "1"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.mnuReunionSupprimer)
        Me.MenuItem1.MenuItems.Add(Me.mnuQuestionnaireSupprimer)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.mnuQuestionnaires)
        Me.MenuItem1.Text = "Edition"
        '
        'mnuReunionSupprimer
        '
        Me.mnuReunionSupprimer.Text = "Supprimer cette enquête"
        '
        'mnuQuestionnaireSupprimer
        '
        Me.mnuQuestionnaireSupprimer.Text = "Supprimer ce questionnaire"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'mnuQuestionnaires
        '
        Me.mnuQuestionnaires.Text = "Retour à la liste des questionnaires"
        '
        'frmQuestionnaireEdit
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.MainMenu1
        Me.Text = "Questionnaire"

    End Sub

#End Region
End Class
