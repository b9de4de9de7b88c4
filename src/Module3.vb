Imports Microsoft.WindowsCE.Forms
Imports Microsoft.Win32
''' <summary>
''' Produces and checks an activation key that ties a user number to a per-device install number.
''' GetNumInstall creates the install number once with GenererNumInstall and keeps it in the "G"
''' settings section. LicenceGenererCle derives a ten-letter key from the last ten characters of the
''' install number and the user number. ClefOk regenerates that key and compares it with a given
''' one. LicenceOk runs the same check on the stored user number and key, which SaveCleNumUser
''' writes.
''' </summary>
Friend Module Module3
    ' Déclarations pour générer la clé
    Const SECTION_GENERAL As String = "G"
    Const KEY_NUM_INSTALL As String = "I"
    Const KEY_CLE As String = "C"
    Const KEY_NUM_USER As String = "U"
    ''' <summary>
    ''' Length of the install number when major and minor version each fit in two digits: 2 vendor +
    ''' 4 version + 1 year + 1 month + 2 day + 1 hour + 2 minute + 3 random.
    ''' </summary>
    Const NUM_INSTALL_NBCHAR As Integer = 16
    ''' <summary>
    ''' Also the cut length for the install number, so only its trailing ten characters, from the
    ''' year digit onward, feed the key.
    ''' </summary>
    Const NUM_USER_NBCHAR As Integer = 10
    Const NUM_REVENDEUR_NBCHAR As Integer = 4
    Const CODE_REVENDEUR As String = "01"
    Function GenererNumInstall() As String
        Dim i As Long
        Dim astrSourceUserInstall As String = "123456789ABC"
        Dim astrSourceUserInstall1 As String = "123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim strCodeInstall As String = ""
        Dim strPartA1 As String = ""
        Dim strChar As String
        Dim strCodeInstallComplet As String

        ' Initialisation random
        Randomize(Second(Now))

        ' *** Code d'install *** 
        '  2 premiers chiffres : Code revendeur

        ' Génération du code license user
        Do
            ' Draws three characters and redraws all three whenever one is the letter O, the digit
            ' zero or the letter I.
            For i = 1 To 3
                ' Int truncates and Rnd stays below 1, so digits range from "0" to "8" (about 70 %
                ' of draws) and letters from "A" to "Z".
                strChar = Chr(Int(IIf(Rnd() > 0.3, 48 + (Rnd() * 9), 65 + (Rnd() * 26))))
                strPartA1 = strPartA1 & strChar
            Next i
            ' On recommence si Y compris : des O ou des I
            If InStr(strPartA1, "O") > 0 Or InStr(strPartA1, "0") Or InStr(strPartA1, "I") > 0 Then
                strPartA1 = ""
            Else
                Exit Do
            End If
        Loop

        ' Code revendeur
        strCodeInstall = CODE_REVENDEUR
        ' Version
        strCodeInstall = strCodeInstall & Format(Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major, "00") & Format(Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor, "00")
        ' Code année sur 1994, 1995 : 4 ou 5, etc.
        strCodeInstall = strCodeInstall & Right(Format(Year(Now), "0"), 1)

        ' Code mois
        strCodeInstall = strCodeInstall & Mid(astrSourceUserInstall, Month(Now), 1)

        ' Code jour sur 2 caractères
        strCodeInstall = strCodeInstall & Format(Day(Now), "00")

        ' Code heure : de 0 à 23 h, du 1er au 24e caractère
        strCodeInstall = strCodeInstall & Mid(astrSourceUserInstall1, Hour(Now) + 1, 1)

        ' Month and hour each take one character: month 10 maps to "A", and hour 14 maps to the
        ' 15th character of the hour alphabet, "F". The minute fills the last two digits.
        strCodeInstall = strCodeInstall & Format(Minute(Now), "00")

        ' The random part is appended last, so it always falls inside the ten characters the key
        ' is built from.
        strCodeInstallComplet = strCodeInstall & strPartA1

        Return strCodeInstallComplet
    End Function

    Function LicenceGenererCle(ByVal strNumInstall As String, ByVal strNumUser As String) As String
        Dim i As Long
        Dim strInstallCut As String
        Dim strUserCut As String
        Dim strCle As String
        Dim strTemp As String

        ' Right returns the whole string when it is shorter than ten, so the length checks below
        ' catch short or empty numbers and return "".
        strInstallCut = Right(strNumInstall, NUM_USER_NBCHAR)
        strUserCut = Right(strNumUser, NUM_USER_NBCHAR)

        If Len(strInstallCut) <> NUM_USER_NBCHAR Then
            ' Clé d'activation invalide
            LicenceGenererCle = ""
            Exit Function
        End If

        If Len(strUserCut) <> NUM_USER_NBCHAR Then
            ' Clé d'activation invalide
            LicenceGenererCle = ""
            Exit Function
        End If

        For i = 1 To Len(strInstallCut)
            ' Each position becomes a letter from the product of the two character codes mod 26.
            ' For "A" (65) with "1" (49): 3185 mod 26 = 13, and 13 + 65 gives "N".
            strTemp = strTemp & Chr(((Asc(Mid(strInstallCut, i, 1)) * 1 * Asc(Mid(strUserCut, i, 1))) Mod 26) + 65)
        Next i

        LicenceGenererCle = strTemp
    End Function

    Private Function GetCle() As String
        Dim temp As String
        ' A missing key reads as "".
        temp = GetSetting(NOM_APPLI, SECTION_GENERAL, KEY_CLE, "")
        GetCle = temp
    End Function

    Function GetNumUser() As String
        Dim temp As String
        temp = GetSetting(NOM_APPLI, SECTION_GENERAL, KEY_NUM_USER, "")
        GetNumUser = temp
    End Function

    Function GetNumInstall() As String
        Dim temp As String
        ' "$" marks an absent setting. Only the first call generates and saves a number, so the
        ' same install number, and thus the same key, holds across runs.
        temp = GetSetting(NOM_APPLI, SECTION_GENERAL, KEY_NUM_INSTALL, "$")
        If temp = "$" Then
            temp = GenererNumInstall()
            SaveSetting(NOM_APPLI, SECTION_GENERAL, KEY_NUM_INSTALL, temp)
        End If
        GetNumInstall = temp
    End Function

    Function ClefOk(ByVal strNumUser As String, ByVal strCle As String) As Boolean
        Dim strNumInstall As String
        Dim strTemp As String

        strNumInstall = GetNumInstall()
        strTemp = LicenceGenererCle(strNumInstall, strNumUser)
        ' LicenceGenererCle returns "" for numbers shorter than ten characters, so the empty-key
        ' test stops an empty key from matching that result.
        ClefOk = (strTemp = strCle) And strCle <> ""
    End Function

    Function LicenceOk() As Boolean
        Dim strNumUser As String
        Dim strCle As String

        strNumUser = GetNumUser()
        strCle = GetCle()
        ' Goes through GetNumInstall, so on a device with no stored install number this call
        ' creates one.
        LicenceOk = ClefOk(strNumUser, strCle)
    End Function

    Sub SaveCleNumUser(ByVal strNumUser As String, ByVal strCle As String)
        ' Stores the pair exactly as given.
        SaveSetting(NOM_APPLI, SECTION_GENERAL, KEY_NUM_USER, strNumUser)
        SaveSetting(NOM_APPLI, SECTION_GENERAL, KEY_CLE, strCle)
    End Sub
End Module
