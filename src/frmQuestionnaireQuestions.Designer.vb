Partial Class frmQuestionnaireQuestions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txtReponses As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblAnswers As System.Windows.Forms.Label
    Friend WithEvents HSQuestions As System.Windows.Forms.HScrollBar
    Friend WithEvents cmdModifier As System.Windows.Forms.Button
    Friend WithEvents lblQuestionnaireCode As System.Windows.Forms.Label
    Friend WithEvents cmdSupprimer As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents txtQuestion As System.Windows.Forms.TextBox
    Friend WithEvents lblNbQuestions As System.Windows.Forms.Label
    Friend WithEvents lstQuestions As System.Windows.Forms.ListBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblQuestionnaireCode = New System.Windows.Forms.Label
        Me.cmdSupprimer = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.HSQuestions = New System.Windows.Forms.HScrollBar
        Me.lblNbQuestions = New System.Windows.Forms.Label
        Me.lstQuestions = New System.Windows.Forms.ListBox
        Me.txtQuestion = New System.Windows.Forms.TextBox
        Me.cmdModifier = New System.Windows.Forms.Button
        Me.lblAnswers = New System.Windows.Forms.Label
        Me.txtReponses = New System.Windows.Forms.TextBox
        '
        'lblQuestionnaireCode
        '
        Me.lblQuestionnaireCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblQuestionnaireCode.ForeColor = System.Drawing.Color.Blue
        Me.lblQuestionnaireCode.Location = New System.Drawing.Point(16, 8)
        Me.lblQuestionnaireCode.Size = New System.Drawing.Size(208, 20)
        Me.lblQuestionnaireCode.Text = "ici nom du questionnaire"
        Me.lblQuestionnaireCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdSupprimer
        '
        Me.cmdSupprimer.Location = New System.Drawing.Point(8, 176)
        Me.cmdSupprimer.Size = New System.Drawing.Size(72, 24)
        Me.cmdSupprimer.Text = "Supprimer"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(88, 240)
        Me.cmdOk.Size = New System.Drawing.Size(72, 24)
        Me.cmdOk.Text = "Ok"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(8, 200)
        Me.cmdAdd.Size = New System.Drawing.Size(144, 24)
        Me.cmdAdd.Text = "Nouvelle question"
        '
        'HSQuestions
        '
        Me.HSQuestions.LargeChange = 1
        Me.HSQuestions.Location = New System.Drawing.Point(104, 40)
        Me.HSQuestions.Maximum = 91
        Me.HSQuestions.Size = New System.Drawing.Size(48, 16)
        '
        'lblNbQuestions
        '
        Me.lblNbQuestions.Location = New System.Drawing.Point(8, 40)
        Me.lblNbQuestions.Size = New System.Drawing.Size(96, 16)
        '
        'lstQuestions
        '
        Me.lstQuestions.Location = New System.Drawing.Point(176, 232)
        Me.lstQuestions.Size = New System.Drawing.Size(40, 67)
        Me.lstQuestions.Visible = False
        '
        'txtQuestion
        '
        Me.txtQuestion.Location = New System.Drawing.Point(8, 56)
        Me.txtQuestion.Multiline = True
        Me.txtQuestion.Size = New System.Drawing.Size(144, 120)
        Me.txtQuestion.Text = ""
        '
        'cmdModifier
        '
        Me.cmdModifier.Location = New System.Drawing.Point(80, 176)
        Me.cmdModifier.Size = New System.Drawing.Size(72, 24)
        Me.cmdModifier.Text = "Modifier"
        '
        'lblAnswers
        '
        Me.lblAnswers.Location = New System.Drawing.Point(160, 40)
        Me.lblAnswers.Size = New System.Drawing.Size(72, 16)
        Me.lblAnswers.Text = "Réponses :"
        '
        'txtReponses
        '
        Me.txtReponses.Location = New System.Drawing.Point(160, 56)
        Me.txtReponses.Multiline = True
        Me.txtReponses.Size = New System.Drawing.Size(72, 120)
        Me.txtReponses.Text = ""
        '
        'frmQuestionnaireQuestions
        '
        Me.Controls.Add(Me.txtReponses)
        Me.Controls.Add(Me.lblAnswers)
        Me.Controls.Add(Me.cmdModifier)
        Me.Controls.Add(Me.txtQuestion)
        Me.Controls.Add(Me.lstQuestions)
        Me.Controls.Add(Me.HSQuestions)
        Me.Controls.Add(Me.lblNbQuestions)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdSupprimer)
        Me.Controls.Add(Me.lblQuestionnaireCode)
        Me.Text = "Questions"

    End Sub

End Class
