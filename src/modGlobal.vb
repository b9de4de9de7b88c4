' Holds the program's shared state and drives startup. Main warns if a limit date has passed and
' calls LoadConfig to settle the language and rebuild the questionnaire templates. It then moves
' an older database file into the data folder, loads the saved questionnaires and opens the main
' form modally. When that form closes with a changed language, Main jumps back to LoadConfig and
' opens the form again. Otherwise it asks whether to save, lets the save happen only when
' LicenceOk is True, and writes the language back to the config file. gstrLangue steers
' GetTextelangue, which template loader runs, and whether a .lng file is loaded into gobjLngFile.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports System.Windows.Forms

Module modGlobal

    '---- Fichiers et répertoires
    Public gbSplashAffiche As Boolean
    ''' <summary>
    ''' Full path of the questionnaire XML database, set in Main to the data folder plus
    ''' BD_XML_FILE; LoadQuestionnaires reads it and SaveQuestionnaires overwrites it.
    ''' </summary>
    Public gstrFichierDatabase As String
    ''' <summary>
    ''' gstrLangue holds the lower-cased language name ("français", "english" or the base name of a
    ''' .lng file). gstrOldLangue is its value just before the main form opens, so Main can tell
    ''' whether the form changed it.
    ''' </summary>
    Public gstrLangue, gstrOldLangue As String
    ''' <summary>
    ''' Set by LoadConfig to cfg360.xml in the application folder; SaveConfig writes to this same
    ''' path, so LoadConfig has to run first.
    ''' </summary>
    Public gstrConfigFile As String

    '---- textes
    Public NOM_APPLI = "Calromex"
    Public VERSION_BETA As String = ""
    ''' <summary>
    ''' Filled in Main as day/month/year text and parsed there with the matching "d/M/yyyy" pattern.
    ''' </summary>
    Public gstrDateLimite As String
    ''' <summary>
    ''' This name is looked for both in the application folder, which Main moves it out of, and in
    ''' the data folder, where it is kept.
    ''' </summary>
    Public BD_XML_FILE As String = "dbm360.xml"
    Public MESSAGES_SECTION = "messages"
    Public Enum CRDialog
        Annuler
        NouveauQuestionnaire
        NouveauQuestionnaireEtReunion
        NouvelleQuestion
        QuestionsModifiées
        NouvelleReunion
        QuestionnaireASupprimer
    End Enum

    '---- gestion du multilangage
    Public gobjLngFile As New Lngfile
    ''' <summary>
    ''' CQuestionnaire objects read from and written to gstrFichierDatabase. They survive language
    ''' changes because LoadQuestionnaires runs only on Main's first pass.
    ''' </summary>
    Public gobjQuestionnaires As New ArrayList
    ''' <summary>
    ''' Templates in the current language, rebuilt by LoadConfig; the blank template is always added
    ''' last.
    ''' </summary>
    Public gobjTypeQuestionnaires As New ArrayList
    ''' <summary>
    ''' Answer lists in a fixed order: placeholder, yes/no scale, five-symbol scale, good/bad scale,
    ''' clarity pair. Both loaders add them in this order.
    ''' </summary>
    Public gobjListesChoix As New ArrayList

    ''' <summary>
    ''' Appends five answer lists and six French templates to the shared lists. It never clears
    ''' them, so a second call without clearing doubles every entry. One answer-list object is
    ''' passed to several questions, so they all receive the same instance.
    ''' </summary>
    Public Sub LoadTypeQuestionnairesFrench()
        Dim loConstants As ClisteChoix
        Dim loChoixNon As New ClisteChoix
        Dim loChoixGood As ClisteChoix
        Dim loTypeQuestionnaire As CTypeQuestionnaire
        Dim loChoixClarity As ClisteChoix

        ' Only this placeholder goes through GetTextelangue, so a language file can translate it;
        ' every other text here is fixed French.
        loChoixNon.Add(GetTextelangue("Choisissez...", "Choose..."))
        gobjListesChoix.Add(loChoixNon)

        ' The variable is reused. The placeholder list already added stays at index 0 of
        ' gobjListesChoix, and every question below that takes loChoixNon gets this new Oui/Non
        ' list, not the placeholder.
        loChoixNon = New ClisteChoix
        loChoixNon.Add("Oui")
        loChoixNon.Add("Plutôt oui")
        loChoixNon.Add("Plutôt non")
        loChoixNon.Add("Non")
        gobjListesChoix.Add(loChoixNon)

        ' Symbol scale from best to worst, given to the quality questions.
        loConstants = New ClisteChoix
        loConstants.Add("+ +")
        loConstants.Add("+")
        loConstants.Add("=")
        loConstants.Add("-")
        loConstants.Add("- -")
        gobjListesChoix.Add(loConstants)

        ' Five-step rating from best to worst, given to the balance questions.
        loChoixGood = New ClisteChoix
        loChoixGood.Add("Très bon")
        loChoixGood.Add("Bon")
        loChoixGood.Add("Moyen")
        loChoixGood.Add("Mauvais")
        loChoixGood.Add("Très mauvais")
        gobjListesChoix.Add(loChoixGood)

        ' Two-answer list, passed only to the information template's first question.
        loChoixClarity = New ClisteChoix
        loChoixClarity.Add("Claires")
        loChoixClarity.Add("Confuses")
        gobjListesChoix.Add(loChoixClarity)

        '-------------------
        '- Réunion simple -
        '-------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Réunion simple")
        '----------------------
        '- Questions générales -
        '----------------------
        loTypeQuestionnaire.AjouteQuestion( _
            "Au cours de cette réunion avez-vous eu l’impression que votre avis a été écouté ?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Vous sentez-vous solidaire des décisions prises au cours de cette réunion ?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Pensez-vous que cette réunion était utile ?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Pensez-vous que cette réunion était nécessaire ?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Pensez-vous que cette réunion est d’un bon rapport efficacité / temps passé ?", _
            loChoixNon)
        ' Each template is added only after its questions, so it is complete once it is in the
        ' list. The list order is the order in which templates are added here.
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '----------------------------
        '- Comité de direction -
        '----------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Comité de direction")
        '----------------------------
        '- Questions particulières -
        '----------------------------
        loTypeQuestionnaire.AjouteQuestion( _
              "Le comité de Direction a-t-il été efficace ?", _
              loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
              "Comment évaluez-vous la qualité du comité de Direction ?", _
              loConstants)
        loTypeQuestionnaire.AjouteQuestion( _
              "Comment évaluez-vous la qualité des décisions prises au cours de ce comité de Direction ?", _
              loConstants)
        loTypeQuestionnaire.AjouteQuestion( _
              "Les décisions prises au cours de ce comité favoriseront elles l’atteinte de nos objectifs ?", _
              loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
             "Comment évaluez-vous l’équilibre de ce comité de Direction entre le respect de l’agenda, la qualité des débats et les modalités de prise de décision ?", _
             loChoixGood)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Equipe Projet -
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Equipe Projet")
        '------------------------
        '- Questions particulières -
        '------------------------

        loTypeQuestionnaire.AjouteQuestion( _
            "La réunion de l’équipe projet a-t-elle été efficace ?", _
            loChoixNon)

        loTypeQuestionnaire.AjouteQuestion( _
            "Comment évaluez-vous la qualité de la réunion de l’équipe projet ?", _
            loConstants)

        loTypeQuestionnaire.AjouteQuestion( _
            "Comment évaluez-vous la qualité des décisions prises au cours de cette réunion de l’équipe projet ?", _
            loConstants)

        loTypeQuestionnaire.AjouteQuestion( _
            "Les décisions prises au cours de ce comité favoriseront elles l’atteinte de nos objectifs ?", _
            loChoixNon)

        loTypeQuestionnaire.AjouteQuestion( _
            "Comment évaluez-vous l’équilibre de cette équipe projet entre le respect de l’agenda, la qualité des débats et les modalités de prise de décision ?", _
            loChoixGood)
        loTypeQuestionnaire.AjouteQuestion( _
            "Les décisions prises au cours de cette réunion projet vous semblent elles compatibles avec vos contraintes métier ? ", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Les contraintes des différents métiers ont-elles été prises en compte ?", _
            loChoixNon)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Réunion d’information -
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Réunion d’information")
        '------------------------
        '- Questions particulières -
        '------------------------
        loTypeQuestionnaire.AjouteQuestion( _
           "Les informations transmises vous ont-elles paru:", _
           loChoixClarity)
        loTypeQuestionnaire.AjouteQuestion( _
           "Vous sentez-vous en capacité de redéployer les informations données au cours de cette réunion ?", _
           loChoixNon)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Réunion de travail -
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Réunion de travail")
        loTypeQuestionnaire.AjouteQuestion( _
              "Cette réunion de travail a-t-elle été efficace ?", _
              loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
              "Cette réunion a-t-elle permis d’avancer dans l’exploration des sujets à l’ordre du jour ? ", _
              loChoixNon)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Questionnaire vierge
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Questionnaire vierge")
        ' A template with no questions, always the last one added.
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)
    End Sub

    ''' <summary>
    ''' Mirrors LoadTypeQuestionnairesFrench entry for entry: the same lists, templates, question
    ''' counts, answer lists per question and order. A template or answer at a given index therefore
    ''' corresponds in both languages, which holds only while the two loaders stay in step.
    ''' </summary>
    Public Sub LoadTypeQuestionnairesEnglish()
        Dim loConstants As ClisteChoix
        Dim loChoixNon As New ClisteChoix
        Dim loChoixGood As ClisteChoix
        Dim loTypeQuestionnaire As CTypeQuestionnaire
        Dim loChoixClarity As ClisteChoix

        ' Reached only when gstrLangue is "english", where this call returns the English text
        ' directly.
        loChoixNon.Add(GetTextelangue("Choisissez...", "Choose..."))
        gobjListesChoix.Add(loChoixNon)

        loChoixNon = New ClisteChoix
        loChoixNon.Add("Yes")
        loChoixNon.Add("Mostly")
        loChoixNon.Add("Not really")
        loChoixNon.Add("No")
        gobjListesChoix.Add(loChoixNon)

        loConstants = New ClisteChoix
        loConstants.Add("+ +")
        loConstants.Add("+")
        loConstants.Add("=")
        loConstants.Add("-")
        loConstants.Add("- -")
        gobjListesChoix.Add(loConstants)

        loChoixGood = New ClisteChoix
        loChoixGood.Add("Very good")
        loChoixGood.Add("Good")
        loChoixGood.Add("Average")
        loChoixGood.Add("Bad")
        loChoixGood.Add("Very bad")
        gobjListesChoix.Add(loChoixGood)

        loChoixClarity = New ClisteChoix
        loChoixClarity.Add("Clear")
        loChoixClarity.Add("confused")
        gobjListesChoix.Add(loChoixClarity)


        '-------------------
        '- Simple meeting -
        '-------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Simple meeting")
        '----------------------
        '- Questions générales -
        '----------------------
        loTypeQuestionnaire.AjouteQuestion( _
            "During this meeting, do you think your opinion has been heard?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Do you stand by the decisions taken during this meeting?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Do you think that the meeting was useful?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Do you think that the meeting was necessary?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Do you think that the meeting had a good efficiency / time used ratio?", _
            loChoixNon)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '----------------------------
        '- Comité de direction -
        '----------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Management committee")
        '----------------------------
        '- Questions particulières -
        '----------------------------
        loTypeQuestionnaire.AjouteQuestion( _
              "Has the management committee been efficient?", _
              loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
              "How do you evaluate the quality of the management committee?", _
              loConstants)
        loTypeQuestionnaire.AjouteQuestion( _
              "How do you evaluate the quality of the decisions taken during this management committee? ", _
              loConstants)
        loTypeQuestionnaire.AjouteQuestion( _
              "Will the decisions taken during this committee help reach our goals? ", _
              loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
             "How do you evaluate this management committee’s balance between the respect of the agenda, the quality of the debates and the modalities of decision taking?", _
             loChoixGood)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Equipe Projet -
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Planning Team")
        '------------------------
        '- Questions particulières -
        '------------------------

        loTypeQuestionnaire.AjouteQuestion( _
            "Has the planning team’s meeting been efficient?", _
            loChoixNon)

        loTypeQuestionnaire.AjouteQuestion( _
            "How do you evaluate the quality of the planning team’s meeting?", _
            loConstants)

        loTypeQuestionnaire.AjouteQuestion( _
            "How do you evaluate the quality of the decisions taken during this planning team’s meeting?", _
            loConstants)

        loTypeQuestionnaire.AjouteQuestion( _
            "Will the decisions taken during this committee help reach our goals?", _
            loChoixNon)

        loTypeQuestionnaire.AjouteQuestion( _
            "How do you evaluate this planning team’s balance between  the respect of the agenda, the quality of the debates and the modalities of decision taking?", _
            loChoixGood)
        loTypeQuestionnaire.AjouteQuestion( _
            "Do you think the decisions taken during this planning meeting are compatible with your professional constraints?", _
            loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
            "Have the different professions’ constraints been taken in account?", _
            loChoixNon)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Réunion d’information -
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Information meeting")
        '------------------------
        '- Questions particulières -
        '------------------------
        loTypeQuestionnaire.AjouteQuestion( _
           "Do you think the information given was:", _
           loChoixClarity)
        loTypeQuestionnaire.AjouteQuestion( _
           "Do you feel capable of reorganizing the information given during this meeting?", _
           loChoixNon)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Réunion de travail -
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Working meeting")
        loTypeQuestionnaire.AjouteQuestion( _
              "Has this working meeting been efficient?", _
              loChoixNon)
        loTypeQuestionnaire.AjouteQuestion( _
              "Has this meeting allowed you to progress on the topics in the agenda?", _
              loChoixNon)
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)

        '------------------------
        '- Questionnaire vierge
        '------------------------
        loTypeQuestionnaire = New CTypeQuestionnaire("Blank questionnaire")
        gobjTypeQuestionnaires.Add(loTypeQuestionnaire)
    End Sub
    ''' <summary>
    ''' Replaces gobjQuestionnaires with the questionnaires in gstrFichierDatabase. If the file is
    ''' missing, the sub returns before clearing, so whatever is in memory stays. Each element named
    ''' questionnary, in any case, is handed to CQuestionnaire.Load with the reader positioned on
    ''' it, and is kept only when Load returns True.
    ''' </summary>
    Public Sub LoadQuestionnaires()
        Dim objQuestionnaire As CQuestionnaire
        Dim XmlReader As XmlTextReader

        If Not System.IO.File.Exists(gstrFichierDatabase) Then Exit Sub
        gobjQuestionnaires.Clear()
        XmlReader = New XmlTextReader(gstrFichierDatabase)
        ' Whitespace nodes are skipped, so Read never stops on the indentation between elements.
        XmlReader.WhitespaceHandling = WhitespaceHandling.None
        ' MoveToContent lands on the root element, and the loop's first Read moves past it. The
        ' check below therefore matches only a later element of that name, which ends the load.
        XmlReader.MoveToContent()
        While XmlReader.Read()
            '--------------------
            '---- Répertoire
            '--------------------
            If XmlReader.NodeType = XmlNodeType.Element And LCase(XmlReader.Name) = "questionnaries" Then
                Exit Sub
            End If
            '-------------------------
            '---- Questionnaire
            '-------------------------
            If XmlReader.NodeType = XmlNodeType.Element And LCase(XmlReader.Name) = "questionnary" Then
                objQuestionnaire = New CQuestionnaire
                If objQuestionnaire.Load(XmlReader) Then
                    gobjQuestionnaires.Add(objQuestionnaire)
                End If
            End If
        End While
        XmlReader.Close()
    End Sub
    ''' <summary>
    ''' Rewrites the whole database file. A Questionnaries root, the name LoadQuestionnaires starts
    ''' from, holds whatever each questionnaire's Save writes, in list order; an empty list gives an
    ''' empty root. A Nothing encoding makes XmlTextWriter write UTF-8, and no XML declaration is
    ''' written because WriteStartDocument is not called.
    ''' </summary>
    Public Sub SaveQuestionnaires()
        Dim objQuestionnaire As CQuestionnaire
        Dim xwt As XmlTextWriter

        xwt = New XmlTextWriter(gstrFichierDatabase, Nothing)
        xwt.Formatting = Formatting.Indented
        xwt.WriteStartElement("Questionnaries")
        For Each objQuestionnaire In gobjQuestionnaires
            objQuestionnaire.Save(xwt)
        Next
        xwt.WriteEndElement()
        xwt.Flush()
        xwt.Close()
    End Sub

    ''' <summary>
    ''' The French text comes first and the English text second. For "english" the English text
    ''' comes back directly. For any other language, French included, the English text is the lookup
    ''' key in gobjLngFile and the French text is passed as the default. Example: in English,
    ''' GetTextelangue("Sauvegarder les modifications ?", "Save modifications?") returns "Save
    ''' modifications?".
    ''' </summary>
    Public Function GetTextelangue(ByVal aDefaultValue As String, ByVal aKey As String) As String
        If LCase(gstrLangue) = "english" Then
            Return aKey
        End If
        Return gobjLngFile.getTexte(aKey, aDefaultValue)
    End Function

    ''' <summary>
    ''' Settles the language and rebuilds the templates; Main calls it on every pass. A missing
    ''' setting comes back as the "?" default. Item(1) takes the first value, since a Collection is
    ''' indexed from 1.
    ''' </summary>
    Private Sub LoadConfig()
        gstrConfigFile = AppPath() & "\cfg360.xml"
        gstrLangue = GetConfigInfo(
            "General",
            "Language",
            "?",
            gstrConfigFile).Item(1)
        ' The value "inside" is read as French. The test comes before lower-casing, so only that
        ' exact spelling matches.
        If gstrLangue = "inside" Then
            gstrLangue = "français"
        End If
        gstrLangue = LCase(gstrLangue)
        ' With no saved language, the picker is shown and its answer is saved at once. If the
        ' picker closes without OK it returns "?", which is saved and then goes through the
        ' language-file check below like any other name.
        If gstrLangue = "?" Then
            Dim frmLangue As New frmLangues
            gstrLangue = frmLangue.Dialog(gstrLangue)
            SaveConfig()
        End If
        ' A name other than the two built-in ones must match a .lng file in the application
        ' folder; for example "deutsch" loads deutsch.lng. If Load returns False, the picker is
        ' shown once more and its answer is saved.
        If gstrLangue <> "français" And gstrLangue <> "english" Then
            If Not gobjLngFile.Load(AppPath() & "\" & gstrLangue & ".lng") Then
                Dim frmLangue As New frmLangues
                gstrLangue = frmLangue.Dialog(gstrLangue)
                SaveConfig()
            End If
        Else
            ' No language file: the texts are the built-in ones, even after a language file was
            ' loaded earlier in this run.
            gobjLngFile = New Lngfile
        End If
        ' LoadConfig runs again after every language change, and the template loaders only
        ' append. Both lists are emptied first so entries are not duplicated. A language file
        ' translates the French texts, so it gets the French templates.
        gobjListesChoix.Clear()
        gobjTypeQuestionnaires.Clear()
        If gstrLangue = "english" Then
            LoadTypeQuestionnairesEnglish()
        Else
            LoadTypeQuestionnairesFrench()
        End If
    End Sub

    ''' <summary>
    ''' Stores gstrLangue under General/Language in gstrConfigFile.
    ''' </summary>
    Public Sub SaveConfig()
        WriteConfigInfo("General", "Language", gstrLangue, gstrConfigFile)
    End Sub

    ''' <summary>
    ''' Entry point. The steps from the label down repeat after each language change made in the
    ''' main form, and bRelance tells a repeat from the first pass.
    ''' </summary>
    Public Sub Main()
        gstrDateLimite = 31 & "/" & 12 & "/" & 2005
        ' DateDiff in days from now to the limit turns negative once the limit has passed, and a
        ' notice is shown; the program goes on either way. The invariant culture and explicit
        ' pattern keep the parse independent of the system's date settings.
        If DateDiff(DateInterval.Day, Now, Date.ParseExact(gstrDateLimite, "d/M/yyyy", Globalization.CultureInfo.InvariantCulture)) < 0 Then
            MsgBox("Your version of Calromex is quite old : we suggest you to download a recent version you can download for free at www.calromex.example." & vbCrLf & vbCrLf & _
            "Votre version de Calromex commence à être ancienne, nous vous suggérons de télécharger gratuitement une version plus récente sur le site www.calromex.example.", MsgBoxStyle.Information, NOM_APPLI)
        End If
        Dim bRelance As Boolean = False
reloadconfig:
        LoadConfig()

        ' The snapshot is taken after LoadConfig, so a choice made in the picker during LoadConfig
        ' itself does not count as a change.
        gstrOldLangue = gstrLangue
        Dim objSplash As frmSplash
        Dim strRepDonnees As String
        Dim dteSplashStart As Date
        Dim strMsg As String

        ' A new splash is created on each pass; the previous one is closed before the jump back.
        objSplash = New frmSplash
        objSplash.ShowSplash()

        dteSplashStart = Now

        strRepDonnees = GetMyDocumentsDir()

        gstrFichierDatabase = strRepDonnees & "\" & BD_XML_FILE
        ' Moves an older database into the data folder, but only when no file exists yet at
        ' gstrFichierDatabase. A copy in the application folder takes precedence; otherwise a
        ' database.xml in the current working directory is used. The copy never overwrites, and
        ' the source is deleted after copying.
        If System.IO.File.Exists(AppPath() & "\" & BD_XML_FILE) And Not System.IO.File.Exists(gstrFichierDatabase) Then
            System.IO.File.Copy(AppPath() & "\" & BD_XML_FILE, gstrFichierDatabase, False)
            System.IO.File.Delete(AppPath() & "\" & BD_XML_FILE)
        ElseIf System.IO.File.Exists("database.xml") And Not System.IO.File.Exists(gstrFichierDatabase) Then
            System.IO.File.Copy("database.xml", gstrFichierDatabase, False)
            System.IO.File.Delete("database.xml")
        End If
        ' chargement questionnaires, on the first pass only: after a language change the ones in
        ' memory, edits included, are kept.
        If Not bRelance Then LoadQuestionnaires()

        ' Attente minimum 2 sec
        While DateDiff(DateInterval.Second, dteSplashStart, Now) < 2
            ' DoEvents keeps the splash painting and responsive during this busy wait.
            System.Windows.Forms.Application.DoEvents()
        End While

        '----------------
        '- Lancement du form principal
        '----------------
        Dim frmMain As New frmQuestionnaires
        ' Modal, so Main resumes only once the main form closes; the next step depends on whether
        ' gstrLangue changed in the meantime.
        frmMain.ShowDialog()

        '-----------------------
        '- Sauvegarde questionnaires
        '-----------------------
        If gstrOldLangue <> gstrLangue Then
            ' A language change in the main form restarts from LoadConfig. The templates are
            ' rebuilt in the new language and a new splash shows; the questionnaires in memory
            ' are kept. The save prompt is skipped on this pass.
            objSplash.Close()
            bRelance = True
            GoTo reloadconfig
        End If

        ' Reached only on a pass that ends with the language unchanged.
        strMsg = GetTextelangue("Sauvegarder les modifications ?", "Save modifications?")
        If MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, NOM_APPLI) = MsgBoxResult.Yes Then
            '--------------------------------
            '---- Enregistrement des données 
            '--------------------------------
            If LicenceOk() Then
                SaveQuestionnaires()
            Else
                If MsgBox(GetTextelangue("Pour sauvegarder vos enquêtes, vous devez posséder un numéro de licence que vous pouvez obtenir sur le site www.calromex.example. Cliquez sur OK si vous possédez un numéro de licence ou sur ANNULE pour quitter.", "To save your surveys, you must have a licence code you can get on www.calromex.example. Click on Ok if you own a licence code, or cancel to quit."), MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    '--------------------------------------------
                    '---- Entrer un numéro de licence
                    '--------------------------------------------
                    Dim frmLicenceEnter As New frmLicenceEnter
                    frmLicenceEnter.ShowDialog()
                    frmLicenceEnter.Dispose()
                    If LicenceOk() Then
                        SaveQuestionnaires()
                    End If
                End If

            End If

        End If
        ' Runs whatever the answer to the save prompt, so the language setting is written on every
        ' exit.
        SaveConfig()
        objSplash.Close()
    End Sub

    ''' <summary>
    ''' Reads through a new XMLCfgFile on each call and returns its Collection of values. An empty
    ''' file name gives an empty Collection without touching any file.
    ''' </summary>
    Public Function GetConfigInfo(ByVal aSection As String, ByVal aKey As String, ByVal aDefaultValue As String, ByVal aFileName As String) As Collection
        If aFileName = "" Then
            Return New Collection
        End If
        Dim loCfgFile As New XMLCfgFile(aFileName)
        Return loCfgFile.GetConfigInfo(aSection, aKey, aDefaultValue)
    End Function

    ''' <summary>
    ''' Returns False without writing when the section or the file name is empty; otherwise returns
    ''' what XMLCfgFile.WriteConfigInfo returns.
    ''' </summary>
    Public Function WriteConfigInfo(ByVal aSection As String, ByVal aKey As String, ByVal aValue As String, ByVal aFileName As String) As Boolean
        If aSection = "" Then
            Return False
        End If
        If aFileName = "" Then
            Return False
        End If
        Dim loCfgFile As New XMLCfgFile(aFileName)
        Return loCfgFile.WriteConfigInfo(aSection, aKey, aValue)
    End Function

    ''' <summary>
    ''' An ArrayList tells no one of a removal, so a list bound to it can keep a position past its
    ''' end, which the next rebind selects and Mono refuses. Called after a removal, before the
    ''' rebind: the position is brought back within the list.
    ''' </summary>
    Public Sub RecaleListe(ByVal objControl As ListControl, ByVal objListe As ArrayList)
        ' BindingContext returns the CurrencyManager that the control's binding to this list uses,
        ' and Refresh makes it re-read the list.
        CType(objControl.BindingContext(objListe), CurrencyManager).Refresh()
    End Sub

End Module
