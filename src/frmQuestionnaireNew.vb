''' <summary>
''' Modal dialog that fills in a CQuestionnaire and reports the outcome as a CRDialog value from
''' ShowNew or ShowEdit. Every way of closing it passes through frmQuestionnaireNew_Closing, which
''' may still change that value.
''' </summary>
Public Class frmQuestionnaireNew

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region


#Region " Members "
    Private m_Questions As New ArrayList
    Private m_Questionnaire As New CQuestionnaire
    Private Const FRM_NAME As String = "questionnairenew"
    Private m_Return As CRDialog
#End Region

#Region " Methods "

#Region " Loadlanguage"
    Private Sub Loadlanguage()
        Me.lblName.Text = GetTextelangue("Entrez un intitulé pour le questionnaire", "Enter a title for the questionnaire")
        Me.lblType.Text = GetTextelangue("Choisissez le type de questionnaire", "Choose the type of questionnaire")
        Me.cmdPrendre.Text = GetTextelangue("Ajouter", "Add")
        Me.cmdOk.Text = GetTextelangue("Ok", "Ok")
        Me.cmdModifier.Text = GetTextelangue("Modifier la sélection", "Change the selection")
        Me.cmdCancel.Text = GetTextelangue("Annule", "Cancel")
        Me.cmdGo360.Text = GetTextelangue("Lancer une enquête", "Start the survey")

    End Sub
#End Region


    ''' Méthodes : ShowNew()
    ''' ajouter et montrer nouveau
    ''' accepte en entrée : CQuestionnaire objQuestionnaire
    ''' retour : CRDialog
    Public Function ShowNew(ByVal objQuestionnaire As calromex.CQuestionnaire) As Integer
        m_Questionnaire = objQuestionnaire
        ' The default result, so closing through Ok or the menu reports a saved questionnaire
        ' unless Closing turns it into Annuler.
        m_Return = CRDialog.NouveauQuestionnaire
        Me.Text = GetTextelangue("Nouveau questionnaire", "New questionnaire")
        RefreshButtons()
        Me.ShowDialog()
        ' m_Return is read after ShowDialog returns, once Closing has had its say.
        Return m_Return
        'Fin de  Public Sub ShowNew(ByVal objQuestionnaire As calromex.CQuestionnaire)
    End Function



    ''' Méthodes : ShowEdit()
    ''' montrer emplacement questionnaire
    ''' accepte en entrée : CQuestionnaire objQuestionnaire 
    ''' retour : CRDialog
    Public Function ShowEdit(ByVal objQuestionnaire As calromex.CQuestionnaire) As Integer
        m_Questionnaire = objQuestionnaire
        m_Return = CRDialog.NouveauQuestionnaire
        Me.Text = GetTextelangue("Questionnaire", "Questionnaire")
        Me.txtCode.Text = objQuestionnaire.Code
        ' Load selects this type once the list is bound.
        Me.cboTypesQuestionnaires.SelectedItem = m_Questionnaire.TypeQuestionnaire
        ' Its questions are kept, as Closing stores m_Questions back into the questionnaire.
        m_Questions = objQuestionnaire.Questions.Clone
        RefreshButtons()
        Me.ShowDialog()
        Return m_Return
        'Fin de Public Function ShowEdit(ByVal objQuestionnaire As calromex.CQuestionnaire) As calromex.CRDialog
    End Function

    ''' Méthodes : frmQuestionnaireNew_Load()
    ''' chargement forme événement
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' retour : Pas une donnée de retour
    Private Sub frmQuestionnaireNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loadlanguage()
        Me.cboTypesQuestionnaires.DataSource = gobjTypeQuestionnaires
        ' Selecting raises SelectedIndexChanged, which loads the type's model questions: the
        ' questionnaire's own type for ShowEdit, else the first.
        If Me.cboTypesQuestionnaires.Items.Count > 0 Then Me.cboTypesQuestionnaires.SelectedIndex = Math.Max(gobjTypeQuestionnaires.IndexOf(m_Questionnaire.TypeQuestionnaire), 0)
    End Sub

    ''' Méthodes : ChampsOk()
    ''' accepte en entrée : Optional ByVal bPourGo360 As Boolean
    ''' retour : Boolean
    Private Function ChampsOk(Optional ByVal bPourGo360 As Boolean = False) As Boolean
        Dim bRet As Boolean = False
        ' Writing the trimmed text back raises TextChanged, which refreshes the buttons.
        Me.txtCode.Text = Trim(Me.txtCode.Text)
        If Me.txtCode.Text = "" Then
            Dim strMsg As String = GetTextelangue("Entrez un intitulé pour le questionnaire", "Enter a title for the questionnaire")
            MsgBox(strMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NOM_APPLI)
        ElseIf bPourGo360 AndAlso m_Questions.Count = 0 Then
            Dim strMsg As String = GetTextelangue("Sélectionnez au moins une question avant de commencer la consultation.", "Select at least one question before beginning the consultation")
            MsgBox(strMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NOM_APPLI)
        Else
            bRet = True
        End If
        Return bRet
        'Fin de Private Function ChampsOk(Optional ByVal bPourGo360 As Boolean = False) As Boolean
    End Function


    ''' Méthodes : cmdModifier_Click ()
    ''' modification clic de bouton ( sender)
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs 
    ''' retour : Pas une donnée de retour
    Private Sub cmdModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifier.Click
        Dim oTypeQuestionnaire As CTypeQuestionnaire = Me.cboTypesQuestionnaires.SelectedItem
        If m_Questionnaire Is Nothing Then
            ' Built from the current title and type only when no questionnaire was supplied.
            m_Questionnaire = New CQuestionnaire(Me.txtCode.Text, oTypeQuestionnaire, Now)
        End If
        RefreshButtons()

        Dim frmQuest As New frmQuestionnaireQuestions
        If frmQuest.ShowEdit(m_Questions, Me.txtCode.Text) Then
            ' Clearing the DataSource first forces the list to reload even if the same list object
            ' is bound again.
            Me.lstQuestions.DataSource = Nothing
            Me.lstQuestions.DataSource = oTypeQuestionnaire.Questions
            Me.HSQuestions.Minimum = 0
            ' With LargeChange = 1, Value can reach Maximum, so Count - 1 makes the last question
            ' reachable. For 5 questions the values run 0 to 4; an empty list keeps 0 alone, where
            ' Value = 0 would be out of range.
            Me.HSQuestions.Maximum = Math.Max(Me.lstQuestions.Items.Count - 1, 0)
            Me.HSQuestions.Value = 0

            If Me.lstQuestions.Items.Count > 0 Then Me.lstQuestions.SelectedIndex = 0
            RefreshButtons()
        End If
        'Fin de Private Sub cmdModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifier.Click
    End Sub

    ''' Méthodes : cmdCancel_Click()
    ''' annuler
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' retour : Pas une donnée de retour
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_Return = CRDialog.Annuler
        Me.Close()
        'Fin de Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    End Sub

    ''' Méthodes : cboTypesQuestionnaires_SelectedIndexChanged() 
    ''' indice de sélection modifié 
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs 
    ''' retour : Pas une donnée de retour
    ''' Le type de l'élément sélectionné dans la liste
    Private Sub cboTypesQuestionnaires_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypesQuestionnaires.SelectedIndexChanged
        Dim oTypeQuestionnaire As CTypeQuestionnaire = Me.cboTypesQuestionnaires.SelectedItem
        Me.lstQuestions.DataSource = oTypeQuestionnaire.Questions
        Me.HSQuestions.Minimum = 0
        Me.HSQuestions.Maximum = Math.Max(Me.lstQuestions.Items.Count - 1, 0)
        Me.HSQuestions.Value = 0

        If Me.lstQuestions.Items.Count > 0 Then Me.lstQuestions.SelectedIndex = 0
        RefreshButtons()
        'Fin de Private Sub cboTypesQuestionnaires_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypesQuestionnaires.SelectedIndexChanged
    End Sub

    ''' Méthodes : HSQuestions_ValueChanged()
    ''' La valeur de scrollbar modifiée
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' retour : Pas une donnée de retour
    Private Sub HSQuestions_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HSQuestions.ValueChanged
        RefreshButtons()
        'Fin de Private Sub HSQuestions_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HSQuestions.ValueChanged
    End Sub

    ''' Méthodes : cmdPrendre_Click()
    ''' clic Bouton (sender)
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs 
    ''' retour : Pas une donnée de retour
    ''' l'élément sélectionné dans la liste
    Private Sub cmdPrendre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrendre.Click
        ' SelectedItem is only non-null here because cmdPrendre is visible only while lstQuestions
        ' has a selection.
        Dim objQuestionModele As CQuestion = Me.lstQuestions.SelectedItem
        ' Adds a copy so the model question in the type's list is not shared with the
        ' questionnaire. There is no duplicate check, so the same model can be added more than
        ' once, up to the cap of three.
        Dim objQuestion As CQuestion = objQuestionModele.Clone
        Me.m_Questions.Add(objQuestion)
        ' Moves to the next model question after an add. At the last one it steps back one, and
        ' with a single question it stays put. Setting Value raises ValueChanged, which resyncs
        ' the list. When Value is unchanged no event fires, so RefreshButtons is called explicitly
        ' below.
        Me.HSQuestions.Value = IIf(Me.HSQuestions.Value < Me.HSQuestions.Maximum, Me.HSQuestions.Value + 1, IIf(Me.HSQuestions.Value > Me.HSQuestions.Minimum, Me.HSQuestions.Value - 1, Me.HSQuestions.Value))
        RefreshButtons()
        'Fin de Private Sub cmdPrendre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrendre.Click
    End Sub

    ''' Méthodes : cmdGo360_Click()
    ''' clic Bouton Go 360 (sender)
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' retour : Pas une donnée de retour
    Private Sub cmdGo360_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo360.Click
        If ChampsOk(True) Then
            'Pour pouvoir renommer le questionnaire, réécrire ses champs dans le cas ou il a été modifié
            m_Questionnaire.Code = Me.txtCode.Text
            m_Questionnaire.TypeQuestionnaire = Me.cboTypesQuestionnaires.SelectedItem
            m_Questionnaire.DateNew = Now
            m_Questionnaire.SetQuestions(m_Questions)
            Dim dlg As Integer
            Dim objReunion As New CReunion(m_Questionnaire)
            dlg = objReunion.DialogNew
            ' Any non-zero result from DialogNew counts as confirmation. On zero the form stays
            ' open and nothing is recorded.
            If dlg Then
                m_Questionnaire.AddReunion(objReunion)
                ' Runned is set only once the meeting has actually been added.
                m_Questionnaire.Runned = True
                m_Return = CRDialog.NouveauQuestionnaireEtReunion
                Me.Close()
            End If

        End If
        'Fin de Private Sub cmdGo360_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo360.Click
    End Sub

    ''' Méthodes : RefreshButtons()
    ''' Actualiser les boutons 
    ''' accepte en entrée : Pas de données en entrée
    ''' retour : Pas une donnée de retour
    Private Sub RefreshButtons()
        If Me.lstQuestions.Items.Count > 0 Then
            ' The list is hidden, and the scrollbar is the real navigator. Its Value drives the
            ' selection, and lblQuestion shows the question's text.
            Me.lstQuestions.SelectedIndex = Me.HSQuestions.Value
            Dim oQuestion As CQuestion = Me.lstQuestions.SelectedItem
            Me.lblQuestion.Text = oQuestion.Texte
        End If
        Me.cmdGo360.Enabled = Trim(Me.txtCode.Text) <> "" And Me.m_Questions.Count > 0
        Me.cmdOk.Enabled = Trim(Me.txtCode.Text) <> "" And Me.m_Questions.Count > 0
        Me.cmdModifier.Visible = Me.m_Questions.Count >= 0
        Me.cmdModifier.Enabled = Me.lstQuestions.SelectedIndex >= 0 Or Me.cboTypesQuestionnaires.SelectedIndex = Me.cboTypesQuestionnaires.Items.Count - 1
        Me.cmdPrendre.Visible = Me.lstQuestions.SelectedIndex >= 0
        ' Caps the chosen questions at three, matching the "n/3" and "Complet" display below.
        Me.cmdPrendre.Enabled = Me.m_Questions.Count < 3
        Me.HSQuestions.Visible = Me.lstQuestions.Items.Count > 0
        Me.pnl1.Visible = Me.m_Questions.Count >= 0
        Me.lblNbQuestionsChoisies.Visible = True
        Me.lblNbQuestions.Visible = Me.lstQuestions.SelectedIndex >= 0
        Me.lblQuestion.Visible = Me.lstQuestions.SelectedIndex >= 0

        ' For index 2 of 5 this gives "Question 3 / 5". With no selection it would read "Question
        ' 0 / n", but the label is then hidden.
        Me.lblNbQuestions.Text = "Question " & CStr(Me.lstQuestions.SelectedIndex + 1) & " / " & CStr(Me.lstQuestions.Items.Count)
        Me.lblNbQuestionsChoisies.Text = IIf(Me.m_Questions.Count = 3, "Complet", CStr(Me.m_Questions.Count) & "/3")
        ' The progress bar grows by 16 pixels per question: 0, 16, 32, 48. At three it still fits
        ' inside pnl1, as 4 + 48 fits within 56.
        Me.pnl2.Width = 16 * Me.m_Questions.Count
        'Fin de Private Sub RefreshButtons()
    End Sub

    ''' Méthodes : cmdOk_Click()
    ''' clic Bouton ( sender)
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' retour : Pas une donnée de retour
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If ChampsOk() Then
            Me.Close()
        End If
        'Fin de Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
    End Sub

    ''' Méthodes : MenuItem2_Click()
    ''' clic menu quitter ( sender)
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' retour : Pas une donnée de retour
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    ''' Méthodes :okpour annuler()
    ''' retour : Boolean
    Private Function okpourannuler() As Boolean
        Dim bRet As Boolean
        ' Abandonment means a blank title and either no questionnaire object or no chosen
        ' questions.
        bRet = (m_Questionnaire Is Nothing And Trim(Me.txtCode.Text) = "")
        bRet = bRet Or (Not m_Questionnaire Is Nothing And m_Questions.Count = 0 And Trim(Me.txtCode.Text) = "")
        Return bRet
        'Fin de Private Function okpourannuler() As Boolean
    End Function

    ''' Méthodes : frmQuestionnaireNew_Closing( )
    ''' Fermeture frmQuestionnaireNew
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs
    ''' retour : Pas une donnée de retour
    Private Sub frmQuestionnaireNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Order matters. An explicit cancel is kept as is. A blank form counts as a cancel rather
        ' than a validation error. Valid fields are written back into m_Questionnaire. Anything
        ' else blocks the close after ChampsOk has shown its message.
        If m_Return = CRDialog.Annuler Then
        ElseIf okpourannuler() Then
            m_Return = CRDialog.Annuler
        ElseIf ChampsOk() Then
            'Pour pouvoir renommer le questionnaire, réécrire ses champs dans le cas ou il a été modifié
            m_Questionnaire.Code = Me.txtCode.Text
            m_Questionnaire.TypeQuestionnaire = Me.cboTypesQuestionnaires.SelectedItem
            m_Questionnaire.DateNew = Now
            m_Questionnaire.SetQuestions(m_Questions)
        Else
            e.Cancel = True
        End If
        'Fin de Private Sub frmQuestionnaireNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    End Sub

    ''' Méthodes : txtCode_TextChanged()
    ''' Changer
    ''' accepte en entrée : ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' retour : Pas une donnée de retour
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        RefreshButtons()
        'Fin de Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
    End Sub
#End Region

End Class
