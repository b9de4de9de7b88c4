' The main window's list shows each questionnaire's state through its ToString.
Public Class QuestionnaireTests
    ''' <summary>
    ''' The state reads in preparation until Runned is set. From then on it gives the number of
    ''' meetings, with surveys plural past one.
    ''' </summary>
    <Fact>
    Public Sub TheStateIsInPreparationThenTheNumberOfSurveys()
        gstrLangue = "english"
        Dim objQuestionnaire As New CQuestionnaire("Board", New CTypeQuestionnaire("t"), "")
        Assert.Equal("Board (in preparation)", objQuestionnaire.ToString())
        objQuestionnaire.AddReunion(New CReunion(objQuestionnaire))
        objQuestionnaire.Runned = True
        Assert.Equal("Board (1 survey)", objQuestionnaire.ToString())
        objQuestionnaire.AddReunion(New CReunion(objQuestionnaire))
        Assert.Equal("Board (2 surveys)", objQuestionnaire.ToString())
    End Sub
End Class

' The windows that make and edit a questionnaire, shown as the program shows them (under X).
Public Class QuestionnaireWindowTests
    ''' <summary>
    ''' Each question is a Clone, so no two share an answer list and all counts start at zero.
    ''' Called with no text, it gives a questionnaire with no questions.
    ''' </summary>
    Private Shared Function Questionnaire(ByVal ParamArray astrTextes() As String) As CQuestionnaire
        Dim objListe As New ClisteChoix
        objListe.FromText("Yes" & vbCrLf & "No")
        Questionnaire = New CQuestionnaire("Draft", New CTypeQuestionnaire("t"), "")
        For Each strTexte As String In astrTextes
            Questionnaire.AddQuestion(New CQuestion(strTexte, objListe).Clone)
        Next
    End Function

    ''' <summary>
    ''' Joins the texts with a semicolon after each, giving Q1;Q2; for a quick compare.
    ''' </summary>
    Private Shared Function Textes(ByVal objQuestions As ArrayList) As String
        Textes = ""
        For Each objQuestion As CQuestion In objQuestions
            Textes &= objQuestion.Texte & ";"
        Next
    End Function

    <Fact>
    Public Sub TheEditWindowKeepsTheOtherQuestionsOnADeleteAndTheTypedTextOnClose()
        gstrLangue = "english"
        Dim objQuestionnaire As CQuestionnaire = Questionnaire("Q1", "Q2", "Q3")
        Dim strApresSuppression As String = Nothing
        Dim frm As New frmQuestionnaireEdit
        AddHandler frm.Shown, Sub(s, e)
                                  ' The scroll value counts from 0, so 2 is Q3, the one the delete
                                  ' removes. That leaves Q1;Q2.
                                  frm.HSQuestions.Value = 2
                                  frm.cmdSupprimer.PerformClick()
                                  strApresSuppression = Textes(objQuestionnaire.Questions)
                                  ' The text typed into the question now shown, Q2, is stored when
                                  ' the window goes back to the list.
                                  frm.txtQuestion.Text = "Q2 edited"
                                  frm.mnuQuestionnaires.PerformClick()
                              End Sub

        Assert.Equal(CInt(CRDialog.QuestionsModifiées), frm.ShowEdit(objQuestionnaire))
        Assert.Equal("Q1;Q2;", strApresSuppression)
        Assert.Equal("Q1;Q2 edited;", Textes(objQuestionnaire.Questions))
    End Sub

    <Fact>
    Public Sub AQuestionnaireWithoutQuestionsOpensInTheEditWindow()
        gstrLangue = "english"
        Dim frm As New frmQuestionnaireEdit
        ' With no questions, going straight back to the list returns Annuler.
        AddHandler frm.Shown, Sub(s, e) frm.mnuQuestionnaires.PerformClick()

        Assert.Equal(CInt(CRDialog.Annuler), frm.ShowEdit(Questionnaire()))
    End Sub

    <Fact>
    Public Sub TheNewQuestionnaireWindowTakesTheBlankTypeAndKeepsAnEditedOnesTypeAndQuestions()
        gstrLangue = "english"
        gobjListesChoix.Clear()
        gobjTypeQuestionnaires.Clear()
        LoadTypeQuestionnairesEnglish()
        Dim frmNouveau As New frmQuestionnaireNew
        Dim strVierge As String = Nothing
        AddHandler frmNouveau.Shown, Sub(s, e)
                                         ' The last type is the blank questionnaire, and its
                                         ' question count label is hidden.
                                         frmNouveau.cboTypesQuestionnaires.SelectedIndex = gobjTypeQuestionnaires.Count - 1
                                         strVierge = frmNouveau.cboTypesQuestionnaires.Text & " " & frmNouveau.lblNbQuestions.Visible
                                         frmNouveau.cmdCancel.PerformClick()
                                     End Sub
        ' A cancelled new-questionnaire window returns Annuler.
        Assert.Equal(CInt(CRDialog.Annuler), frmNouveau.ShowNew(New CQuestionnaire))
        Assert.Equal("Blank questionnaire False", strVierge)

        ' This is the third English type, with seven questions; the questionnaire takes only its
        ' first two.
        Dim objType As CTypeQuestionnaire = gobjTypeQuestionnaires(2)
        Dim objQuestionnaire As New CQuestionnaire("Team", objType, "")
        objQuestionnaire.AddQuestion(CType(objType.Questions(0), CQuestion).Clone)
        objQuestionnaire.AddQuestion(CType(objType.Questions(1), CQuestion).Clone)
        Dim frm As New frmQuestionnaireNew
        AddHandler frm.Shown, Sub(s, e) frm.cmdOk.PerformClick()

        ' OK in edit mode returns NouveauQuestionnaire. It keeps the very same type object and the
        ' two questions, not the type's seven.
        Assert.Equal(CInt(CRDialog.NouveauQuestionnaire), frm.ShowEdit(objQuestionnaire))
        Assert.Same(objType, objQuestionnaire.TypeQuestionnaire)
        Assert.Equal(2, objQuestionnaire.Questions.Count)
    End Sub

    <Fact>
    Public Sub TheSelectionWindowOpensEmptyAndABlankedLastQuestionGoesAlone()
        gstrLangue = "english"
        Dim frmVide As New frmQuestionnaireQuestions
        Dim objVide As New ArrayList
        AddHandler frmVide.Shown, Sub(s, e) frmVide.cmdOk.PerformClick()
        ' OK on an empty list adds nothing.
        frmVide.ShowEdit(objVide, "Team")
        Assert.Empty(objVide)

        Dim objQuestions As ArrayList = Questionnaire("Q1", "Q2").Questions
        Dim strApresEffacement As String = Nothing
        Dim frm As New frmQuestionnaireQuestions
        AddHandler frm.Shown, Sub(s, e)
                                  ' Value 1 shows Q2. Blanking its text and moving the focus away
                                  ' removes it from the list, leaving Q1 alone.
                                  frm.HSQuestions.Value = 1
                                  frm.txtQuestion.Focus()
                                  frm.txtQuestion.Text = ""
                                  frm.txtReponses.Focus()
                                  strApresEffacement = Textes(objQuestions)
                                  ' Delete then removes Q1, the one left, and OK returns
                                  ' QuestionsModifiées with no questions.
                                  frm.cmdSupprimer.PerformClick()
                                  frm.cmdOk.PerformClick()
                              End Sub
        Assert.Equal(CInt(CRDialog.QuestionsModifiées), frm.ShowEdit(objQuestions, "Team"))
        Assert.Equal("Q1;", strApresEffacement)
        Assert.Equal(0, objQuestions.Count)
    End Sub
End Class
