' Modal language picker. It lists French, English and one entry for each file matching *.lng in
' the application folder, and preselects the language passed to Dialog. It returns the chosen
' entry in lower case, or the passed value unchanged if the form closes without OK.
Imports System.IO

Public Class frmLangues
    Private m_strlangue As String

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
    End Sub

    Private Sub langues_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstLangues.Items.Add("Français")
        lstLangues.Items.Add("English")
        Dim di As New IO.DirectoryInfo(AppPath())
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.lng")
        Dim fi As IO.FileInfo
        Dim strButton As String
        For Each fi In aryFi
            ' The entry text is the upper-cased first letter of the file name followed by
            ' suppfirstchar of the lower-cased name with .lng removed. Lower-casing it again on OK
            ' gives the name LoadConfig turns back into a file path.
            strButton = UCase(Strings.Left(fi.Name.ToString, 1)) & suppfirstchar(Replace(LCase(fi.Name), ".lng", ""), 1)
            lstLangues.Items.Add(strButton)
        Next
        Try
            ' Errors while matching the passed language are swallowed, so the form still opens.
            lstLangues.SelectedItem = UCase(Strings.Left(m_strlangue, 1)) & suppfirstchar(Replace(LCase(m_strlangue), ".lng", ""), 1)
        Catch ex As Exception
        End Try
    End Sub

    Public Function Dialog(strLangue As String) As String
        m_strlangue = strLangue
        ShowDialog()
        Return m_strlangue
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Me.lstLangues.SelectedItem Is Nothing Then
            MsgBox("Please select a language before continue")
            Exit Sub
        End If
        m_strlangue = LCase(Me.lstLangues.SelectedItem.ToString)
        Me.Close()
    End Sub

End Class
