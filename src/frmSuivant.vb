Public Class frmSuivant
    Inherits System.Windows.Forms.Form

    Private Const FRM_NAME As String = "suivant"

    ''' <summary>
    ''' Becomes True only after the user confirms the end of the survey; Dialog returns it to the
    ''' caller.
    ''' </summary>
    Private m_Fin As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Clears the flag, blocks until the modal form closes, then returns it: True ends the survey,
    ''' and False goes on to another person, including when the window is closed without either
    ''' button.
    ''' </summary>
    Public Function Dialog() As Boolean

        m_Fin = False
        ShowDialog()

        Dialog = m_Fin

    End Function

    Private Sub cmdSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuivant.Click

        ' Keeps the result False, so the caller continues with another person.
        m_Fin = False
        Me.Close()

    End Sub

    Private Sub cmdFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFin.Click
        Dim strmsg As String

        strmsg = GetTextelangue("Fin de l'enquête ?", "End of the survey?")

        ' Displays a dialog box with Yes and No buttons. 
        If MsgBox(strmsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, NOM_APPLI) = MsgBoxResult.Yes Then
            m_Fin = True
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Runs on Load, so every caption is set from its French and English pair before the form
    ''' appears.
    ''' </summary>
    Private Sub Loadlanguage()

        Me.Text = GetTextelangue("Merci", "Thank you")
        lblThanks.Text = GetTextelangue("Merci pour vos réponses", "Thank you for your answers")
        lblHelp1.Text = GetTextelangue("Cliquez sur 'AUTRE PERSONNE' et passez à votre voisin", "Clic on 'OTHER PERSON' and pass to your neighbour")
        cmdSuivant.Text = GetTextelangue("Autre personne", "Other person")
        cmdFin.Text = GetTextelangue("Fin de l'enquête", "End of the survey")


    End Sub

    Private Sub frmSuivant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loadlanguage()
    End Sub
End Class
