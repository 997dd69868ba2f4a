''' <summary>
''' The project file: tvideocfg.ini holds the whole project (system values, skin, pages, items and
''' their properties, and the computer that wrote it); a .jtv file is that file in an encrypted
''' archive.
''' </summary>
Module modProject
    Public Const PRJ_PROGRAM As String = "TiAxoluteNighterAndWhiceStation"
    Private Const PRJ_CODE As String = "YOUR_DECRYPT_CODE"

    ''' <summary>An INI file read whole: section, then key, both case-insensitive.</summary>
    Private Function ParseIni(ByVal file As String) As Dictionary(Of String, Dictionary(Of String, String))
        Dim ini As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Dim section As Dictionary(Of String, String) = Nothing
        For Each line As String In System.IO.File.ReadAllLines(file, System.Text.Encoding.UTF8)
            Dim t As String = line.Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                section = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                ini(t.Substring(1, t.Length - 2)) = section
            ElseIf section IsNot Nothing AndAlso t.IndexOf("="c) > 0 Then
                section(t.Substring(0, t.IndexOf("="c)).Trim()) = t.Substring(t.IndexOf("="c) + 1)
            End If
        Next
        Return ini
    End Function

    Private Function Key(ByVal section As Dictionary(Of String, String), ByVal name As String) As String
        Dim v As String = ""
        If section IsNot Nothing Then section.TryGetValue(name, v)
        Return If(v, "")
    End Function

    ''' <summary>Writes the whole of glMyPRJ, the skin and this computer's name into file.</summary>
    Public Sub WriteConfig(ByVal file As String)
        Dim s As New System.Text.StringBuilder
        Dim n As Integer
        s.AppendLine("[GENERALE]")
        s.AppendLine("PROGRAM=" & PRJ_PROGRAM)
        s.AppendLine("COMPUTER=" & System.Environment.MachineName)
        With glMyPRJ
            s.AppendLine("IsValidConf=" & .IsValidConf)
            s.AppendLine("LANG_ID=" & .LANG_ID)
            s.AppendLine("PACKAGE_ID=" & .PACKAGE_ID)
            s.AppendLine("IDSKIN=" & glIdSkin)
            s.AppendLine("ADD_PI=" & .ADD_PI)
            s.AppendLine("ADD_PE=" & .ADD_PE)
            s.AppendLine("PI_SEC=" & .PI_SEC)
            s.AppendLine("PI_AMPL=" & .PI_AMPL)
            s.AppendLine("A_PF=" & .A_PF)
            s.AppendLine("ABIL_CERCAPERSONE=" & .ABIL_CERCAPERSONE)
            s.AppendLine("MODO_CERCAPERSONE=" & .MODO_CERCAPERSONE)
            s.AppendLine("MASTERCLOCK=" & .MASTERCLOCK)
            s.AppendLine("PAGES=" & .Pagine.Count)
            For Each p As Pagina In .Pagine
                n += 1
                s.AppendLine("[PAGE" & n & "]")
                s.AppendLine("KEY=" & p.KEY)
                s.AppendLine("ParentL1=" & p.ParentL1)
                s.AppendLine("ParentL2=" & p.ParentL2)
                s.AppendLine("ParentL3=" & p.ParentL3)
                s.AppendLine("ParentL4=" & p.ParentL4)
                s.AppendLine("ParentL5=" & p.ParentL5)
                s.AppendLine("PageParent=" & p.PageParent)
                s.AppendLine("Configurated=" & p.Configurated)
                s.AppendLine("ITEMS=" & p.Items.Count)
                Dim m As Integer = 0
                For Each i As Item In p.Items
                    m += 1
                    s.AppendLine("[PAGE" & n & "_ITEM" & m & "]")
                    s.AppendLine("Key=" & i.Key)
                    s.AppendLine("ItemID=" & i.ItemID)
                    s.AppendLine("ItemType=" & i.ItemType)
                    s.AppendLine("Descri=" & i.Descri)
                    s.AppendLine("IsPresent=" & i.IsPresent)
                    s.AppendLine("IsConfigurable=" & i.IsConfigurable)
                    s.AppendLine("PageLink=" & i.PageLink)
                    s.AppendLine("ItemBitmap=" & i.ItemBitmap)
                    s.AppendLine("ItemBitmapEnum=" & i.ItemBitmapEnum)
                    s.AppendLine("EnumItem=" & i.EnumItem)
                    s.AppendLine("PROPS=" & i.MyProperties.Count)
                    Dim k As Integer = 0
                    For Each mp As MyProperty In i.MyProperties
                        k += 1
                        s.AppendLine("PROP" & k & "_KEY=" & mp.KEY)
                        s.AppendLine("PROP" & k & "_TYPE=" & If(mp.Value Is Nothing, "String", mp.Value.GetType().Name))
                        s.AppendLine("PROP" & k & "_VALUE=" & CStr(mp.Value))
                    Next
                Next
            Next
        End With
        System.IO.File.WriteAllText(file, s.ToString(), System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Rebuilds glMyPRJ and glIdSkin from file: 0 with ERROUT when it is not a project of this
    ''' program, 2 when another computer wrote it, 1 otherwise.
    ''' </summary>
    Public Function ReadConfig(ByVal file As String, ByRef ERROUT As String) As Integer
        Dim ini As Dictionary(Of String, Dictionary(Of String, String))
        Try
            ini = ParseIni(file)
        Catch ex As Exception
            ERROUT = ex.Message
            Return 0
        End Try
        Dim g As Dictionary(Of String, String) = Nothing
        ini.TryGetValue("GENERALE", g)
        If Key(g, "PROGRAM") <> PRJ_PROGRAM Then
            ERROUT = LoadResString(630)
            Return 0
        End If
        Dim prj As New Project
        With prj
            .IsValidConf = CInt(Val(Key(g, "IsValidConf")))
            .LANG_ID = Key(g, "LANG_ID")
            .PACKAGE_ID = CInt(Val(Key(g, "PACKAGE_ID")))
            .ADD_PI = CInt(Val(Key(g, "ADD_PI")))
            .ADD_PE = CInt(Val(Key(g, "ADD_PE")))
            .PI_SEC = Key(g, "PI_SEC") = "True"
            .PI_AMPL = Key(g, "PI_AMPL") = "True"
            .A_PF = CInt(Val(Key(g, "A_PF")))
            .ABIL_CERCAPERSONE = CInt(Val(Key(g, "ABIL_CERCAPERSONE")))
            .MODO_CERCAPERSONE = CInt(Val(Key(g, "MODO_CERCAPERSONE")))
            .MASTERCLOCK = Key(g, "MASTERCLOCK") = "True"
        End With
        For n As Integer = 1 To CInt(Val(Key(g, "PAGES")))
            Dim ps As Dictionary(Of String, String) = Nothing
            If Not ini.TryGetValue("PAGE" & n, ps) Then Continue For
            Dim p As Pagina = prj.Pagine.Add(Key(ps, "KEY"))
            p.KEY = Key(ps, "KEY")
            p.ParentL1 = Key(ps, "ParentL1")
            p.ParentL2 = Key(ps, "ParentL2")
            p.ParentL3 = Key(ps, "ParentL3")
            p.ParentL4 = Key(ps, "ParentL4")
            p.ParentL5 = Key(ps, "ParentL5")
            p.PageParent = Key(ps, "PageParent")
            p.Configurated = Key(ps, "Configurated") = "True"
            For m As Integer = 1 To CInt(Val(Key(ps, "ITEMS")))
                Dim its As Dictionary(Of String, String) = Nothing
                If Not ini.TryGetValue("PAGE" & n & "_ITEM" & m, its) Then Continue For
                Dim i As Item = p.Items.Add(Key(its, "Key"))
                i.Key = Key(its, "Key")
                i.ItemID = CInt(Val(Key(its, "ItemID")))
                i.ItemType = CInt(Val(Key(its, "ItemType")))
                i.Descri = Key(its, "Descri")
                i.IsPresent = Key(its, "IsPresent") = "True"
                i.IsConfigurable = Key(its, "IsConfigurable") = "True"
                i.PageLink = CInt(Val(Key(its, "PageLink")))
                i.ItemBitmap = Key(its, "ItemBitmap")
                i.ItemBitmapEnum = Key(its, "ItemBitmapEnum")
                i.EnumItem = CInt(Val(Key(its, "EnumItem")))
                For k As Integer = 1 To CInt(Val(Key(its, "PROPS")))
                    Dim mp As MyProperty = i.MyProperties.Add(Key(its, "PROP" & k & "_KEY"))
                    mp.KEY = Key(its, "PROP" & k & "_KEY")
                    mp.Value = Convert.ChangeType(Key(its, "PROP" & k & "_VALUE"), Type.GetType("System." & Key(its, "PROP" & k & "_TYPE")))
                Next
            Next
        Next
        glMyPRJ = prj
        glIdSkin = CInt(Val(Key(g, "IDSKIN")))
        If Key(g, "COMPUTER") <> System.Environment.MachineName Then Return 2
        Return 1
    End Function

    ''' <summary>Writes the project into the encrypted archive file; False with ERROUT on failure.</summary>
    Public Function SavePrj(ByVal file As String, ByRef ERROUT As String) As Boolean
        Dim cfg As String = glPathCOMMON_APPDATA & "\temp\tvideocfg.ini"
        Try
            System.IO.Directory.CreateDirectory(glPathCOMMON_APPDATA & "\temp")
            WriteConfig(cfg)
            Dim zip As New dznet.CDZipNET
            zip.ZIPFile = file
            zip.ItemList.Add(cfg)
            zip.EncryptFlag = True
            zip.EncryptCode = PRJ_CODE
            zip.ActionDZ = dznet.ZIPACTION.ZIP_ADD
            If zip.ErrorCode <> dznet.ZIPRESPONSE.DZEOK Then
                ERROUT = LoadResString(82) & " " & zip.ErrorCode.ToString
                Return False
            End If
            Return True
        Catch ex As Exception
            ERROUT = ex.Message
            Return False
        End Try
    End Function
End Module
