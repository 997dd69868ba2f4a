''' <summary>
''' The program's globals and shared routines.
''' </summary>
Module ModGen
    ' Where the shipped data lies (the AppData folder beside the exe) and where the user's files go.
    Public glPathCOMMON_APPDATA As String = System.IO.Path.GetDirectoryName(GetType(Project).Assembly.Location) & "\AppData"
    Public glPathDOCUMENTS As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\TiAxoluteDisplay"

    ' Command-line switches, read by My.MyApplication at start.
    Public glLogging As Boolean
    Public glNOCheck As Boolean
    Public glNoFRW As Boolean
    Public glNoFPGA As Boolean
    Public glPIC9600 As Boolean
    Public glGoUpgrade As Boolean
    Public glLangUpgrade As String = ""
    Public glForceEnd As Boolean

    ' The project being edited.
    Public glMyPRJ As New Project
    Public glFilePRJ As String = ""
    Public glCurPag As String = "0"
    Public glItemSelect As Integer = -1
    Public glChangePRJ As Boolean
    Public glSimula As Boolean

    ' The skin and its colours (OLE colours).
    Public glIdSkin As Integer
    Public glCurSkin As String = ""
    Public glColorItem As Integer
    Public glColorItemSel As Integer
    Public glForeColorItem As Integer
    Public glBgkColor As Integer
    Public ReadOnly glcDisplayFore As Color = Color.Black

    ' The display link.
    Public glComPort As Integer = 1
    Public glComSettings As Integer = 19200
    Public glcRetry4Cmd As Integer = 10

    ' The ring set.
    Public glMyRings As New Rings
    Public glSavedPrjRings As Boolean
    Public glMaxRing As Integer = 16
    Public glTextID As Integer

    ''' <summary>
    ''' Reads the string resource str&lt;id&gt;; an id with no text gives "".
    ''' </summary>
    Public Function LoadResString(ByVal id As Integer) As String
        Dim s As String = My.Resources.ResourceManager.GetString("str" & id, My.Resources.Culture)
        If s Is Nothing Then s = ""
        Return s
    End Function

    ''' <summary>
    ''' Gives every control of the form whose Tag holds a string id the text of that string, and
    ''' likewise the items of its tool strips.
    ''' </summary>
    Public Sub LoadResStrings(ByVal frm As Control)
        Dim s As String
        For Each ctl As Control In frm.Controls
            If IsNumeric(ctl.Tag) Then
                s = LoadResString(CInt(ctl.Tag))
                If s <> "" Then ctl.Text = s
            End If
            If TypeOf ctl Is ToolStrip Then
                For Each ti As ToolStripItem In CType(ctl, ToolStrip).Items
                    If IsNumeric(ti.Tag) Then
                        s = LoadResString(CInt(ti.Tag))
                        If s <> "" Then ti.Text = s
                    End If
                Next
            End If
            LoadResStrings(ctl)
        Next
    End Sub

    ''' <summary>Lays the form out right to left when the user's language is written that way.</summary>
    Public Sub SetRight2Left(ByVal frm As Form)
        If My.Application.UICulture.TextInfo.IsRightToLeft Then
            frm.RightToLeft = RightToLeft.Yes
            frm.RightToLeftLayout = True
        Else
            frm.RightToLeft = RightToLeft.No
            frm.RightToLeftLayout = False
        End If
    End Sub

    ''' <summary>Gives a small dialog its caption, size and fixed border, centred on its owner.</summary>
    Public Sub MakeDialog(ByVal frm As Form, ByVal caption As String, ByVal width As Integer, ByVal height As Integer)
        frm.Text = caption
        frm.ClientSize = New Size(width, height)
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.MaximizeBox = False
        frm.MinimizeBox = False
        frm.StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>
    ''' Whether a name can be shown on the display: not blank, and only characters of the
    ''' display's 8-bit character set (codes 32 to 255).
    ''' </summary>
    Public Function ValidateDescri(ByVal descri As Object) As Boolean
        Dim s As String = CStr(descri)
        If s Is Nothing OrElse Trim(s) = "" Then Return False
        For Each c As Char In s
            If AscW(c) < 32 OrElse AscW(c) > 255 Then Return False
        Next
        Return True
    End Function

    Private Function ReadIniLines(ByVal file As String) As List(Of String)
        If Not System.IO.File.Exists(file) Then Return New List(Of String)
        Return New List(Of String)(System.IO.File.ReadAllLines(file))
    End Function

    ''' <summary>Finds key in section of the INI lines: the line's index, or -1 (sectionEnd: where the section ends, -1 when missing).</summary>
    Private Function FindIniKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionEnd As Integer) As Integer
        Dim inSection As Boolean
        sectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = Trim(lines(i))
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                If inSection Then Return -1
                inSection = String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                If inSection Then sectionEnd = i + 1
            ElseIf inSection Then
                If t <> "" Then sectionEnd = i + 1
                Dim eq As Integer = t.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(t.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' An INI file read whole as the Win32 calls read it: section, then key, both case-insensitive;
    ''' the first section and key of a name count, values are trimmed and unquoted. A missing file
    ''' reads as empty.
    ''' </summary>
    Public Function ParseIni(ByVal file As String) As Dictionary(Of String, Dictionary(Of String, String))
        Dim ini As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Dim section As Dictionary(Of String, String) = Nothing
        For Each line As String In ReadIniLines(file)
            Dim t As String = Trim(line)
            Dim eq As Integer = t.IndexOf("="c)
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                section = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim name As String = t.Substring(1, t.Length - 2).Trim()
                If Not ini.ContainsKey(name) Then ini(name) = section
            ElseIf section IsNot Nothing AndAlso eq > 0 AndAlso Not section.ContainsKey(t.Substring(0, eq).Trim()) Then
                Dim value As String = t.Substring(eq + 1).Trim()
                If value.Length >= 2 AndAlso value.StartsWith("""") AndAlso value.EndsWith("""") Then value = value.Substring(1, value.Length - 2)
                section(t.Substring(0, eq).Trim()) = value
            End If
        Next
        Return ini
    End Function

    ''' <summary>The value of key in section of an INI file read by ParseIni, else lpDefault.</summary>
    Public Function IniValue(ByVal ini As Dictionary(Of String, Dictionary(Of String, String)), ByVal section As String, ByVal key As String, ByVal lpDefault As String) As String
        Dim s As Dictionary(Of String, String) = Nothing
        Dim value As String = Nothing
        If ini.TryGetValue(section, s) Then s.TryGetValue(key, value)
        Return If(value, lpDefault)
    End Function

    ''' <summary>
    ''' Reads key of section from an INI file as the Win32 call does: copies the value (or
    ''' lpDefault) into the start of the buffer, at most nSize - 1 characters, and returns how many.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = IniValue(ParseIni(lpFileName), lpApplicationName, lpKeyName, lpDefault)
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(0, nSize - 1))
        lpReturnedString = value & Mid(lpReturnedString, value.Length + 1)
        Return value.Length
    End Function

    ''' <summary>Writes key = value into section of an INI file, making the file and section when missing.</summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadIniLines(lpFileName)
        Dim sectionEnd As Integer
        Dim i As Integer = FindIniKey(lines, lpApplicationName, lpKeyName, sectionEnd)
        If i >= 0 Then
            lines(i) = lpKeyName & "=" & lpString
        ElseIf sectionEnd >= 0 Then
            lines.Insert(sectionEnd, lpKeyName & "=" & lpString)
        Else
            lines.Add("[" & lpApplicationName & "]")
            lines.Add(lpKeyName & "=" & lpString)
        End If
        System.IO.File.WriteAllLines(lpFileName, lines.ToArray())
        Return 1
    End Function
End Module
