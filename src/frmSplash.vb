''' <summary>
''' Modeless start-up window that shows the program version and either a beta expiry date or the
''' licence state, with captions in the current language. ShowSplash clears the shared flag
''' gbSplashAffiche and shows the form, which raises Load to fill the labels. The flag turns True
''' when the OK button gets focus, and OK closes the form.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
        'DO NOT remove it!!!
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    Private Const FRM_NAME As String = "splash"

    Public Sub ShowSplash()
        gbSplashAffiche = False
        lblTelecharger.Text = ""
        Me.Show()
        ' DoEvents lets the form paint before control returns to the caller, since no modal loop
        ' runs for a form opened with Show.
        Application.DoEvents()
    End Sub

    Private Sub Loadlanguage()
        lblHelp1.Text = GetTextelangue("Avec Meeting 360, améliorez simplement l'efficacité de vos réunions", "With Calromex, easily improve the efficiency of your meetings")
        lblTelecharger.Text = GetTextelangue("Téléchargement, fichiers de langues, nouveautés et support sur", "Download new versions, other languages files, news and support on") & " www.download-site.example"
        cmdOk.Text = GetTextelangue("Ok", "Ok")
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strVersion As String

        Call Loadlanguage()
        strVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor & "." & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Revision

        ' Any non-empty VERSION_BETA shows the expiry date and skips the licence check entirely.
        If VERSION_BETA <> "" Then
            lblVersion.Text = "Version Béta " & strVersion
            lblDateLimite.Text = "limitée au " & Format(gstrDateLimite, "Short Date")
        Else
            lblVersion.Text = "Version " & strVersion
            ' Blue marks a valid licence and red its absence.
            If LicenceOk() Then
                lblDateLimite.Text = GetTextelangue("Licence VALIDE", "Licence OK")
                lblVersion.ForeColor = Drawing.Color.Blue
            Else
                lblDateLimite.Text = GetTextelangue("Sans licence", "No licence")
                lblVersion.ForeColor = Drawing.Color.Red
            End If
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.GotFocus
        gbSplashAffiche = True
    End Sub

End Class
