' Edits one questionnaire in a modal dialog with three tabs: details (index 0), questions (1) and
' survey results (2). Each Show function resets m_Return to Annuler, stores the questionnaire,
' picks a tab and then calls ShowDialog. The tab change fills that page through
' TabControl1_SelectedIndexChanged, and the handlers raise m_Return as the questionnaire changes.
' On the questions tab the scrollbar position decides the selected question, and the two edit
' boxes are written back to that question whenever the scrollbar moves, the tab changes or a
' button is clicked. m_ReunionAAfficher and m_IndexQuestionAAfficher choose what RefreshResultats
' draws, while m_SkipEvent mutes the radio and combo handlers during changes made by code.
Partial Public Class frmQuestionnaireEdit
    ''' <summary>
    ''' Result handed back by the Show functions: reset to Annuler on each call, then set to
    ''' QuestionsModifiées or QuestionnaireASupprimer by the handlers that change data.
    ''' </summary>
    Private m_Return As CRDialog
    Private m_Questionnaire As CQuestionnaire
    ''' <summary>
    ''' Survey whose results are drawn; Nothing means no survey, and RefreshResultats then hides the
    ''' question buttons and blanks the counts and bars.
    ''' </summary>
    Private m_ReunionAAfficher As CReunion
    ''' <summary>
    ''' Position, 0 to 2, of the result question picked with the three radio buttons; the Show
    ''' functions do not reset it, so it carries over between calls on the same form.
    ''' </summary>
    Private m_IndexQuestionAAfficher As Int32 = 0
    ''' <summary>
    ''' Raised around selections made by code so the CheckedChanged and cboReunions handlers return
    ''' at once instead of redrawing again or re-entering RefreshResultats.
    ''' </summary>
    Private m_SkipEvent As Boolean = False

    Private Const FRM_NAME As String = "questionnaireedit"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' The Show methods choose the tab before ShowDialog and rely on SelectedIndexChanged to fill
        ' it, which a TabControl raises only once its window exists.
        Dim hTabControl As IntPtr = TabControl1.Handle
    End Sub

    Public Function ShowEdit(ByVal objQuestionnaire As CQuestionnaire) As Integer
        m_Return = CRDialog.Annuler
        m_Questionnaire = objQuestionnaire
        ' m_Questionnaire has to be set before this line, because the SelectedIndexChanged handler
        ' returns at once while it is Nothing and would leave the list unbound.
        TabControl1.SelectedIndex = 1
        RefreshButtonsOngletQuestions()
        ' Enables the Survey tab only when the questionnaire has already been run.
        RefreshGeneral()
        ShowDialog()
        ShowEdit = m_Return
    End Function

    Public Function ShowResultatsReunion(ByVal objQuestionnaire As CQuestionnaire, ByVal objReunion As CReunion) As Integer
        m_Return = CRDialog.Annuler
        m_Questionnaire = objQuestionnaire
        m_ReunionAAfficher = objReunion
        ' The tab 2 handler selects objReunion in the combo and draws its results.
        TabControl1.SelectedIndex = 2
        ShowDialog()
        ShowResultatsReunion = m_Return
    End Function

    Public Function ShowResultatsQuestionnaire(ByVal objQuestionnaire As CQuestionnaire) As Integer
        m_Return = CRDialog.Annuler
        m_Questionnaire = objQuestionnaire
        ' With at least one survey, the first one is opened on the Survey tab; with none, the
        ' dialog opens on the Questions tab with no survey chosen.
        If Not m_Questionnaire.Reunions Is Nothing And m_Questionnaire.Reunions.Count > 0 Then
            m_ReunionAAfficher = CType(m_Questionnaire.Reunions.Item(0), CReunion)
            TabControl1.SelectedIndex = 2
        Else
            m_ReunionAAfficher = Nothing
            TabControl1.SelectedIndex = 1
        End If
        ShowDialog()
        ShowResultatsQuestionnaire = m_Return
    End Function

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so only the newly checked button
    ''' acts. It records index 0 and redraws, and RefreshResultats handles both a chosen survey and
    ''' no survey.
    ''' </summary>
    Private Sub optQuestion1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optQuestion1.CheckedChanged
        If m_SkipEvent Then
            Exit Sub
        End If
        If optQuestion1.Checked Then
            m_IndexQuestionAAfficher = 0
            If m_ReunionAAfficher Is Nothing Then
                'Cas : C'est le questionnaire qui est affiché)
                RefreshResultats()
            Else
                'Cas où c'est une réunion qui est affichée
                RefreshResultats()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as optQuestion1, for the second result question (index 1).
    ''' </summary>
    Private Sub optQuestion2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optQuestion2.CheckedChanged
        If m_SkipEvent Then
            Exit Sub
        End If
        If optQuestion2.Checked Then
            m_IndexQuestionAAfficher = 1
            If m_ReunionAAfficher Is Nothing Then
                'Cas : C'est le questionnaire qui est affiché)
                RefreshResultats()
            Else
                'Cas où c'est une réunion qui est affichée
                RefreshResultats()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as optQuestion1, for the third result question (index 2).
    ''' </summary>
    Private Sub optQuestion3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optQuestion3.CheckedChanged
        If m_SkipEvent Then
            Exit Sub
        End If
        If optQuestion3.Checked Then
            m_IndexQuestionAAfficher = 2
            If m_ReunionAAfficher Is Nothing Then
                'Cas : C'est le questionnaire qui est affiché)
                RefreshResultats()
            Else
                'Cas où c'est une réunion qui est affichée
                RefreshResultats()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Brings the list selection into line with the scrollbar value, loads the selected question
    ''' into the edit boxes and sets the buttons. Setting HSQuestions.Value here raises
    ''' ValueChanged, which saves the boxes and calls this method again, so the method is
    ''' re-entrant. This is why callers clear or move the selection before a change.
    ''' </summary>
    Private Sub RefreshButtonsOngletQuestions()
        Dim objQuestion As CQuestion

        If lstQuestions.Items.Count > 0 Then
            ' A value one past the last question, left after a deletion, steps back by one: for
            ' example, 3 questions reduced to 2 with Value 2 gives Value 1.
            If HSQuestions.Value = lstQuestions.Items.Count Then
                HSQuestions.Value = HSQuestions.Value - 1
            End If

            ' With nothing selected, the question at the scrollbar position becomes the selection.
            If lstQuestions.SelectedIndex = -1 Then
                lstQuestions.SelectedIndex = HSQuestions.Value
                objQuestion = CType(lstQuestions.SelectedItem, CQuestion)
            Else
                If lstQuestions.SelectedIndex <> HSQuestions.Value Then
                    lstQuestions.SelectedIndex = HSQuestions.Value
                End If
                objQuestion = CType(lstQuestions.SelectedItem, CQuestion)
            End If

            txtQuestion.Text = objQuestion.Texte
            txtReponses.Text = objQuestion.ToStringEdit
        End If

        ' Once a survey exists (Runned), Add and Delete are hidden, so the number of questions
        ' stays fixed; Modify stays available.
        cmdAdd.Visible = Not m_Questionnaire.Runned
        cmdAdd.Enabled = lstQuestions.Items.Count <= 5
        cmdSupprimer.Visible = Not m_Questionnaire.Runned
        cmdSupprimer.Enabled = lstQuestions.Items.Count > 0 And lstQuestions.SelectedIndex >= 0
        cmdModifier.Visible = True
        cmdModifier.Enabled = lstQuestions.Items.Count > 0 And lstQuestions.SelectedIndex >= 0
        cmdGo360.Enabled = lstQuestions.Items.Count > 0
        ' The scrollbar is shown only with two or more questions; a single position has nothing to
        ' scroll.
        HSQuestions.Visible = lstQuestions.Items.Count > 1
        txtQuestion.Enabled = lstQuestions.Items.Count > 0
        txtReponses.Enabled = lstQuestions.Items.Count > 0
        lblNbQuestions.Enabled = lstQuestions.Items.Count > 0
        ' With no selection, both boxes are emptied even if they were filled earlier, so a blank
        ' question box means there is nothing to save.
        txtQuestion.Text = CStr(IIf(lstQuestions.SelectedIndex < 0, "", txtQuestion.Text))
        txtReponses.Text = CStr(IIf(lstQuestions.SelectedIndex < 0, "", txtReponses.Text))

        ' For example, the second of 3 questions reads "Question 2 / 3", and no selection reads
        ' "Question 0 / 3".
        lblNbQuestions.Text = "Question " & CStr(lstQuestions.SelectedIndex + 1) & " / " & CStr(lstQuestions.Items.Count)
    End Sub

    ''' <summary>
    ''' A blank title is ignored here, so the stored code keeps its last value; only champsok, on
    ''' closing from the Details tab, rejects a blank title.
    ''' </summary>
    Private Sub MiseAJourDetails()
        If Trim(txtCode.Text) <> "" Then
            m_Questionnaire.Code = Trim(txtCode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Counts the non-blank lines, capped at 5, the last one included whether or not a line break
    ''' follows it: "a" CrLf "b" CrLf and "a" CrLf "b" both give 2, as ClisteChoix.FromText counts. A
    ''' line break typed in a text box under Mono is a lone Lf, and counts the same.
    ''' </summary>
    Private Function NbChoixFromText(ByVal strTexte As String) As Integer
        Dim strReponses(100) As String
        Dim i As Int32
        Dim intUbound As Int32
        Dim intNbReponses As Integer

        ' CrLf is turned into Lf first, so Windows and lone-Lf line breaks split alike. Empty and
        ' whitespace-only pieces are skipped: "a" Lf Lf "b" Lf splits into a, "", b, "" and counts
        ' 2.
        strReponses = Split(Replace(strTexte, vbCrLf, vbLf), vbLf)
        intUbound = UBound(strReponses)
        intNbReponses = 0
        For i = 0 To intUbound
            ' The cap is tested before each line is counted, so 7 non-blank lines give 5.
            If intNbReponses = 5 Then
                Exit For
            End If
            If (Trim(strReponses(i)) <> "") Then
                intNbReponses = intNbReponses + 1
            End If
        Next
        NbChoixFromText = intNbReponses
    End Function

    ''' <summary>
    ''' Writes the edit boxes back to the selected question and returns False, after a message, when
    ''' a survey already taken forbids the change; otherwise it returns True. A blank question box
    ''' deletes the selected question; text is stored along with the choices parsed from the answers
    ''' box. It ends by refreshing the tab, which can move the selection.
    ''' </summary>
    Private Function MiseAjourQuestionsReponses() As Boolean
        Dim objQuestion As CQuestion
        Dim intNbChoixAvant As Int32
        Dim intNbChoixApres As Int32
        Dim strMsg As String

        MiseAjourQuestionsReponses = True
        ' A blank question box counts as a request to delete the selected question.
        If Trim(txtQuestion.Text) = "" Then
            If m_Questionnaire.Runned Then
                'Cas : on a déjà fait une enquête.
                If lstQuestions.Items.Count > 0 Then
                    ' Deleting is refused after a survey, but with an empty list there is nothing
                    ' to delete, and the function returns True.
                    strMsg = GetTextelangue("La question ne peut pas être effacée car vous avez déjà effectué une enquête.", "TThe question cannot be erased because you have already done a survey.")
                    MsgBox(strMsg, MsgBoxStyle.Exclamation, NOM_APPLI)
                    MiseAjourQuestionsReponses = False
                    Exit Function
                End If
            Else
                'Cas : ce n'est pas le premier reset
                If Not lstQuestions.SelectedItem Is Nothing Then
                    ' If nothing is selected, the blank boxes hold nothing to save and the list is
                    ' left as it is.
                    m_Return = CRDialog.QuestionsModifiées
                    m_Questionnaire.Questions.Remove(lstQuestions.SelectedItem)
                    RecaleListe(lstQuestions, m_Questionnaire.Questions)
                    lstQuestions.DataSource = Nothing
                    ' The DataSource is cleared and set again so the list shows the collection as
                    ' it is after the removal.
                    lstQuestions.DataSource = m_Questionnaire.Questions
                    ' No selection while the boxes are still blank, so that the scrollbar's step
                    ' back in the refresh below removes no other question.
                    lstQuestions.SelectedIndex = -1
                End If
            End If
        Else
            ' A question is expected to be selected here; RefreshButtonsOngletQuestions empties
            ' the boxes whenever nothing is selected, so text in the box implies a selection.
            objQuestion = CType(lstQuestions.SelectedItem, CQuestion)
            ' The text is stored before the survey check below, so a new wording is kept even when
            ' that check then refuses the choices.
            objQuestion.Texte = txtQuestion.Text
            If m_Questionnaire.Runned Then
                'Cas : on a déjà fait une enquête.
                If lstQuestions.Items.Count > 0 Then
                    ' After a survey, the number of choices must not change. For example, a
                    ' question with 3 choices whose box now holds 4 non-blank lines is refused, so
                    ' saved answer counts still line up with the choices.
                    intNbChoixAvant = objQuestion.ListeChoix.NbChoix
                    intNbChoixApres = NbChoixFromText(txtReponses.Text)
                    If intNbChoixAvant <> intNbChoixApres Then
                        strMsg = GetTextelangue("Le nombre de réponses ne peut pas être modifié car vous avez déjà effectué une enquête.", "The number of answers cannot be changed because you have already done a survey.")
                        MsgBox(strMsg, MsgBoxStyle.Exclamation, NOM_APPLI)
                        MiseAjourQuestionsReponses = False
                        Exit Function
                    End If
                End If
            End If
            ' Any save of non-blank text marks the questionnaire as changed, even when the text is
            ' the same.
            m_Return = CRDialog.QuestionsModifiées
            ' When the answers text does not parse, the question gets a two-line placeholder list,
            ' so it is never left without choices.
            If Not objQuestion.ListeChoix.FromText(txtReponses.Text) Then
                objQuestion.ListeChoix.FromText("liste" & vbCrLf & "vide")
            End If
        End If
        RefreshButtonsOngletQuestions()
        Exit Function
    End Function

    ''' <summary>
    ''' Saves the edit boxes first and stops if that is refused. A survey built on this
    ''' questionnaire is kept only when its dialog returns NouvelleReunion.
    ''' </summary>
    Private Sub cmdGo360_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGo360.Click
        If MiseAjourQuestionsReponses() = False Then
            Exit Sub
        End If

        Dim objReunion As CReunion

        objReunion = New CReunion(m_Questionnaire)
        If objReunion.DialogNew = CRDialog.NouvelleReunion Then
            ' Marking the questionnaire as run hides Add and Delete and locks each question's
            ' choice count from now on.
            m_Questionnaire.Runned = True
            m_Questionnaire.AddReunion(objReunion)
            m_ReunionAAfficher = objReunion
            ' The flag makes cboReunions' handler ignore the combo rebinding done by the tab 2
            ' handler; the results are then drawn once with the new survey.
            m_SkipEvent = True
            RefreshGeneral()
            TabControl1.SelectedIndex = 2
            m_SkipEvent = False
            RefreshResultatsReunion()
        End If

    End Sub

    ''' <summary>
    ''' Returning to the list simply closes the form; the Closing handler does the saving and
    ''' checking.
    ''' </summary>
    Private Sub mnuQuestionnaires_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuQuestionnaires.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs on every tab change, including those made by the Show functions before ShowDialog. It
    ''' saves the pending edits of the other pages and fills the new one. It does nothing until a
    ''' questionnaire is set.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If m_Questionnaire Is Nothing Then
            Exit Sub
        End If

        Select Case TabControl1.SelectedIndex
            Case 0
                ' The result is ignored, so a refused save does not stop the tab change.
                MiseAjourQuestionsReponses()
                Me.Text = m_Questionnaire.Code
                txtCode.Text = m_Questionnaire.Code
                lblDateNew.Text = m_Questionnaire.DateNew
                lblTypeQuestionnaire.Text = m_Questionnaire.TypeQuestionnaire.Code
            Case 1
                MiseAJourDetails()
                ' Binds the questions and puts the scrollbar back on the first one, so the
                ' Questions tab always opens on question 1.
                lstQuestions.DataSource = m_Questionnaire.Questions
                HSQuestions.Minimum = 0
                ' The scrollbar range is one position per question, 0 to Count - 1, and 0 alone for
                ' an empty list, where Value = 0 would be out of range.
                HSQuestions.Maximum = Math.Max(lstQuestions.Items.Count - 1, 0)
                HSQuestions.Value = 0
                ' An empty list keeps no selection, and the refresh then empties the boxes.
                If lstQuestions.Items.Count > 0 Then
                    lstQuestions.SelectedIndex = 0
                End If
                RefreshButtonsOngletQuestions()
            Case 2
                MiseAJourDetails()
                MiseAjourQuestionsReponses()
                ' The combo is cleared and rebound so it lists the surveys as they are now.
                cboReunions.DataSource = Nothing
                cboReunions.DataSource = m_Questionnaire.Reunions
                If cboReunions.Items.Count > 0 Then
                    ' With no survey chosen, selecting index 0 raises cboReunions' handler, which
                    ' picks and draws that survey. Otherwise the chosen survey is selected and
                    ' drawn directly, as reselecting the item already shown raises no event.
                    If m_ReunionAAfficher Is Nothing Then
                        cboReunions.SelectedIndex = 0
                    Else
                        cboReunions.SelectedItem = m_ReunionAAfficher
                        RefreshResultatsReunion()
                    End If
                End If
        End Select
    End Sub

    Private Sub cboReunions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReunions.SelectedIndexChanged
        If m_SkipEvent Then
            Exit Sub
        End If
        ' A survey picked by the user becomes the one displayed.
        m_ReunionAAfficher = CType(cboReunions.SelectedItem, CReunion)
        RefreshResultatsReunion()
    End Sub

    Private Sub RefreshResultatsReunion()
        RefreshResultats()
    End Sub

    ''' <summary>
    ''' Draws the results of question m_IndexQuestionAAfficher in the displayed survey: one label
    ''' and one count per choice, and a bar per choice whose length is its share of all answers,
    ''' with histo0's width as the full scale.
    ''' </summary>
    Private Sub RefreshResultats()
        If m_ReunionAAfficher Is Nothing Then
            optQuestion3.Visible = False
            optQuestion2.Visible = False
            optQuestion1.Visible = False
            lblCommentaire.Visible = False
            lblTexte.Text = ""
            nbReponses1.Text = ""
            nbReponses2.Text = ""
            nbReponses3.Text = ""
            nbReponses4.Text = ""
            nbReponses5.Text = ""
            histo1.Width = 0
            histo2.Width = 0
            histo3.Width = 0
            histo4.Width = 0
            histo5.Width = 0
        Else
            ' Radio buttons follow the number of questions in the survey; for example, 2 questions
            ' show buttons 2 and 1 and hide button 3.
            optQuestion3.Visible = m_ReunionAAfficher.Questions.Count >= 3
            optQuestion2.Visible = m_ReunionAAfficher.Questions.Count >= 2
            optQuestion1.Visible = m_ReunionAAfficher.Questions.Count > 1
            lblCommentaire.Text = m_ReunionAAfficher.Commentaire
            lblCommentaire.Visible = True
        End If

        ' The matching radio button is checked with m_SkipEvent raised, so its handler does not
        ' call this method again.
        Select Case m_IndexQuestionAAfficher
            Case 0
                m_SkipEvent = True
                optQuestion1.Checked = True
                m_SkipEvent = False
            Case 1
                m_SkipEvent = True
                optQuestion2.Checked = True
                m_SkipEvent = False
            Case 2
                m_SkipEvent = True
                optQuestion3.Checked = True
                m_SkipEvent = False
        End Select

        If m_ReunionAAfficher Is Nothing Then
            Exit Sub
        End If
        Dim objQuestion As CQuestion
        ' The question is read from the survey's own question list, by position.
        objQuestion = CType(m_ReunionAAfficher.Questions.Item(m_IndexQuestionAAfficher), CQuestion)
        ' A missing question clears the counts and bars and stops.
        If objQuestion Is Nothing Then
            lblTexte.Text = ""
            nbReponses1.Text = ""
            nbReponses2.Text = ""
            nbReponses3.Text = ""
            nbReponses4.Text = ""
            nbReponses5.Text = ""
            histo1.Width = 0
            histo2.Width = 0
            histo3.Width = 0
            histo4.Width = 0
            histo5.Width = 0
            Exit Sub
        End If
        lblTexte.Text = objQuestion.Texte
        Dim intNbChoix As Integer
        intNbChoix = objQuestion.NbChoix
        ' Choices are numbered from 1. A label is filled and shown only for a choice the question
        ' has; for example, NbChoix 3 shows labels 1 to 3 and hides 4 and 5.
        lblReponse1.Text = CStr(IIf(intNbChoix >= 1, objQuestion.Item(1), ""))
        lblReponse1.Visible = (intNbChoix >= 1)
        lblReponse2.Text = CStr(IIf(intNbChoix >= 2, objQuestion.Item(2), ""))
        lblReponse2.Visible = (intNbChoix >= 2)
        lblReponse3.Text = CStr(IIf(intNbChoix >= 3, objQuestion.Item(3), ""))
        lblReponse3.Visible = (intNbChoix >= 3)
        lblReponse4.Text = CStr(IIf(intNbChoix >= 4, objQuestion.Item(4), ""))
        lblReponse4.Visible = (intNbChoix >= 4)
        lblReponse5.Text = CStr(IIf(intNbChoix >= 5, objQuestion.Item(5), ""))
        lblReponse5.Visible = (intNbChoix >= 5)

        ' Reponse(n) gives the number of answers for choice n, also counted from 1.
        nbReponses1.Text = CStr(objQuestion.Reponse(1))
        nbReponses1.Visible = (intNbChoix >= 1)
        nbReponses2.Text = CStr(objQuestion.Reponse(2))
        nbReponses2.Visible = (intNbChoix >= 2)
        nbReponses3.Text = CStr(objQuestion.Reponse(3))
        nbReponses3.Visible = (intNbChoix >= 3)
        nbReponses4.Text = CStr(objQuestion.Reponse(4))
        nbReponses4.Visible = (intNbChoix >= 4)
        nbReponses5.Text = CStr(objQuestion.Reponse(5))
        nbReponses5.Visible = (intNbChoix >= 5)

        Dim intTotalReponses As Integer
        ' Only existing choices are added: counts 2, 1, 1 on a 3-choice question give 4.
        intTotalReponses = CInt(IIf(intNbChoix >= 1, objQuestion.Reponse(1), 0) + _
                                IIf(intNbChoix >= 2, objQuestion.Reponse(2), 0) + _
                                IIf(intNbChoix >= 3, objQuestion.Reponse(3), 0) + _
                                IIf(intNbChoix >= 4, objQuestion.Reponse(4), 0) + _
                                IIf(intNbChoix >= 5, objQuestion.Reponse(5), 0))
        ' A total of zero would divide by zero below, so all bars are set to zero length instead.
        If intTotalReponses = 0 Then
            histo1.Width = 0
            histo2.Width = 0
            histo3.Width = 0
            histo4.Width = 0
            histo5.Width = 0
        Else
            ' Each bar is histo0.Width times its count over the total, rounded by CInt: with
            ' histo0 200 wide and counts 2, 1, 1, the bars are 100, 50 and 50.
            histo1.Width = CInt(histo0.Width * objQuestion.Reponse(1) / intTotalReponses)
            histo2.Width = CInt(histo0.Width * objQuestion.Reponse(2) / intTotalReponses)
            histo3.Width = CInt(histo0.Width * objQuestion.Reponse(3) / intTotalReponses)
            histo4.Width = CInt(histo0.Width * objQuestion.Reponse(4) / intTotalReponses)
            histo5.Width = CInt(histo0.Width * objQuestion.Reponse(5) / intTotalReponses)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected question; the button exists only before any survey has been run.
    ''' </summary>
    Private Sub cmdSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSupprimer.Click
        If lstQuestions.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim objQuestion As CQuestion

        objQuestion = CType(lstQuestions.SelectedItem, CQuestion)

        ' When the last question is deleted, the scrollbar first moves to the one before it, which
        ' selects it and shows it in the edit boxes, so a valid selection survives the rebind and
        ' the boxes no longer hold the deleted question. If it was the only question, the
        ' selection becomes -1 and the boxes are emptied, so that the scrollbar's change on the
        ' rebind writes nothing back.
        If lstQuestions.SelectedIndex = lstQuestions.Items.Count - 1 Then
            If lstQuestions.Items.Count <= 1 Then
                lstQuestions.SelectedIndex = -1
                txtQuestion.Text = ""
            Else
                ' For example, deleting the third of 3 questions moves the scrollbar to 1.
                ' ValueChanged saves the boxes into question 3 and then selects and loads question
                ' 2, before question 3 is removed.
                HSQuestions.Value = lstQuestions.Items.Count - 2
            End If
        End If

        ' Deleting a question other than the last keeps the scrollbar value, so after the rebind
        ' the question that followed takes its place: deleting the first of 3 leaves the former
        ' second selected.
        m_Questionnaire.Questions.Remove(objQuestion)
        m_Return = CRDialog.QuestionsModifiées

        RecaleListe(lstQuestions, m_Questionnaire.Questions)
        lstQuestions.DataSource = Nothing
        lstQuestions.DataSource = m_Questionnaire.Questions
        ' The scrollbar range shrinks to the new count, and the refresh brings the selection back
        ' to the scrollbar value.
        HSQuestions.Maximum = lstQuestions.Items.Count - 1
        RefreshButtonsOngletQuestions()

    End Sub

    Private Sub cmdModifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModifier.Click
        ' The boxes are saved first, but the result is ignored, so the editor still opens after a
        ' refused save.
        MiseAjourQuestionsReponses()
        If lstQuestions.SelectedIndex < 0 Then
            Exit Sub
        End If
        Dim objQuestion As CQuestion

        objQuestion = CType(lstQuestions.SelectedItem, CQuestion)

        ' The list is rebound only when the editor returns QuestionsModifiées.
        If objQuestion.DialogEdit = CRDialog.QuestionsModifiées Then
            m_Return = CRDialog.QuestionsModifiées
            lstQuestions.DataSource = Nothing
            lstQuestions.DataSource = m_Questionnaire.Questions
            HSQuestions.Maximum = lstQuestions.Items.Count - 1
            RefreshButtonsOngletQuestions()
        End If
    End Sub

    ''' <summary>
    ''' The Survey tab is enabled only once a survey has been run; this is called on opening for
    ''' editing and after a new survey.
    ''' </summary>
    Private Sub RefreshGeneral()
        TabControl1.TabPages.Item(2).Enabled = m_Questionnaire.Runned
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Saves the edit boxes before the new-question dialog, so edits in progress are kept.
        MiseAjourQuestionsReponses()

        Dim objQuestion As New CQuestion
        If objQuestion.DialogNew = CRDialog.NouvelleQuestion Then
            m_Questionnaire.AddQuestion(objQuestion)
            m_Return = CRDialog.QuestionsModifiées
            lstQuestions.DataSource = Nothing
            lstQuestions.DataSource = m_Questionnaire.Questions
            HSQuestions.Maximum = lstQuestions.Items.Count - 1
            ' Moving the scrollbar to the last position makes the refresh select the new question
            ' and load it into the boxes.
            HSQuestions.Value = HSQuestions.Maximum
            RefreshButtonsOngletQuestions()
        End If
    End Sub

    ''' <summary>
    ''' This is the main write-back path: the boxes are saved into the question still selected, and
    ''' the refresh then selects the question at the new value and loads it.
    ''' </summary>
    Private Sub HSQuestions_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HSQuestions.ValueChanged
        MiseAjourQuestionsReponses()
    End Sub

    ''' <summary>
    ''' Checks only that the title is not blank; it shows a message and returns False otherwise.
    ''' </summary>
    Private Function champsok() As Boolean
        Dim strMsg As String

        champsok = False

        'Vérif du Nom du questionnaire
        If Trim(txtCode.Text) = "" Then
            strMsg = GetTextelangue("Entrez un intitulé pour le questionnaire", "Enter a title for the questionnaire")
            MsgBox(strMsg, MsgBoxStyle.Exclamation, NOM_APPLI)
            Exit Function
        End If
        champsok = True

    End Function

    Private Sub frmQuestionnaireEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The title is validated only when closing from the Details tab. From other pages the
        ' stored code stays as last saved; from Questions the edit boxes are saved, as a page
        ' change saves them.
        If TabControl1.SelectedIndex <> 0 Then
            If TabControl1.SelectedIndex = 1 Then MiseAjourQuestionsReponses()
            Exit Sub
        End If

        ' A blank title cancels the close and leaves the user on the form.
        If Not champsok() Then
            e.Cancel = True
            Exit Sub
        End If

        ' The trimmed title is stored only when the check passes.
        m_Questionnaire.Code = Trim(txtCode.Text)
    End Sub

    Private Sub mnuReunionSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReunionSupprimer.Click
        If m_ReunionAAfficher Is Nothing Then
            Exit Sub
        End If
        Dim strMsg As String
        strMsg = GetTextelangue("L'enquête affichée va être effacée. Voulez-vous continuer ?", "The survey displayed will be erased. Would you like to continue?")
        If MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, NOM_APPLI) = MsgBoxResult.Yes Then
            ' Removes the displayed survey once the user confirms.
            m_Questionnaire.Reunions.Remove(m_ReunionAAfficher)
            ' With the last survey gone, the questionnaire is no longer run, so Add and Delete
            ' come back and choice counts may change again.
            If m_Questionnaire.Reunions.Count = 0 Then
                m_Questionnaire.Runned = False
            End If
            RecaleListe(cboReunions, m_Questionnaire.Reunions)
            cboReunions.DataSource = Nothing
            cboReunions.DataSource = m_Questionnaire.Reunions
            If cboReunions.Items.Count > 0 Then
                If m_ReunionAAfficher Is Nothing Then
                    cboReunions.SelectedIndex = 0
                Else
                    cboReunions.SelectedItem = m_ReunionAAfficher
                    RefreshResultatsReunion()
                End If
            Else
                ' With no surveys left, nothing is displayed, and the form moves to the Questions
                ' tab.
                m_ReunionAAfficher = Nothing
                TabControl1.SelectedIndex = 1
            End If
        End If
    End Sub

    Private Sub mnuQuestionnaireSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuQuestionnaireSupprimer.Click

        Dim strMsg As String
        strMsg = GetTextelangue("Attention, supprimer le questionnaire effacera les questions et les enquêtes qu'ils contient. Voulez-vous continuer ?", "Warning, deleting the questionnaire will erase the questions and surveys it contains. Continue?")
        If MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, NOM_APPLI) = MsgBoxResult.Yes Then
            ' Removes the questionnaire from the global list, and QuestionnaireASupprimer tells
            ' the caller it was deleted. The Closing handler still runs on Close.
            gobjQuestionnaires.Remove(m_Questionnaire)
            m_Return = CRDialog.QuestionnaireASupprimer
            Me.Close()
        End If

    End Sub


    'MODIFICATION 11/2003
    Private Sub Loadlanguage()

        ' Each caption is passed to GetTextelangue in French and in English; this runs from Load,
        ' during ShowDialog, after the Show function has already chosen the tab.
        Me.Text = GetTextelangue("Questionnaire", "Questionnaire")

        Me.TabControl1.TabPages.Item(0).Text = GetTextelangue("Détails", "Details")
        Me.TabControl1.TabPages.Item(1).Text = GetTextelangue("Questions", "Questions")
        Me.TabControl1.TabPages.Item(2).Text = GetTextelangue("Enquête", "Survey")

        '****************************************

        Me.mnuQuestionnaires.Text = GetTextelangue("Retour à la liste des questionnaires", "Return to the list of questionnaires")
        Me.mnuQuestionnaireSupprimer.Text = GetTextelangue("Supprimer ce questionnaire", "Delete this questionnaire")
        Me.mnuReunionSupprimer.Text = GetTextelangue("Supprimer cette enquête", "Delete this survey")

        '****************************************

        ' ONGLET Détails
        Me.lblDetailName.Text = GetTextelangue("Intitulé du questionnaire", "Title of the questionnaire:")
        Me.lblDetailCreatedDate.Text = GetTextelangue("Créé le:", "Created on the:")
        Me.lblDetailType.Text = GetTextelangue("Type:", "Type:")

        '****************************************

        ' ONGLET Questions
        Me.lblQuestionsAnswers.Text = GetTextelangue("Réponses:", "Answers:")
        Me.cmdSupprimer.Text = GetTextelangue("Supprimer", "Delete")
        Me.cmdModifier.Text = GetTextelangue("Modifier", "Change")
        Me.cmdAdd.Text = GetTextelangue("Nouvelle question", "New question")
        Me.cmdGo360.Text = GetTextelangue("Lancer une enquête", "Start the survey")

        '****************************************

        ' ONGLET Résultats
        Me.lblResultatsQuestions.Text = GetTextelangue("Questions:", "Questions:")

    End Sub

    ''' <summary>
    ''' Load only sets the captions; the data is filled by the tab change made before ShowDialog.
    ''' </summary>
    Private Sub frmQuestionnaireEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Loadlanguage()

    End Sub
End Class
