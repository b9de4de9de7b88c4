' The main window's list shows each questionnaire's state through its ToString.
Public Class QuestionnaireTests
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
