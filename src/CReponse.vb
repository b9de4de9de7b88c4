''' <summary>
''' Holds one answer as an Integer defaulting to 0; the Object-typed property converts any assigned
''' value with CInt.
''' </summary>
Public Class CReponse
    Private m_Value As Integer = 0

#Region "constructeurs"
    Public Sub New()
        MyBase.New()

    End Sub
#End Region

#Region "proprietes"

    Property Value() As Object
        Get
            Value = m_Value
        End Get
        Set(ByVal Value As Object)
            m_Value = CInt(Value)
        End Set
    End Property
#End Region

End Class
