' Answer lists and tallies, which the question editor, the survey and the results screens rest on.
Public Class QuestionTests
    ''' <summary>
    ''' In the second case a leading and a trailing line feed and a line of spaces are all skipped,
    ''' leaving a to e. In both cases b is second.
    ''' </summary>
    <Theory>
    <InlineData("a" & vbCrLf & "b", 2)>
    <InlineData(vbLf & "a" & vbLf & "  " & vbLf & "b" & vbLf & "c" & vbLf & "d" & vbLf & "e" & vbLf, 5)>
    Public Sub FromTextTakesTwoToFiveNonBlankLines(ByVal strTexte As String, ByVal intNbChoix As Integer)
        Dim objListe As New ClisteChoix
        Assert.True(objListe.FromText(strTexte))
        Assert.Equal(intNbChoix, objListe.NbChoix)
        Assert.Equal("b", objListe(2))
    End Sub

    ''' <summary>
    ''' One line (the trailing CrLf leaves only an empty one after it) and six lines are both
    ''' outside 2 to 5.
    ''' </summary>
    <Theory>
    <InlineData("only one" & vbCrLf)>
    <InlineData("1" & vbCrLf & "2" & vbCrLf & "3" & vbCrLf & "4" & vbCrLf & "5" & vbCrLf & "6")>
    Public Sub FromTextRefusesOtherCountsAndKeepsTheList(ByVal strTexte As String)
        Dim objListe As New ClisteChoix
        objListe.Add("Yes")
        objListe.Add("No")
        Assert.False(objListe.FromText(strTexte))
        Assert.Equal("Yes" & vbCrLf & "No" & vbCrLf, objListe.ToStringEdit())
    End Sub

    <Fact>
    Public Sub TalliesCountPerAnswerAndItemIsBlankPastTheLast()
        Dim objListe As New ClisteChoix
        objListe.FromText("Yes" & vbCrLf & "No")
        Dim objQuestion As New CQuestion("Useful?", objListe)
        objQuestion.AddReponse(2)
        objQuestion.AddReponse(2)
        objQuestion.AddReponse(1)
        ' Slot 0, the no-choice count, leaves answers 1 to 5 untouched.
        objQuestion.AddReponse(0)
        ' No has two votes and Yes one. Answer 5 reads 0 even though the list has only two
        ' answers.
        Assert.Equal(New Integer() {1, 2, 0}, {objQuestion.Reponse(1), objQuestion.Reponse(2), objQuestion.Reponse(5)})
        ' Only slot 2 is zeroed.
        objQuestion.RAZReponse(2)
        Assert.Equal(0, objQuestion.Reponse(2))
        Assert.Equal("No", objQuestion(2))
        ' Past the last answer the text is empty rather than an error.
        Assert.Equal("", objQuestion(3))
    End Sub

    <Fact>
    Public Sub AMeetingsQuestionsAreCopiesThatDoNotShareTheirAnswers()
        Dim objListe As New ClisteChoix
        objListe.FromText("Yes" & vbCrLf & "No")
        Dim objQuestionnaire As New CQuestionnaire("Board", New CTypeQuestionnaire("t"), "")
        objQuestionnaire.AddQuestion(New CQuestion("Useful?", objListe))
        ' The meeting's questions are made from the questionnaire's; the asserts below show they
        ' hold their own lists and counts.
        Dim objReunion As New CReunion(objQuestionnaire)
        Dim objCopie As CQuestion = objReunion.Questions(0)
        ' The copy gets three new answers and a vote; the original keeps two answers and a zero
        ' count.
        objCopie.ListeChoix.FromText("A" & vbCrLf & "B" & vbCrLf & "C")
        objCopie.AddReponse(1)
        Assert.Equal(2, objListe.NbChoix)
        Assert.Equal(0, CType(objQuestionnaire.Questions(0), CQuestion).Reponse(1))
    End Sub
End Class

' The question editor freezes a question's answer count once a survey has run; it counts the
' edited answers as FromText will store them.
Public Class AnswerCountTests
    ''' <summary>
    ''' Unlike FromText, the editor caps the count instead of refusing it, so six lines give 5.
    ''' Blank lines are skipped, as the second case shows by giving 3.
    ''' </summary>
    <Theory>
    <InlineData("Yes" & vbLf & "Partly" & vbLf & "No" & vbLf & "Maybe", 4)>
    <InlineData("Yes" & vbCrLf & "Partly" & vbCrLf & vbCrLf & "No" & vbCrLf, 3)>
    <InlineData("1" & vbLf & "2" & vbLf & "3" & vbLf & "4" & vbLf & "5" & vbLf & "6", 5)>
    Public Sub TheEditorCountsEveryNonBlankLineUpToFive(ByVal strTexte As String, ByVal intNbChoix As Integer)
        ' GetUninitializedObject makes the form without running its constructor, so no controls
        ' exist. NbChoixFromText is private and is reached by reflection.
        Dim frmEdit As Object = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(frmQuestionnaireEdit))
        Dim objMethode = GetType(frmQuestionnaireEdit).GetMethod("NbChoixFromText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.Equal(intNbChoix, objMethode.Invoke(frmEdit, New Object() {strTexte}))
    End Sub
End Class

' The question editor (frmQuestion), shown as the program shows it; a Timer answers its message.
Public Class QuestionEditorTests
    <Fact>
    Public Sub ACancelAfterARefusedAnswerCountKeepsTheQuestionAsItWas()
        gstrLangue = "english"
        Dim objListe As New ClisteChoix
        objListe.FromText("Yes" & vbCrLf & "No")
        Dim objQuestion As New CQuestion("Useful?", objListe)
        Dim frm As New frmQuestion
        ' Every 200 ms the timer closes the first open form that is not the editor, which is the
        ' message shown when the count is refused. It stops itself so it acts only once.
        Dim tmrMessage As New System.Windows.Forms.Timer
        tmrMessage.Interval = 200
        AddHandler tmrMessage.Tick, Sub(s, e)
                                        For Each frmOuverte As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                                            If Not frmOuverte Is frm Then tmrMessage.Stop() : frmOuverte.Close() : Exit For
                                        Next
                                    End Sub
        AddHandler frm.Shown, Sub(s, e)
                                  frm.txtTexte.Text = "Useful today?"
                                  ' A single line of answers, which FromText refuses.
                                  frm.txtReponses.Text = "Only one"
                                  tmrMessage.Start()
                                  ' OK shows the message and waits until the timer closes it;
                                  ' Cancel then ends the dialog.
                                  frm.cmdOk.PerformClick()
                                  frm.cmdCancel.PerformClick()
                              End Sub

        Assert.Equal(CInt(CRDialog.Annuler), frm.ShowEdit(objQuestion))
        ' Neither the typed text nor the refused answers reached the question.
        Assert.Equal("Useful?", objQuestion.Texte)
        Assert.Equal(2, objQuestion.NbChoix)
    End Sub
End Class
