''' <summary>
''' A settings file in XML. Section and key names are any text, so they are stored as attribute
''' values:
''' &lt;configuration&gt;&lt;section name="General"&gt;&lt;key name="Language" value="english" /&gt;&lt;/section&gt;&lt;/configuration&gt;
''' </summary>
Public Class XMLCfgFile
    Private m_FileName As String
    Private m_Document As New Xml.XmlDocument

#Region "constructeurs"
    ''' <summary>
    ''' Reads the file when it exists; a file that is not XML throws.
    ''' </summary>
    Public Sub New(ByVal aFileName As String)
        MyBase.New()
        m_FileName = aFileName
        If System.IO.File.Exists(aFileName) Then m_Document.Load(aFileName)
    End Sub
#End Region

#Region "Lecture-ecriture"
    ''' <summary>
    ''' The value stored under that section and key, or the default when there is none.
    ''' </summary>
    Public Function GetConfigInfo(ByVal aSection As String, ByVal aKey As String, ByVal aDefaultValue As String) As Collection
        Dim objKey As Xml.XmlElement = Nothing
        GetConfigInfo = New Collection
        If Not m_Document.DocumentElement Is Nothing Then
            objKey = Enfant(Enfant(m_Document.DocumentElement, "section", aSection), "key", aKey)
        End If
        If objKey Is Nothing Then
            GetConfigInfo.Add(aDefaultValue)
        Else
            GetConfigInfo.Add(objKey.GetAttribute("value"))
        End If
    End Function

    ''' <summary>
    ''' Stores the value, creating the file, the section or the key as needed.
    ''' </summary>
    Public Function WriteConfigInfo(ByVal aSection As String, ByVal aKey As String, ByVal aValue As String) As Boolean
        If m_Document.DocumentElement Is Nothing Then
            m_Document.AppendChild(m_Document.CreateElement("configuration"))
        End If
        Dim objSection As Xml.XmlElement = Enfant(m_Document.DocumentElement, "section", aSection, True)
        Enfant(objSection, "key", aKey, True).SetAttribute("value", aValue)
        m_Document.Save(m_FileName)
        WriteConfigInfo = True
    End Function

    ''' <summary>
    ''' The first child element of that tag and name; when there is none, a new one if bCreer is
    ''' set, otherwise Nothing.
    ''' </summary>
    Private Function Enfant(ByVal objParent As Xml.XmlElement, ByVal strTag As String, ByVal strNom As String, Optional ByVal bCreer As Boolean = False) As Xml.XmlElement
        Dim objNode As Xml.XmlNode
        If objParent Is Nothing Then Return Nothing
        For Each objNode In objParent.ChildNodes
            If objNode.NodeType = Xml.XmlNodeType.Element AndAlso objNode.Name = strTag AndAlso CType(objNode, Xml.XmlElement).GetAttribute("name") = strNom Then
                Return CType(objNode, Xml.XmlElement)
            End If
        Next
        If Not bCreer Then Return Nothing
        Enfant = m_Document.CreateElement(strTag)
        Enfant.SetAttribute("name", strNom)
        objParent.AppendChild(Enfant)
    End Function
#End Region

End Class
