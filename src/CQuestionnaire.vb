''' <summary>
''' Models a questionnaire with a code, a type, a creation date kept as text, a list of questions
''' and a list of meetings (CReunion), plus a flag that switches ToString between a preparation
''' label and a meeting count. The Dialog methods pass this instance to forms that do the
''' interactive work. Save writes a Questionnary element whose attributes include the meeting and
''' question counts, followed by Meetings, QuestionnaryType and Questions children in that order.
''' Load expects the reader on that element, reads the children in the same order, and uses the
''' counts to know which lists are present.
''' </summary>
Public Class CQuestionnaire
    Private m_Code As String
    ''' <summary>
    ''' AddReunion and callers of Reunions append to this list in place; loadreunions replaces it
    ''' with a new list.
    ''' </summary>
    Private m_Reunions As New ArrayList
    Private m_TypeQuestionnaire As CTypeQuestionnaire
    Private m_DateNew As String
    ''' <summary>
    ''' SetQuestions and loadquestions replace this list; AddQuestion and callers of Questions
    ''' change it in place.
    ''' </summary>
    Private m_Questions As New ArrayList
    Private m_Runned As Boolean

#Region "connstructeurs"
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal Code As String, ByVal TypeQuestionnaire As CTypeQuestionnaire, ByVal strDateNew As String)
        MyBase.New()
        m_Code = Code
        m_TypeQuestionnaire = TypeQuestionnaire
        ' An empty string means the questionnaire was created now, so the current date and time is
        ' converted to text and stored.
        If strDateNew = "" Then
            m_DateNew = Now
        Else
            m_DateNew = strDateNew
        End If
    End Sub
#End Region

#Region "Propriétés"
    Property Code() As String
        Get
            Code = m_Code
        End Get
        Set(ByVal Value As String)
            m_Code = Value
        End Set
    End Property
    Property Runned() As Boolean
        Get
            Runned = m_Runned
        End Get
        Set(ByVal Value As Boolean)
            m_Runned = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live list, so changes made through it show up in what Save writes.
    ''' </summary>
    ReadOnly Property Reunions() As ArrayList
        Get
            Reunions = m_Reunions
        End Get
    End Property
    Property TypeQuestionnaire() As CTypeQuestionnaire
        Get
            TypeQuestionnaire = m_TypeQuestionnaire
        End Get
        Set(ByVal Value As CTypeQuestionnaire)
            m_TypeQuestionnaire = Value
        End Set
    End Property
    Property DateNew() As String
        Get
            DateNew = m_DateNew
        End Get
        Set(ByVal Value As String)
            m_DateNew = Value
        End Set
    End Property
#End Region

#Region "OverridesToString"
    Overrides Function ToString() As String
        ' Example: code "Q1" not yet run gives "Q1 (" plus the preparation wording plus ")". Once
        ' run with 3 meetings it gives "Q1 (3 " plus the plural wording. With 0 or 1 meeting the
        ' singular wording is used, because only Count > 1 picks the plural.
        ToString = m_Code
        If Not m_Runned Then
            ToString = ToString & " (" & GetTextelangue("en préparation", "in preparation") & ")"
        Else
            ToString = ToString & (" (" & m_Reunions.Count & " " & IIf(m_Reunions.Count > 1, GetTextelangue("enquêtes", "surveys"), GetTextelangue("enquête", "survey")) & ")")
        End If
    End Function
#End Region

#Region "Design d une questions"
    Public Sub AddQuestion(ByVal objQuestion As CQuestion)
        m_Questions.Add(objQuestion)
    End Sub
    Public Sub SetQuestions(ByVal Questions As ArrayList)
        ' ArrayList.Clone is shallow: the list is new, so later adds or removes on the caller's
        ' list don't reach this one, but the CQuestion objects are shared.
        m_Questions = Questions.Clone
    End Sub
    ReadOnly Property Questions() As ArrayList
        Get
            Questions = m_Questions
        End Get
    End Property
    Public Function DialogNew() As Integer
        Dim frmQuestionnaireNew As New frmQuestionnaireNew
        DialogNew = frmQuestionnaireNew.ShowNew(Me)
    End Function
#End Region

#Region "Modifications ultérieures d'un questionnaire"
    Public Function DialogEdit() As Integer
        Dim objfrmQuestionnaire As New frmQuestionnaireEdit
        DialogEdit = objfrmQuestionnaire.ShowEdit(Me)
    End Function
#End Region

#Region "Résultats global d une enquête"
    Public Function DialogResultats() As Integer
        Dim objfrmQuestionnaire As New frmQuestionnaireEdit
        DialogResultats = objfrmQuestionnaire.ShowResultatsQuestionnaire(Me)
    End Function
#End Region

#Region "Résultats global d une enquête par réunion"
    Public Sub DialogResultatsReunion(ByVal objReunion As CReunion)
        Dim objfrmQuestionnaire As New frmQuestionnaireEdit
        objfrmQuestionnaire.ShowResultatsReunion(Me, objReunion)
    End Sub
#End Region

#Region "enreigstrement"
    Public Sub AddReunion(ByVal objReunion As CReunion)
        m_Reunions.Add(objReunion)
    End Sub

    Private Function SaveReunions(ByRef xtw As System.Xml.XmlTextWriter)
        Dim objreunion As CReunion
        ' An empty list writes no Meetings element, so Load relies on the n_meetings attribute
        ' rather than on finding the element.
        If m_Reunions.Count > 0 Then
            xtw.WriteStartElement("Meetings")
            For Each objreunion In m_Reunions
                objreunion.Save(xtw)
            Next
            xtw.WriteEndElement()
        End If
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

#End Region

#Region "lecture"
    ''' <summary>
    ''' Moves one node forward and continues only if that node is a questions element, compared
    ''' case-insensitively. Otherwise the list is kept, although the reader has still advanced.
    ''' Returns True in every case.
    ''' </summary>
    Public Function loadquestions(ByRef xtr As System.Xml.XmlTextReader) As Boolean
        Dim objQuestion As CQuestion
        loadquestions = False
        xtr.MoveToContent()

        xtr.Read() 'Quesions
        If (xtr.NodeType = Xml.XmlNodeType.Element And LCase(xtr.Name) = "questions") Then
            m_Questions = New ArrayList
            xtr.MoveToContent()
            ' Each node read after the start tag is offered to a new CQuestion, which is kept only
            ' when its Load returns True. The loop stops at the closing questions tag or at any
            ' element not named question.
            While xtr.Read()
                If xtr.NodeType = Xml.XmlNodeType.Element And Not LCase(xtr.Name) = "question" Then Exit While
                If xtr.NodeType = Xml.XmlNodeType.EndElement And LCase(xtr.Name) = "questions" Then Exit While
                objQuestion = New CQuestion
                If objQuestion.Load(xtr) Then
                    m_Questions.Add(objQuestion)
                End If
            End While
        End If
        loadquestions = True
    End Function

    Public Function loadreunions(ByRef xtr As System.Xml.XmlTextReader) As Boolean
        Dim objReunion As CReunion
        loadreunions = False
        xtr.MoveToContent()

        xtr.Read() 'Meetings
        If (xtr.NodeType = Xml.XmlNodeType.Element And LCase(xtr.Name) = "meetings") Then
            m_Reunions = New ArrayList
            xtr.MoveToContent()
            While xtr.Read()
                If xtr.NodeType = Xml.XmlNodeType.Element And Not LCase(xtr.Name) = "meeting" Then Exit While
                If xtr.NodeType = Xml.XmlNodeType.EndElement And LCase(xtr.Name) = "meetings" Then Exit While
                objReunion = New CReunion
                If objReunion.Load(xtr) Then
                    m_Reunions.Add(objReunion)
                End If
            End While
        End If
        loadreunions = True
    End Function

    ''' <summary>
    ''' Attributes are matched by exact, case-sensitive names, and unknown ones are ignored. An
    ''' element with no attributes fails at once, and a type that fails to load also makes this
    ''' return False.
    ''' </summary>
    Public Function Load(ByRef xtr As System.Xml.XmlTextReader) As Boolean
        Dim i As Integer
        Dim strAttribute As String
        Dim n_meetings As Integer
        Dim n_questions As Integer

        Load = False

        If xtr.AttributeCount = 0 Then Exit Function

        n_meetings = 0
        n_questions = 0

        For i = 0 To xtr.AttributeCount - 1
            xtr.MoveToAttribute(i)
            strAttribute = xtr.Name
            Select Case strAttribute
                Case "code"
                    m_Code = xtr.Value
                Case "datenew"
                    m_DateNew = xtr.Value
                Case "runned"
                    ' CBool accepts the "True"/"False" text that Save writes through
                    ' Boolean.ToString.
                    m_Runned = CBool(xtr.Value)
                Case "n_meetings"
                    ' Convert.ToInt32 throws on non-numeric text instead of making Load return
                    ' False.
                    n_meetings = Convert.ToInt32(xtr.Value)
                Case "n_questions"
                    n_questions = Convert.ToInt32(xtr.Value)
            End Select
        Next

        ' The counts decide whether a list is read. With n_meetings = 0, the next node is expected
        ' to be the type.
        If n_meetings > 0 Then
            If Not loadreunions(xtr) Then Exit Function
        End If

        ' The type is always replaced by a new instance, and the file supplies its code.
        m_TypeQuestionnaire = New CTypeQuestionnaire("")
        If Not m_TypeQuestionnaire.load(xtr) Then Exit Function

        If n_questions > 0 Then
            If Not loadquestions(xtr) Then Exit Function
        End If

        Load = True

    End Function
#End Region

#Region "Sauvegarwe"
    ''' <summary>
    ''' m_Code, m_DateNew and m_TypeQuestionnaire must be set first, since calling ToString or Save
    ''' on Nothing throws; the parameterless constructor leaves them unset.
    ''' </summary>
    Public Function Save(ByRef xtw As System.Xml.XmlTextWriter)
        xtw.WriteStartElement("Questionnary")

        xtw.WriteAttributeString("code", m_Code.ToString)
        xtw.WriteAttributeString("datenew", m_DateNew.ToString)
        xtw.WriteAttributeString("runned", m_Runned.ToString)
        ' The counts are written before any child, so Load knows which lists to read before it
        ' reaches them.
        xtw.WriteAttributeString("n_meetings", m_Reunions.Count.ToString)
        xtw.WriteAttributeString("n_questions", m_Questions.Count.ToString)

        SaveReunions(xtw)
        m_TypeQuestionnaire.Save(xtw)
        SaveQuestions(xtw)

        xtw.WriteEndElement()
    End Function
#End Region

End Class
