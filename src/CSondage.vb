''' <summary>
''' Represents one pass through a meeting: Run asks the meeting's questions in order and stores one
''' answer for each. It then returns the Dialog result of frmSuivant, which Run360 treats as
''' finished.
''' </summary>
Public Class CSondage
    Private m_Event As CReunion
    Private m_Reponses As New ArrayList

#Region "constructeurs"
    Public Sub New(ByVal objReunion As CReunion)
        MyBase.New()
        m_Event = objReunion
    End Sub
#End Region

#Region "proprietes"
    ReadOnly Property Reponses() As ArrayList
        Get
            Reponses = m_Reponses
        End Get
    End Property
#End Region

#Region "Methodes"
    Public Function Run() As Boolean
        Dim objQuestion As CQuestion
        Dim objReponse As CReponse
        Dim objFrmSuivant As frmSuivant

        For Each objQuestion In m_Event.Questions
            objReponse = objQuestion.DialogAsk()
            m_Reponses.Add(objReponse)
        Next
        objFrmSuivant = New frmSuivant
        Run = objFrmSuivant.Dialog()
    End Function
#End Region

End Class
