''' <summary>
''' Holds a questionnaire type's code and a question list built by AjouteQuestion. Only the code is
''' saved, as the single attribute of an empty QuestionnaryType element.
''' </summary>
Public Class CTypeQuestionnaire
    Private m_Code As String
    Private m_Questions As New ArrayList

#Region "connstructeurs"
    Public Sub New(ByVal Code As String)
        MyBase.New()
        m_Code = Code
    End Sub
#End Region

#Region "propriétés"
    ReadOnly Property Code() As String
        Get
            Code = m_Code
        End Get
    End Property
#End Region

#Region "OverridesToString"
    Overrides Function ToString() As String
        ToString = m_Code
    End Function
#End Region

#Region "Design d'un questionnaire"
    Public Sub AjouteQuestion(ByVal strTexte As String, ByVal objListeChoix As ClisteChoix)
        Dim objQuestion As CQuestion
        objQuestion = New CQuestion(strTexte, objListeChoix)
        m_Questions.Add(objQuestion)
    End Sub

    ReadOnly Property Questions() As ArrayList
        Get
            Questions = m_Questions
        End Get
    End Property
#End Region

#Region "Lecture-ecriture"
    Public Function load(ByRef xtr As System.Xml.XmlTextReader) As Boolean
        Dim i As Integer
        Dim strAttribute As String
        load = False
        ' Moves one node forward and reads the code only from a questionnarytype element. Any
        ' other node leaves the code unchanged and still returns True, while that element without
        ' attributes returns False.
        xtr.MoveToContent()
        xtr.Read()
        If (xtr.NodeType = Xml.XmlNodeType.Element And LCase(xtr.Name) = "questionnarytype") Then
            If xtr.AttributeCount = 0 Then Exit Function
            For i = 0 To xtr.AttributeCount - 1
                xtr.MoveToAttribute(i)
                strAttribute = xtr.Name
                If (strAttribute = "code") Then m_Code = xtr.Value
            Next
        End If
        load = True
    End Function

    Public Function Save(ByRef xtw As System.Xml.XmlTextWriter)
        xtw.WriteStartElement("QuestionnaryType")
        ' The code must not be Nothing here, since ToString on Nothing throws.
        xtw.WriteAttributeString("code", m_Code.ToString)
        xtw.WriteEndElement()
    End Function
#End Region

End Class
