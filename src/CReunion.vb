''' <summary>
''' Represents one meeting where a questionnaire is administered. The constructor takes each of the
''' questionnaire's questions through Clone and shares its type. Run360 runs CSondage passes until
''' one reports finished, then feeds every collected answer into these questions. Save and Load keep
''' only the display date, the comment and the questions, under a Meeting element.
''' </summary>
Public Class CReunion
    Private m_Questionnaire As CQuestionnaire
    Private m_TypeQuestionnaire As CTypeQuestionnaire
    Private m_DateAff As String
    Private m_Questions As New ArrayList
    ''' <summary>
    ''' Holds one CSondage per pass of the latest Run360; the list is cleared at each start and
    ''' never saved.
    ''' </summary>
    Private m_Sondages As New ArrayList
    ''' <summary>
    ''' Becomes True only after Run360 has gathered all answers; Save does not write it and Load
    ''' does not restore it.
    ''' </summary>
    Private m_Runned As Boolean
    Private m_Commentaire As String

#Region "construteur"
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal Questionnaire As CQuestionnaire)
        MyBase.New()
        Dim objQuestion As CQuestion
        Dim objQuestionQuestionnaire As CQuestion

        m_Questionnaire = Questionnaire
        ' Questionnaire must not be Nothing. This meeting keeps its own list, filled with what
        ' each question's Clone returns.
        For Each objQuestionQuestionnaire In m_Questionnaire.Questions
            objQuestion = objQuestionQuestionnaire.Clone
            m_Questions.Add(objQuestion)
        Next
        m_TypeQuestionnaire = Questionnaire.TypeQuestionnaire
        m_DateAff = Now
    End Sub
#End Region

#Region "proprietés"
    ReadOnly Property Questionnaire() As CQuestionnaire
        Get
            Questionnaire = m_Questionnaire
        End Get
    End Property
    ReadOnly Property TypeQuestionnaire() As CTypeQuestionnaire
        Get
            TypeQuestionnaire = m_TypeQuestionnaire
        End Get
    End Property
    ReadOnly Property DateAff() As String
        Get
            DateAff = m_DateAff
        End Get
    End Property
    Overrides Function ToString() As String
        ToString = Format(m_DateAff, "Short Date") & " " & Format(m_DateAff, "Short Time")
    End Function
    ReadOnly Property Runned() As Boolean
        Get
            Runned = m_Runned
        End Get
    End Property

    Property Commentaire() As String
        Get
            Commentaire = m_Commentaire
        End Get
        Set(ByVal Commentaire As String)
            m_Commentaire = Commentaire
        End Set
    End Property
#End Region

#Region "Propriétés d'affectation de la collection de question"
    ReadOnly Property Questions() As ArrayList
        Get
            Questions = m_Questions
        End Get
    End Property
#End Region

#Region "méthodes"
    Public Function DialogNew() As Integer
        Dim objFrmReunionNew As New frmReunionNew
        DialogNew = objFrmReunionNew.DialogNew(Me)
    End Function

    Public Function Run360() As Boolean
        Dim objReponse As CReponse
        Dim i As Integer
        Dim bFinished As Boolean
        Dim objQuestion As CQuestion
        Dim objSondage As CSondage
        Dim strMsg As String

        Run360 = False
        strMsg = GetTextelangue("Démarrage de l'enquête ?", "Start the survey?")
        ' Answering No returns False and leaves earlier results and state untouched.
        If MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, NOM_APPLI) = MsgBoxResult.No Then Exit Function
        m_Runned = False
        m_Sondages.Clear()
        ' Answer slots 1 to 3 of every question are reset and earlier passes discarded, so two
        ' runs never mix.
        For Each objQuestion In m_Questions
            'Suppression des réponses
            objQuestion.RAZReponse(1)
            objQuestion.RAZReponse(2)
            objQuestion.RAZReponse(3)
        Next
        ' Always runs at least one pass; each pass asks every question, and its Run result decides
        ' whether another pass follows.
        Do
            'lancement d'un sondage
            objSondage = New CSondage(Me)
            bFinished = objSondage.Run

            m_Sondages.Add(objSondage)
        Loop Until bFinished

        ' Answers pair with questions by position, which holds because CSondage.Run adds one
        ' answer per question in list order. Example: 2 passes over 3 questions make 2 AddReponse
        ' calls per question.
        For Each objSondage In m_Sondages
            i = 0
            For Each objReponse In objSondage.Reponses
                objQuestion = CType(m_Questions.Item(i), CQuestion)
                objQuestion.AddReponse(CInt(objReponse.Value))
                i = i + 1
            Next
        Next
        m_Runned = True
        Run360 = True
    End Function

#End Region

#Region "Lecture-ecriture"


    ''' <summary>
    ''' Unlike the questionnaire's version, this empties the existing list in place and skips
    ''' non-question nodes instead of stopping at them. It still returns True when no questions
    ''' element follows.
    ''' </summary>
    Public Function loadquestions(ByRef xtr As System.Xml.XmlTextReader) As Boolean
        Dim objQuestion As CQuestion
        loadquestions = False
        xtr.MoveToContent()
        xtr.Read() 'Quesions
        If (xtr.NodeType = Xml.XmlNodeType.Element And LCase(xtr.Name) = "questions") Then
            m_Questions.Clear()
            xtr.MoveToContent()
            While xtr.Read()
                If xtr.NodeType = Xml.XmlNodeType.EndElement And LCase(xtr.Name) = "questions" Then Exit While
                If (xtr.NodeType = Xml.XmlNodeType.Element And LCase(xtr.Name) = "question") Then
                    objQuestion = New CQuestion
                    If objQuestion.Load(xtr) Then
                        m_Questions.Add(objQuestion)
                    End If
                End If
            End While
        End If
        loadquestions = True
    End Function

    ''' <summary>
    ''' Needs the reader on the Meeting element and fails when it has no attributes. Questionnaire,
    ''' TypeQuestionnaire and Runned are not restored by a load.
    ''' </summary>
    Public Function Load(ByRef xtr As System.Xml.XmlTextReader) As Boolean
        Dim i As Integer
        Dim strAttribute As String
        Dim n_questions As Integer

        Load = False
        If xtr.AttributeCount = 0 Then Exit Function
        For i = 0 To xtr.AttributeCount - 1
            xtr.MoveToAttribute(i)
            strAttribute = xtr.Name
            Select Case strAttribute
                Case "dateaff"
                    m_DateAff = xtr.Value
                Case "comment"
                    m_Commentaire = xtr.Value
                Case "n_questions"
                    n_questions = Convert.ToInt32(xtr.Value)
            End Select
        Next
        If n_questions > 0 Then
            If Not loadquestions(xtr) Then Exit Function
        End If
        Load = True
    End Function

    Private Function SaveQuestions(ByRef xtw As System.Xml.XmlTextWriter)
        Dim objQuestion As CQuestion
        If m_Questions.Count > 0 Then
            xtw.WriteStartElement("Questions")
            For Each objQuestion In m_Questions
                objQuestion.Save(xtw)
            Next
            xtw.WriteEndElement()
        End If
    End Function

    ''' <summary>
    ''' The comment and the date must be set first, since ToString on Nothing throws; the
    ''' constructor sets no comment.
    ''' </summary>
    Public Function Save(ByRef xtw As System.Xml.XmlTextWriter)
        xtw.WriteStartElement("Meeting")
        xtw.WriteAttributeString("dateaff", m_DateAff.ToString)
        xtw.WriteAttributeString("comment", m_Commentaire.ToString)
        xtw.WriteAttributeString("n_questions", m_Questions.Count.ToString)
        SaveQuestions(xtw)
        xtw.WriteEndElement()
    End Function

#End Region

End Class
