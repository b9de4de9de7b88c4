''' <summary>
''' Dialog where the user enters a user number and licence key for the install number shown. On load
''' it words its labels by the saved licence state, displays the install number (creating it on
''' first use) and prefills the stored user number. OK checks the typed pair with ClefOk and saves
''' it only when it matches.
''' </summary>
Public Class frmLicenceEnter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Dim strCle As String
        Dim strNumUser As String
        Dim licence As Boolean

        ' Trimmed, so stray spaces around the entries do not affect the comparison.
        strCle = Trim(txtCle.Text)
        strNumUser = Trim(txtNumUser.Text)

        licence = ClefOk(strNumUser, strCle)
        If licence Then
            MsgBox(GetTextelangue("Licence valide", "Licence OK"), MsgBoxStyle.OKOnly Or MsgBoxStyle.Information, NOM_APPLI)
            ' Saved only after ClefOk succeeds, so LicenceOk later reads a pair that matches this
            ' install number.
            SaveCleNumUser(strNumUser, strCle)
            Me.Close()
        Else
            MsgBox(GetTextelangue("Licence invalide", "Invalid licence number"), MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, NOM_APPLI)
            ' The entry is left for correction, and nothing is stored on failure.
            txtCle.Focus()
        End If

    End Sub

    Private Sub Loadlanguage()

        ' The label texts follow the saved pair, not what is typed, so reopening after a
        ' successful OK shows the valid state.
        If LicenceOk() Then
            lblAide.Text = GetTextelangue("Licence VALIDE", "Licence OK")
            lblSite.Text = GetTextelangue("Téléchargement, fichiers de langues, nouveautés et support sur", "Download new versions, other languages files, news and support on") & " www.vendor-site.example"
            lblAide.ForeColor = System.Drawing.Color.Blue
            lblSite.ForeColor = System.Drawing.Color.Red
        Else
            lblAide.Text = GetTextelangue("Entrez votre numéro d'utilisateur et votre numéro de licence ci-dessous :", "Enter your user number and licence number above and validate:")
            lblSite.Text = GetTextelangue("Pour obtenir un numéro de licence, consultez le site internet", "To get a licence number, go to the web site") & " www.vendor-site.example"
            lblAide.ForeColor = System.Drawing.Color.Black
            lblSite.ForeColor = System.Drawing.Color.Red
        End If

        lblNumInstall.Text = GetTextelangue("Numéro série :", "Serial number:")
        lblNumUser.Text = GetTextelangue("Numéro d'utilisateur :", "User number:")
        lblCle.Text = GetTextelangue("Numéro de licence :", "Licence number")
        cmdOk.Text = GetTextelangue("Ok", "Ok")

    End Sub

    Private Sub frmLicenceEnter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Loadlanguage()
        ' GetNumInstall may generate and save the install number here, before any key is checked.
        lblNumSerie.Text = GetNumInstall()
        txtNumUser.Text = GetNumUser()
    End Sub
End Class
