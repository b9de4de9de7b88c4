' Modal dialog that asks one multiple-choice question and returns the chosen answer number.
' DialogAsk shows the question text and up to five radio buttons, one per choice counted by
' NbChoix, then blocks in ShowDialog. Each radio button's CheckedChanged handler writes its
' number, 1 to 5, into the shared m_Reponse. Ok closes the form only once that value is non-zero,
' and the same CReponse object is then returned to the caller.
Option Explicit On 
Public Class frmQuestionAsk
    Const FRM_NAME As String = "questionask"

    'This call is required by the Windows Form Designer.
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Created once per form instance, so a second DialogAsk call on the same form starts with the
    ''' previous answer.
    ''' </summary>
    Private m_Reponse As New CReponse

    Public Function DialogAsk(ByVal objQuestion As CQuestion) As CReponse
        ' charge question
        lbltexte.Text = objQuestion.Texte
        ' Buttons beyond the choice count are blanked and hidden; for example, with NbChoix = 3,
        ' options 4 and 5 are invisible.
        Dim intNbChoix As Integer = objQuestion.NbChoix
        optReponse1.Text = CStr(IIf(intNbChoix >= 1, objQuestion(1), ""))
        optReponse1.Visible = (intNbChoix >= 1)
        optReponse2.Text = CStr(IIf(intNbChoix >= 2, objQuestion(2), ""))
        optReponse2.Visible = (intNbChoix >= 2)
        optReponse3.Text = CStr(IIf(intNbChoix >= 3, objQuestion(3), ""))
        optReponse3.Visible = (intNbChoix >= 3)
        optReponse4.Text = CStr(IIf(intNbChoix >= 4, objQuestion(4), ""))
        optReponse4.Visible = (intNbChoix >= 4)
        optReponse5.Text = CStr(IIf(intNbChoix >= 5, objQuestion(5), ""))
        optReponse5.Visible = (intNbChoix >= 5)
        ShowDialog()
        ' Closing the window without Valider also ends ShowDialog, so the returned Value is
        ' whatever was last set.
        Return m_Reponse
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If m_Reponse.Value = 0 Then
            Dim strLib As String
            strLib = GetTextelangue("Merci de répondre à la question avant de valider", "Please answer the question before confirming")
            MsgBox(strLib, MsgBoxStyle.Information, NOM_APPLI)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub optReponse1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReponse1.CheckedChanged
        ' CheckedChanged fires on any change of Checked, including unchecking, so Value holds the
        ' number of whichever handler ran last.
        m_Reponse.Value = 1
    End Sub

    Private Sub optReponse2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReponse2.CheckedChanged
        m_Reponse.Value = 2
    End Sub

    Private Sub optReponse3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReponse3.CheckedChanged
        m_Reponse.Value = 3
    End Sub

    Private Sub optReponse4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReponse4.CheckedChanged
        m_Reponse.Value = 4
    End Sub

    Private Sub optReponse5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReponse5.CheckedChanged
        m_Reponse.Value = 5
    End Sub

    Private Sub Loadlanguage()
        ' libéllés frm
        Me.Text = GetTextelangue("Question", "Question")
        ' libéllés controles
        cmdOk.Text = GetTextelangue("Valider", "Confirm")
    End Sub

    Private Sub frmQuestionAsk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loadlanguage()
    End Sub

End Class
