' Modal dialog that creates or edits a CQuestion. ShowEdit or ShowNew records the mode, resets the
' result to Annuler and blocks in ShowDialog. Ok parses the answers box into a new ClisteChoix.
' Only if that parse succeeds does it write the text and list back into the caller's object and
' set a result code that depends on the mode. On load, the combo box is bound to gobjListesChoix
' so a predefined list can fill the answers box.
Option Strict On
Option Explicit On 
Public Class frmQuestion
    Const FRM_NAME As String = "question"

    'This call is required by the Windows Form Designer.
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private m_objQuestion As CQuestion
    Private m_Return As CRDialog
    ''' <summary>
    ''' Either "edit" or "new"; ShowEdit or ShowNew sets it, and cmdOk_Click reads it to pick the
    ''' return code.
    ''' </summary>
    Private m_Mode As String

    Public Function ShowEdit(ByVal objQuestion As CQuestion) As Integer
        m_Return = CRDialog.Annuler
        m_Mode = "edit"
        m_objQuestion = objQuestion
        txtTexte.Text = objQuestion.ToString
        txtReponses.Text = objQuestion.ToStringEdit
        ShowDialog()
        Return CInt(m_Return)
    End Function

    ''' <summary>
    ''' The text boxes are not prefilled here, so they open with their designer values.
    ''' </summary>
    Public Function ShowNew(ByVal objQuestion As CQuestion) As Integer
        m_Return = CRDialog.Annuler
        m_Mode = "new"
        m_objQuestion = objQuestion
        ShowDialog()
        Return CInt(m_Return)
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim objListeChoix As New ClisteChoix
        ' On failure the form stays open and the question keeps its previous text and ListeChoix.
        If objListeChoix.FromText(txtReponses.Text) Then
            m_objQuestion.Texte = txtTexte.Text
            m_objQuestion.ListeChoix = objListeChoix
            ' For example, a ShowEdit call returns QuestionsModifiées and a ShowNew call returns
            ' NouvelleQuestion, while closing without Ok leaves Annuler.
            m_Return = CType(IIf(m_Mode = "edit", CRDialog.QuestionsModifiées, CRDialog.NouvelleQuestion), CRDialog)
            Me.Close()
        Else
            Dim strLib As String
            strLib = GetTextelangue("Entrez dans la zone Réponses, de 2 à 5 réponses (une par ligne)", "Enter in the Answer area, from 2 to 5 answers (one per line)")
            MsgBox(strLib, MsgBoxStyle.Information, NOM_APPLI)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_Return = CRDialog.Annuler
        Me.Close()
    End Sub

    Private Sub Loadlanguage()
        ' libéllés frm
        Me.Text = GetTextelangue("Question", "Question")
        cmdOk.Text = GetTextelangue("Ok", "Ok")
        cmdCancel.Text = GetTextelangue("Annule", "Cancel")
        lblQuestion.Text = GetTextelangue("Entrez la question:", "Enter the question:")
        lblAnswers.Text = GetTextelangue("Réponses:", "Answers:")
    End Sub

    Private Sub frmQuestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loadlanguage()
        cboChoix.DataSource = gobjListesChoix
        If cboChoix.Items.Count > 0 Then cboChoix.SelectedIndex = 0
    End Sub

    Private Sub cboChoix_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChoix.SelectedIndexChanged
        Dim objListeChoix As ClisteChoix = CType(cboChoix.SelectedItem, ClisteChoix)
        ' Index 0 leaves the answers box untouched, so selecting the first entry during Load does
        ' not overwrite the text ShowEdit put there.
        If cboChoix.SelectedIndex <> 0 Then txtReponses.Text = objListeChoix.ToStringEdit
    End Sub
End Class
