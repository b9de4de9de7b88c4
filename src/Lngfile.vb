''' <summary>
''' A language file: an XMLCfgFile whose "messages" section holds, under each English text as
''' key, its translation.
''' </summary>
Public Class Lngfile
    Private m_CfgFile As XMLCfgFile

    ''' <summary>
    ''' False when the file is missing or is not XML; the texts are then the defaults.
    ''' </summary>
    Public Function Load(ByVal aFileName As String) As Boolean
        m_CfgFile = Nothing
        If Not System.IO.File.Exists(aFileName) Then Return False
        Try
            m_CfgFile = New XMLCfgFile(aFileName)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The translation of aKey, or aDefaultValue when the file has none.
    ''' </summary>
    Public Function getTexte(ByVal aKey As String, ByVal aDefaultValue As String) As String
        If m_CfgFile Is Nothing Then Return aDefaultValue
        Return m_CfgFile.GetConfigInfo(MESSAGES_SECTION, aKey, aDefaultValue).Item(1)
    End Function
End Class
