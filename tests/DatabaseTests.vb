<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The database file: SaveQuestionnaires then LoadQuestionnaires, as Main and the exit save join them.
Public Class DatabaseTests
    ''' <summary>
    ''' Builds the list with Add, so the answers stay in the order given.
    ''' </summary>
    Private Shared Function Liste(ByVal ParamArray astrChoix() As String) As ClisteChoix
        Liste = New ClisteChoix
        For Each strChoix As String In astrChoix
            Liste.Add(strChoix)
        Next
    End Function

    <Fact>
    Public Sub SavedQuestionnairesComeBackWithTheirMeetingsAndTallies()
        gstrLangue = "english"
        Dim objType As New CTypeQuestionnaire("Simple meeting")
        Dim objDraft As New CQuestionnaire("Draft", objType, "")
        objDraft.AddQuestion(New CQuestion("Useful?", Liste("Yes", "No")))
        Dim objBoard As New CQuestionnaire("Board", objType, "")
        objBoard.AddQuestion(New CQuestion("Heard?", Liste("Yes", "Mostly", "No")))
        objBoard.AddQuestion(New CQuestion("Quality?", Liste("+ +", "+", "=", "-", "- -")))
        Dim objReunion As New CReunion(objBoard)
        ' The comment holds <, & and quotes, so it checks that the saved XML escapes them and
        ' reads them back unchanged.
        objReunion.Commentaire = "Monday <review> & ""notes"""
        ' Question one gets two votes for answer 2 and question two one vote for answer 5; these
        ' are the tallies read back at the end.
        CType(objReunion.Questions(0), CQuestion).AddReponse(2)
        CType(objReunion.Questions(0), CQuestion).AddReponse(2)
        CType(objReunion.Questions(1), CQuestion).AddReponse(5)
        objBoard.AddReunion(objReunion)
        objBoard.Runned = True
        ' The questionnaire list is shared by all tests, so it is cleared before being filled.
        gobjQuestionnaires.Clear()
        gobjQuestionnaires.Add(objDraft)
        gobjQuestionnaires.Add(objBoard)
        ' GetTempFileName creates an empty file, which SaveQuestionnaires then fills.
        gstrFichierDatabase = IO.Path.GetTempFileName()

        SaveQuestionnaires()
        ' Emptied so that whatever LoadQuestionnaires yields comes from the file alone.
        gobjQuestionnaires.Clear()
        LoadQuestionnaires()

        Assert.Equal(2, gobjQuestionnaires.Count)
        Dim objDraftLu As CQuestionnaire = gobjQuestionnaires(0)
        Assert.False(objDraftLu.Runned)
        Assert.Equal("Simple meeting", objDraftLu.TypeQuestionnaire.Code)
        Assert.Equal("Useful?" & vbCrLf & "Yes" & vbCrLf & "No" & vbCrLf, objDraftLu.Questions(0).ToString() & vbCrLf & objDraftLu.Questions(0).ToStringEdit())
        Dim objBoardLu As CQuestionnaire = gobjQuestionnaires(1)
        Assert.True(objBoardLu.Runned)
        Assert.Equal(2, objBoardLu.Questions.Count)
        Dim objReunionLue As CReunion = objBoardLu.Reunions(0)
        Assert.Equal(objReunion.Commentaire, objReunionLue.Commentaire)
        Dim objQuestion1 As CQuestion = objReunionLue.Questions(0)
        Dim objQuestion2 As CQuestion = objReunionLue.Questions(1)
        Assert.Equal("Heard?", objQuestion1.Texte)
        ' Answers 1 and 3 of the first question were never chosen; answer 2 was chosen twice.
        Assert.Equal(New Integer() {0, 2, 0}, {objQuestion1.Reponse(1), objQuestion1.Reponse(2), objQuestion1.Reponse(3)})
        Assert.Equal("- -", objQuestion2(5))
        Assert.Equal(1, objQuestion2.Reponse(5))
        IO.File.Delete(gstrFichierDatabase)
    End Sub

    <Fact>
    Public Sub AMissingFileKeepsTheQuestionnairesInMemory()
        gobjQuestionnaires.Clear()
        gobjQuestionnaires.Add(New CQuestionnaire("Kept", New CTypeQuestionnaire("t"), ""))
        ' A new Guid in the temp folder names a file that does not exist.
        gstrFichierDatabase = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")

        LoadQuestionnaires()

        ' The one questionnaire already in memory is still there after loading from a missing
        ' file.
        Assert.Equal(1, gobjQuestionnaires.Count)
    End Sub
End Class
