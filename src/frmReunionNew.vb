''' <summary>
''' Modal dialog that starts a new CReunion session: DialogNew stores the object, shows its DateAff
''' and blocks in ShowDialog until a button closes the form. The Start handler copies the trimmed
''' comment into the object and calls Run360. The result that DialogNew hands back is
''' NouvelleReunion only when Run360 returns True, and Annuler otherwise.
''' </summary>
Public Class frmReunionNew
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    Private Const FRM_NAME As String = "reunionnew"
    Private m_Return As CRDialog
    Private m_Reunion As CReunion

    Public Function DialogNew(ByVal objReunion As CReunion) As Integer
        'implementation de Idialog
        m_Return = CRDialog.Annuler
        m_Reunion = objReunion
        lblDateNow.Text = objReunion.DateAff

        ShowDialog()
        Return m_Return
    End Function

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_Return = CRDialog.Annuler
        Me.Close()
    End Sub

    Private Sub cmdLancer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLancer.Click
        m_Reunion.Commentaire = Trim(txtCommentaire.Text)
        ' On False, m_Return keeps the Annuler set in DialogNew, yet the form still closes.
        If m_Reunion.Run360() Then
            m_Return = CRDialog.NouvelleReunion
        End If
        Me.Close()
    End Sub

    Private Sub Loadlanguage()
        Me.Text = GetTextelangue("Nouvelle enquête", "New survey")
        lblHour.Text = GetTextelangue("Il est", "It is")
        lblComment.Text = GetTextelangue("Entrez un commentaire si vous voulez:", "Enter a comment if you wish:")
        lblHelp.Text = GetTextelangue("Cliquez sur Démarrer et passez l'assistant numérique à la première personne", "Clic on Start and pass the digital assistant to the first person")
        cmdLancer.Text = GetTextelangue("Démarrer", "Start")
        cmdCancel.Text = GetTextelangue("Annule", "Cancel")
    End Sub

    Private Sub frmReunionNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Loadlanguage()
    End Sub
End Class
