''' <summary>
''' Lets the user browse and edit a list of CQuestion objects in a modal dialog, one question at a
''' time. ShowEdit binds the caller's ArrayList to the list box and returns a CRDialog value, which
''' is Annuler unless some action sets QuestionsModifiées. The scrollbar value is the current
''' question index. RefreshButtons moves the list selection to that index and loads the text boxes,
''' while MiseAjourQuestionsReponses writes the boxes back into the selected question. Each scroll,
''' lost focus and command below except Delete calls MiseAjourQuestionsReponses first, so box edits
''' are saved before the selection changes, and a blank question text deletes that question.
''' </summary>
Public Class frmQuestionnaireQuestions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' This is the same ArrayList object the caller passed, so additions, removals and edits change
    ''' the caller's list directly.
    ''' </summary>
    Private m_Questions As ArrayList
    ''' <summary>
    ''' Result of ShowEdit: reset to Annuler on each call, then set to QuestionsModifiées by an add,
    ''' a delete, a blank-text removal or a confirmed Modifier dialog.
    ''' </summary>
    Private m_Return As CRDialog

    Public Function ShowEdit(ByRef objQuestions As ArrayList, ByVal strCodeQuestionnaire As String) As Integer
        m_Return = CRDialog.Annuler
        m_Questions = objQuestions
        lblQuestionnaireCode.Text = strCodeQuestionnaire
        lstQuestions.DataSource = m_Questions
        Me.HSQuestions.Minimum = 0
        ' The scroll bar value is the question index, so its range is 0 to Count - 1, and 0 alone
        ' for an empty list, where Value = 0 would be out of range.
        Me.HSQuestions.Maximum = Math.Max(Me.lstQuestions.Items.Count - 1, 0)
        Me.HSQuestions.Value = 0
        If lstQuestions.Items.Count > 0 Then lstQuestions.SelectedIndex = 0
        RefreshButtons()
        ' Blocks until the form closes. The handlers update m_Return in the meantime, and the
        ' form's Load event sets the captions.
        ShowDialog()
        ShowEdit = m_Return
    End Function

    Private Const FRM_NAME As String = "questionnairequestions"

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objQuestion As CQuestion = Me.lstQuestions.SelectedItem
        If objQuestion.DialogEdit Then
            m_Return = CRDialog.QuestionsModifiées
            lstQuestions.DataSource = Nothing
            lstQuestions.DataSource = m_Questions
            RefreshButtons()
        End If
    End Sub

    Private Sub cmdSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSupprimer.Click
        If lstQuestions.SelectedIndex < 0 Then Return

        m_Return = CRDialog.QuestionsModifiées
        Dim q As CQuestion
        q = lstQuestions.SelectedItem
        ' When deleting the last question, move the scrollbar to the one before it first, which
        ' selects it and shows it in the edit boxes, so the selection stays in range and the boxes
        ' no longer hold the deleted question; deleting the only question leaves no selection and
        ' empty boxes, so that the scrollbar's change on the rebind writes nothing back.
        If lstQuestions.SelectedIndex = lstQuestions.Items.Count - 1 Then
            If lstQuestions.Items.Count > 1 Then
                HSQuestions.Value = lstQuestions.Items.Count - 2
            Else
                lstQuestions.SelectedIndex = -1
                txtQuestion.Text = ""
            End If
        End If
        m_Questions.Remove(q)

        RecaleListe(lstQuestions, m_Questions)
        ' Clearing DataSource before binding the list again makes the list box reload the changed
        ' ArrayList, so its item count and texts are current.
        lstQuestions.DataSource = Nothing
        lstQuestions.DataSource = m_Questions
        HSQuestions.Maximum = lstQuestions.Items.Count - 1
        RefreshButtons()
    End Sub

    Private Sub RefreshButtons()
        If lstQuestions.Items.Count > 0 Then
            ' After a removal the scrollbar can still point one past the end, for example value 2
            ' with two questions left. Stepping back to 1 raises ValueChanged, which saves the
            ' boxes and re-enters this method.
            If HSQuestions.Value = lstQuestions.Items.Count Then HSQuestions.Value -= 1
            Dim q As CQuestion
            ' With no selection, the scrollbar's index is selected. Otherwise the selection is
            ' moved only if it differs, so the list and the scrollbar name the same question
            ' before the boxes are loaded.
            If lstQuestions.SelectedIndex = -1 Then
                lstQuestions.SelectedIndex = HSQuestions.Value
                q = lstQuestions.SelectedItem
            Else
                If lstQuestions.SelectedIndex <> HSQuestions.Value Then lstQuestions.SelectedIndex = HSQuestions.Value
                q = lstQuestions.SelectedItem
            End If
            txtQuestion.Text = q.Texte
            txtReponses.Text = q.ToStringEdit
        End If
        ' This part also runs for an empty list. Delete needs a selection, and the scrollbar shows
        ' only with two or more questions. The label reads "Question 2 / 5" for index 1 of five,
        ' or "Question 0 / n" when nothing is selected.
        cmdSupprimer.Enabled = lstQuestions.SelectedIndex >= 0
        HSQuestions.Visible = lstQuestions.Items.Count > 1
        txtQuestion.Enabled = lstQuestions.Items.Count > 0
        txtReponses.Enabled = lstQuestions.Items.Count > 0
        lblNbQuestions.Enabled = lstQuestions.Items.Count > 0
        txtQuestion.Text = IIf(lstQuestions.SelectedIndex < 0, "", txtQuestion.Text)
        txtReponses.Text = IIf(lstQuestions.SelectedIndex < 0, "", txtReponses.Text)
        lblNbQuestions.Text = "Question " & (lstQuestions.SelectedIndex + 1) & " / " & lstQuestions.Items.Count
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' The current boxes are committed before the new-question dialog opens, which can already
        ' delete the current question if its text is blank.
        MiseAjourQuestionsReponses()
        Dim q As New CQuestion
        If q.DialogNew = CRDialog.NouvelleQuestion Then
            m_Return = CRDialog.QuestionsModifiées
            m_Questions.Add(q)
            lstQuestions.DataSource = Nothing
            lstQuestions.DataSource = m_Questions
            HSQuestions.Maximum = lstQuestions.Items.Count - 1
            ' Jumping to the last index moves to the appended question. The ValueChanged this
            ' raises runs the save-and-refresh path.
            HSQuestions.Value = HSQuestions.Maximum
            RefreshButtons()
        End If
    End Sub

    Private Sub MiseAjourQuestionsReponses()
        ' Whitespace-only question text means delete, so the selected question is removed instead
        ' of saved.
        If Trim(txtQuestion.Text) = "" Then
            m_Return = CRDialog.QuestionsModifiées
            m_Questions.Remove(lstQuestions.SelectedItem)
            RecaleListe(lstQuestions, m_Questions)
            lstQuestions.DataSource = Nothing
            lstQuestions.DataSource = m_Questions
            ' No selection while the boxes are still blank, so that the scrollbar's step back in the
            ' refresh below removes no other question.
            lstQuestions.SelectedIndex = -1
        Else
            Dim q As CQuestion
            q = lstQuestions.SelectedItem
            q.Texte = txtQuestion.Text
            ' Answers are parsed from the multi-line box. When FromText returns False, the
            ' question gets a fixed two-line placeholder list instead. Text edits saved here do
            ' not set QuestionsModifiées.
            If Not q.ListeChoix.FromText(txtReponses.Text) Then
                q.ListeChoix.FromText("liste" & vbNewLine & "vide")
            End If
        End If
        RefreshButtons()
    End Sub

    Private Sub txtQuestion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuestion.LostFocus
        MiseAjourQuestionsReponses()
    End Sub

    ''' <summary>
    ''' Each scroll step saves the boxes into the still-selected question before RefreshButtons
    ''' selects the new index and reloads them.
    ''' </summary>
    Private Sub HSQuestions_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HSQuestions.ValueChanged
        MiseAjourQuestionsReponses()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Pending box edits are saved before the form closes; ShowEdit then returns m_Return.
        MiseAjourQuestionsReponses()
        Me.Close()
    End Sub

    Private Sub cmdModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifier.Click
        MiseAjourQuestionsReponses()
        If lstQuestions.SelectedIndex >= 0 Then
            Dim q As CQuestion
            q = lstQuestions.SelectedItem
            ' Only a QuestionsModifiées result from the question's own editor marks the list as
            ' changed and refreshes its display.
            If q.DialogEdit = CRDialog.QuestionsModifiées Then
                m_Return = CRDialog.QuestionsModifiées
                lstQuestions.DataSource = Nothing
                lstQuestions.DataSource = m_Questions
                HSQuestions.Maximum = lstQuestions.Items.Count - 1
                RefreshButtons()
            End If
        End If
    End Sub

    Private Sub Loadlanguage()
        ' Each caption is passed to GetTextelangue as a French text and an English text.
        Me.Text = GetTextelangue("Questions", "Questions")
        Me.lblAnswers.Text = GetTextelangue("Réponses:", "Answers:")
        Me.cmdSupprimer.Text = GetTextelangue("Supprimer", "Delete")
        Me.cmdModifier.Text = GetTextelangue("Modifier", "Change")
        Me.cmdAdd.Text = GetTextelangue("Nouvelle question", "New question")
        Me.cmdOk.Text = GetTextelangue("Ok", "Ok")
    End Sub


    Private Sub frmQuestionnaireQuestions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loadlanguage()
    End Sub
End Class
