''' <summary>
''' The main window: the questionnaires of gobjQuestionnaires, and from there a new one, the
''' selected one to edit or see its results, the language and quitting. Main asks whether to save
''' once it closes.
''' </summary>
Public Class frmQuestionnaires

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Const FRM_NAME As String = "questionnaires"

    Private Sub RefreshListe()
        ' An ArrayList raises no change notifications, so the list is unbound and rebound.
        RecaleListe(lstQuestionnaires, gobjQuestionnaires)
        lstQuestionnaires.DataSource = Nothing
        lstQuestionnaires.DataSource = gobjQuestionnaires
    End Sub

    Private Sub cmdNouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNouveau.Click
        Dim objQuestionnaire As New CQuestionnaire
        Select Case objQuestionnaire.DialogNew
            Case CRDialog.NouveauQuestionnaire
                gobjQuestionnaires.Add(objQuestionnaire)
            Case CRDialog.NouveauQuestionnaireEtReunion
                ' A survey was run from the new-questionnaire form: its results show at once.
                gobjQuestionnaires.Add(objQuestionnaire)
                objQuestionnaire.DialogResultatsReunion(CType(objQuestionnaire.Reunions.Item(0), CReunion))
        End Select
        RefreshListe()
    End Sub

    Private Sub cmdOuvrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOuvrir.Click
        Dim objQuestionnaire As CQuestionnaire = lstQuestionnaires.SelectedItem
        If objQuestionnaire Is Nothing Then Exit Sub
        ' On QuestionnaireASupprimer the edit form has already taken it out of the list.
        objQuestionnaire.DialogEdit()
        RefreshListe()
    End Sub

    Private Sub cmdResultats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResultats.Click
        Dim objQuestionnaire As CQuestionnaire = lstQuestionnaires.SelectedItem
        If objQuestionnaire Is Nothing Then Exit Sub
        objQuestionnaire.DialogResultats()
        RefreshListe()
    End Sub

    Private Sub mnuLangue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLangue.Click
        Dim frmLangue As New frmLangues
        gstrLangue = frmLangue.Dialog(gstrLangue)
        ' Main starts over in the new language from LoadConfig, which reads it back from the
        ' config file.
        If gstrLangue <> gstrOldLangue Then
            SaveConfig()
            Me.Close()
        End If
    End Sub

    Private Sub mnuQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuitter.Click
        Me.Close()
    End Sub

    Private Sub Loadlanguage()
        Me.Text = NOM_APPLI
        lblQuestionnaires.Text = GetTextelangue("Vos questionnaires :", "Your questionnaires:")
        cmdNouveau.Text = GetTextelangue("Nouveau", "New")
        cmdOuvrir.Text = GetTextelangue("Ouvrir", "Open")
        cmdResultats.Text = GetTextelangue("Résultats", "Results")
        MenuItem1.Text = GetTextelangue("Menu", "Menu")
        mnuLangue.Text = GetTextelangue("Langue", "Language")
        mnuQuitter.Text = GetTextelangue("Quitter", "Quit")
    End Sub

    Private Sub frmQuestionnaires_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loadlanguage()
        RefreshListe()
    End Sub
End Class
