''' <summary>
''' The list of 2 to 5 answers of a question, numbered from 1.
''' </summary>
Public Class ClisteChoix
    Private m_Choix As New ArrayList

#Region "proprietes"
    ReadOnly Property NbChoix() As Integer
        Get
            NbChoix = m_Choix.Count
        End Get
    End Property

    ''' <summary>
    ''' The n-th answer, from 1; "" past the last one.
    ''' </summary>
    Default ReadOnly Property Item(ByVal n As Integer) As String
        Get
            If n < 1 Or n > m_Choix.Count Then
                Item = ""
            Else
                Item = CStr(m_Choix.Item(n - 1))
            End If
        End Get
    End Property
#End Region

#Region "OverridesToString"
    ''' <summary>
    ''' The answers on one line, for the stock lists' combo.
    ''' </summary>
    Overrides Function ToString() As String
        ToString = Join(m_Choix.ToArray(), " / ")
    End Function

    ''' <summary>
    ''' One answer a line, each followed by a line break, for the answer boxes.
    ''' </summary>
    Public Function ToStringEdit() As String
        Dim strChoix As String
        ToStringEdit = ""
        For Each strChoix In m_Choix
            ToStringEdit = ToStringEdit & strChoix & vbCrLf
        Next
    End Function
#End Region

#Region "Methodes"
    Public Sub Add(ByVal strTexte As String)
        m_Choix.Add(strTexte)
    End Sub

    ''' <summary>
    ''' The non-blank lines of the text become the answers when there are 2 to 5 of them;
    ''' otherwise the list is left as it was and False is returned.
    ''' </summary>
    Public Function FromText(ByVal strTexte As String) As Boolean
        Dim strLigne As String
        Dim objChoix As New ArrayList

        FromText = False
        For Each strLigne In Split(Replace(Replace(strTexte, vbCrLf, vbLf), vbCr, vbLf), vbLf)
            If Trim(strLigne) <> "" Then objChoix.Add(Trim(strLigne))
        Next
        If objChoix.Count < 2 Or objChoix.Count > 5 Then Exit Function
        m_Choix = objChoix
        FromText = True
    End Function
#End Region

End Class
