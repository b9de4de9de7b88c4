' The config file and the language files (LoadConfig, SaveConfig and GetTextelangue rest on them).
Public Class LanguageTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test writes into its own new folder.
    ''' </summary>
    Private ReadOnly m_Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())

    Public Sub New()
        IO.Directory.CreateDirectory(m_Dossier)
    End Sub

    ''' <summary>
    ''' Puts the shared language file and language back to their defaults so later tests see
    ''' untranslated texts. Then it deletes the folder and everything in it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        gobjLngFile = New Lngfile
        gstrLangue = "english"
        IO.Directory.Delete(m_Dossier, True)
    End Sub

    <Fact>
    Public Sub AWrittenValueIsReadBackAndOthersGiveTheDefault()
        Dim strFichier As String = IO.Path.Combine(m_Dossier, "cfg360.xml")
        ' There is no file yet, so the default comes back.
        Assert.Equal("?", GetConfigInfo("General", "Language", "?", strFichier).Item(1))
        Assert.True(WriteConfigInfo("General", "Language", "english", strFichier))
        ' Writing the same key again replaces its value, so the collection still holds a single
        ' item.
        Assert.True(WriteConfigInfo("General", "Language", "deutsch", strFichier))
        Assert.Equal("deutsch", GetConfigInfo("General", "Language", "?", strFichier).Item(1))
        Assert.Equal(1, GetConfigInfo("General", "Language", "?", strFichier).Count)
        Assert.Equal("?", GetConfigInfo("General", "Other", "?", strFichier).Item(1))
    End Sub

    <Fact>
    Public Sub ALanguageFileTranslatesWhatItHoldsAndLeavesTheRestInFrench()
        Dim strFichier As String = IO.Path.Combine(m_Dossier, "deutsch.lng")
        ' The file does not exist yet, so the object starts empty and WriteConfigInfo creates the
        ' file.
        Dim objCfg As New XMLCfgFile(strFichier)
        objCfg.WriteConfigInfo(MESSAGES_SECTION, "Clic on 'OTHER PERSON' and pass to your neighbour", "Klicken Sie auf 'ANDERE PERSON'")
        Assert.True(gobjLngFile.Load(strFichier))
        gstrLangue = "deutsch"

        ' Under a language other than english, the English text is the key looked up. Here the
        ' file holds it, so the translation comes back.
        Assert.Equal("Klicken Sie auf 'ANDERE PERSON'", GetTextelangue("Cliquez sur 'AUTRE PERSONNE' et passez à votre voisin", "Clic on 'OTHER PERSON' and pass to your neighbour"))
        ' The file has no entry for Thank you, so the first (French) argument is returned.
        Assert.Equal("Merci", GetTextelangue("Merci", "Thank you"))
        gstrLangue = "english"
        Assert.Equal("Thank you", GetTextelangue("Merci", "Thank you"))
    End Sub

    <Fact>
    Public Sub AMissingOrBrokenLanguageFileIsNotLoaded()
        Dim strCasse As String = IO.Path.Combine(m_Dossier, "casse.lng")
        ' An unclosed root element is not well-formed XML, so reading it throws inside
        ' Lngfile.Load, which then returns False.
        IO.File.WriteAllText(strCasse, "<configuration>")
        Assert.False(gobjLngFile.Load(IO.Path.Combine(m_Dossier, "absent.lng")))
        Assert.False(gobjLngFile.Load(strCasse))
    End Sub

    <Fact>
    Public Sub TheProgramFolderIsAPlainPath()
        Assert.True(IO.File.Exists(IO.Path.Combine(AppPath(), "calromex.exe")))
    End Sub

    <Fact>
    Public Sub FrenchAndEnglishTemplatesHaveTheSameListsAndTypesInTheSameOrder()
        Dim astrFormes(1) As String
        For i As Integer = 0 To 1
            gobjListesChoix.Clear()
            gobjTypeQuestionnaires.Clear()
            If i = 0 Then LoadTypeQuestionnairesFrench() Else LoadTypeQuestionnairesEnglish()
            For Each objListe As ClisteChoix In gobjListesChoix
                ' Each list adds its answer count and a comma. Each type then adds a slash,
                ' followed by one digit per question giving its answer count.
                astrFormes(i) &= objListe.NbChoix & ","
            Next
            For Each objType As CTypeQuestionnaire In gobjTypeQuestionnaires
                astrFormes(i) &= "/"
                For Each objQuestion As CQuestion In objType.Questions
                    astrFormes(i) &= objQuestion.NbChoix
                Next
            Next
        Next
        ' There are lists of 1, 4, 5, 5 and 2 answers. There are six types, of 5, 5, 7, 2 and 2
        ' questions, and a last one with none.
        Assert.Equal("1,4,5,5,2,/44444/45545/4554544/24/44/", astrFormes(0))
        Assert.Equal(astrFormes(0), astrFormes(1))
    End Sub
End Class
