''' <summary>
''' A question, its answer list and, for each answer from 1 to 5, how many people chose it.
''' </summary>
Public Class CQuestion
    Private m_Texte As String = ""
    ''' <summary>
    ''' Load replaces this list rather than emptying it. The two-argument constructor stores the
    ''' caller's own list, so edits made through ListeChoix reach every holder of that list.
    ''' </summary>
    Private m_ListeChoix As New ClisteChoix
    ' Index 0 counts the people who closed the question without a choice.
    Private m_Reponses(5) As Integer

#Region "constructeurs"
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The list is kept by reference, not copied. Use Clone to get a question with a separate list.
    ''' </summary>
    Public Sub New(ByVal strTexte As String, ByVal objListeChoix As ClisteChoix)
        MyBase.New()
        m_Texte = strTexte
        m_ListeChoix = objListeChoix
    End Sub
#End Region

#Region "proprietes"
    Property Texte() As String
        Get
            Texte = m_Texte
        End Get
        Set(ByVal Value As String)
            m_Texte = Value
        End Set
    End Property
    Property ListeChoix() As ClisteChoix
        Get
            ListeChoix = m_ListeChoix
        End Get
        Set(ByVal Value As ClisteChoix)
            m_ListeChoix = Value
        End Set
    End Property
    ReadOnly Property NbChoix() As Integer
        Get
            NbChoix = m_ListeChoix.NbChoix
        End Get
    End Property
    ''' <summary>
    ''' Delegates to the list, so n counts from 1. Any n past the last answer gives an empty string:
    ''' with Yes and No, Item(3) is empty.
    ''' </summary>
    Default ReadOnly Property Item(ByVal n As Integer) As String
        Get
            Item = m_ListeChoix.Item(n)
        End Get
    End Property
    ''' <summary>
    ''' n must be 0 to 5, whatever the answer count. A two-answer question still has slots 3 to 5 at
    ''' zero. Any other n throws IndexOutOfRangeException.
    ''' </summary>
    ReadOnly Property Reponse(ByVal n As Integer) As Integer
        Get
            Reponse = m_Reponses(n)
        End Get
    End Property
#End Region

#Region "OverridesToString"
    Overrides Function ToString() As String
        ToString = m_Texte
    End Function
    Public Function ToStringEdit() As String
        ToStringEdit = m_ListeChoix.ToStringEdit
    End Function
#End Region

#Region "Methodes"
    Public Sub AddReponse(ByVal n As Integer)
        m_Reponses(n) = m_Reponses(n) + 1
    End Sub
    Public Sub RAZReponse(ByVal n As Integer)
        m_Reponses(n) = 0
    End Sub

    ''' <summary>
    ''' A new question with the same text, its own copy of the answer list and no answers counted.
    ''' </summary>
    Public Function Clone() As CQuestion
        Dim objListeChoix As New ClisteChoix
        Dim i As Integer
        ' Each answer string is copied into a fresh list, so editing the clone's answers leaves
        ' this question's list untouched. The counts start at zero because the new question gets
        ' its own array.
        For i = 1 To m_ListeChoix.NbChoix
            objListeChoix.Add(m_ListeChoix.Item(i))
        Next
        Clone = New CQuestion(m_Texte, objListeChoix)
    End Function

    ''' <summary>
    ''' Each dialog call builds a new form and passes its result straight back to the caller.
    ''' </summary>
    Public Function DialogNew() As Integer
        Dim objFrmQuestion As New frmQuestion
        DialogNew = objFrmQuestion.ShowNew(Me)
    End Function
    Public Function DialogEdit() As Integer
        Dim objFrmQuestion As New frmQuestion
        DialogEdit = objFrmQuestion.ShowEdit(Me)
    End Function
    Public Function DialogAsk() As CReponse
        Dim objFrmQuestionAsk As New frmQuestionAsk
        DialogAsk = objFrmQuestionAsk.DialogAsk(Me)
    End Function
#End Region

#Region "Lecture-ecriture"
    ''' <summary>
    ''' One Question element, with no children: the text, the answers and the counts as
    ''' attributes.
    ''' </summary>
    Public Function Save(ByRef xtw As System.Xml.XmlTextWriter)
        Dim i As Integer
        xtw.WriteStartElement("Question")
        xtw.WriteAttributeString("text", m_Texte)
        ' Answers are written as choice1, choice2 and so on in list order; Load rebuilds them in
        ' that same order.
        For i = 1 To m_ListeChoix.NbChoix
            xtw.WriteAttributeString("choice" & i, m_ListeChoix.Item(i))
        Next
        ' All five counts are written, even for a two-answer question.
        For i = 1 To 5
            xtw.WriteAttributeString("count" & i, m_Reponses(i).ToString)
        Next
        xtw.WriteEndElement()
    End Function

    Public Function Load(ByRef xtr As System.Xml.XmlTextReader) As Boolean
        Dim i As Integer
        Dim strAttribute As String

        Load = False
        ' End tags and other nodes without attributes are not questions.
        If xtr.AttributeCount = 0 Then Exit Function
        ' A fresh list drops any answers already held before the file's are added. The counts are
        ' not reset, so a count missing from the element keeps its old value.
        m_ListeChoix = New ClisteChoix
        For i = 0 To xtr.AttributeCount - 1
            xtr.MoveToAttribute(i)
            strAttribute = xtr.Name
            If strAttribute = "text" Then
                m_Texte = xtr.Value
            ElseIf strAttribute Like "choice#" Then
                m_ListeChoix.Add(xtr.Value)
            ElseIf strAttribute Like "count[1-5]" Then
                ' The digit after count picks the slot, so count3 goes to m_Reponses(3). A value
                ' that is not a whole number makes Convert.ToInt32 throw.
                m_Reponses(CInt(Right(strAttribute, 1))) = Convert.ToInt32(xtr.Value)
            End If
        Next
        Load = True
    End Function
#End Region

End Class
