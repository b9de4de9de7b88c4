Option Strict On
Option Explicit On 
Partial Class frmQuestion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtTexte As System.Windows.Forms.TextBox
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtReponses As System.Windows.Forms.TextBox
    Friend WithEvents cboChoix As System.Windows.Forms.ComboBox
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents lblAnswers As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblQuestion = New System.Windows.Forms.Label
        Me.txtTexte = New System.Windows.Forms.TextBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblAnswers = New System.Windows.Forms.Label
        Me.txtReponses = New System.Windows.Forms.TextBox
        Me.cboChoix = New System.Windows.Forms.ComboBox
        '
        'lblQuestion
        '
        Me.lblQuestion.Location = New System.Drawing.Point(8, 8)
        Me.lblQuestion.Size = New System.Drawing.Size(208, 16)
        Me.lblQuestion.Text = "Entrez la question :"
        '
        'txtTexte
        '
        Me.txtTexte.Location = New System.Drawing.Point(8, 24)
        Me.txtTexte.Multiline = True
        Me.txtTexte.Size = New System.Drawing.Size(224, 32)
        Me.txtTexte.Text = ""
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(152, 120)
        Me.cmdOk.Size = New System.Drawing.Size(80, 24)
        Me.cmdOk.Text = "Ok"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(152, 152)
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.Text = "Annuler"
        '
        'lblAnswers
        '
        Me.lblAnswers.Location = New System.Drawing.Point(8, 64)
        Me.lblAnswers.Size = New System.Drawing.Size(208, 16)
        Me.lblAnswers.Text = "Réponses :"
        '
        'txtReponses
        '
        Me.txtReponses.Location = New System.Drawing.Point(8, 104)
        Me.txtReponses.Multiline = True
        Me.txtReponses.Size = New System.Drawing.Size(120, 72)
        Me.txtReponses.Text = ""
        '
        'cboChoix
        '
        Me.cboChoix.Location = New System.Drawing.Point(8, 80)
        Me.cboChoix.Size = New System.Drawing.Size(224, 21)
        '
        'frmQuestion
        '
        Me.ClientSize = New System.Drawing.Size(240, 256)
        Me.Controls.Add(Me.cboChoix)
        Me.Controls.Add(Me.txtReponses)
        Me.Controls.Add(Me.lblAnswers)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.txtTexte)
        Me.Controls.Add(Me.lblQuestion)
        Me.Menu = Me.MainMenu1
        Me.Text = "Question"

    End Sub

End Class
