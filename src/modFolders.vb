Imports System


Module modFolders
    ' folder Id enumeration
    Public Enum ceFolders
        PERSONAL = &H5
        PROGRAMS = &H2
        STARTUP = &H7
        FAVORITES = &H16
        FONTS = &H14
        STARTMENU = &HB
    End Enum

    ' Win32 function interfaces
    Private Declare Function SHGetSpecialFolderPath Lib "coredll.dll" (ByVal hwndOwner As Integer, ByVal lpszPath As String, ByVal nFolder As ceFolders, ByVal fCreate As Boolean) As Boolean

    ''' <summary>
    ''' The native call fills the 80-space buffer with a path ended by a null character, and the
    ''' text before the first null is returned. A call that fails or throws gives Nothing.
    ''' </summary>
    Public Function GetSpecialFolderPath(ByVal folder As ceFolders) As String
        Dim res As Boolean
        Dim path As String = New String(" ", 80)
        Try
            res = SHGetSpecialFolderPath(0, path, folder, False)
        Catch e As Exception
            Return Nothing
        End Try

        If (Not res) Then
            Return Nothing
        End If
        Return Split(path, vbNullChar)(0)

    End Function

    Public Function GetMyDocumentsDir() As String
        GetMyDocumentsDir = GetSpecialFolderPath(ceFolders.PERSONAL)
    End Function


    ''' <summary>
    ''' Removes the last NbChar characters: notes.xml with 4 gives notes. Asking for more than the
    ''' length gives an empty string.
    ''' </summary>
    Public Function SuppLastChar(ByVal chaine As String, ByVal NbChar As Integer)
        If NbChar > Len(chaine) Then
            SuppLastChar = ""
        Else
            SuppLastChar = Left(chaine, Len(chaine) - NbChar)
        End If
    End Function

    ''' <summary>
    ''' The same from the front: abcdef with 2 gives cdef.
    ''' </summary>
    Public Function suppfirstchar(ByVal chaine As String, ByVal NbChar As Integer)
        If NbChar > Len(chaine) Then
            suppfirstchar = ""
        Else
            suppfirstchar = Right(chaine, Len(chaine) - NbChar)
        End If
    End Function

    Public Function AppPath() As String

        ' CodeBase is a file URI. LocalPath turns it into a plain path, and GetDirectoryName drops
        ' the executable's name.
        Return System.IO.Path.GetDirectoryName(New Uri(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase).LocalPath)
    End Function
End Module
