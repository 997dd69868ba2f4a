''' <summary>The display's language packs, one INI file each in AppData\lang.</summary>
Module LingueManagement
    ''' <summary>A language pack of the display: the language and package ids a project records.</summary>
    Public Class LangPack
        Public Property LANG_ID() As String = ""
        Public Property PACKAGE_ID() As Integer
        Public Property Name() As String = ""

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public glPacks As New List(Of LangPack)

    ''' <summary>
    ''' Reads every pack of AppData\lang ([PACK] LANG_ID, PACKAGE_ID, NAME) into glPacks; a pack
    ''' without a language or a package id is skipped. Returns 1 when any pack was found, else 0.
    ''' </summary>
    Public Function LoadLangPackDisp() As Integer
        Dim buffer As String
        Dim n As Integer
        glPacks.Clear()
        If Not System.IO.Directory.Exists(glPathCOMMON_APPDATA & "\lang") Then Return 0
        For Each f As String In System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\lang", "*.ini")
            Dim p As New LangPack
            buffer = Space(255)
            n = GetPrivateProfileString("PACK", "LANG_ID", "", buffer, 255, f)
            p.LANG_ID = Strings.Left(buffer, n)
            buffer = Space(255)
            n = GetPrivateProfileString("PACK", "PACKAGE_ID", "", buffer, 255, f)
            p.PACKAGE_ID = CInt(Val(Strings.Left(buffer, n)))
            buffer = Space(255)
            n = GetPrivateProfileString("PACK", "NAME", "", buffer, 255, f)
            p.Name = Strings.Left(buffer, n)
            If p.LANG_ID <> "" And p.PACKAGE_ID > 0 Then glPacks.Add(p)
        Next
        If glPacks.Count > 0 Then Return 1
        Return 0
    End Function
End Module
