''' <summary>
''' The project file: tvideocfg.ini holds the whole project (system values, skin, pages, items and
''' their properties, and the computer that wrote it); a .jtv file is that file in an encrypted
''' archive.
''' </summary>
Module modProject
    ''' <summary>
    ''' Written as PROGRAM in the [GENERALE] section by WriteConfig and compared by ReadConfig,
    ''' which refuses any file whose PROGRAM differs.
    ''' </summary>
    Public Const PRJ_PROGRAM As String = "TiAxoluteNighterAndWhiceStation"
    ''' <summary>
    ''' SavePrj passes this as the archive code, and WriteArchive turns encryption on for any code
    ''' other than "".
    ''' </summary>
    Private Const PRJ_CODE As String = "YOUR_DECRYPT_CODE"

    ''' <summary>Key name of section in an INI file read by ParseIni; "" when missing.</summary>
    Private Function Key(ByVal ini As Dictionary(Of String, Dictionary(Of String, String)), ByVal section As String, ByVal name As String) As String
        ' Every read in ReadConfig goes through here, so a missing key gives "", which Val turns
        ' into 0 and which the = "True" checks turn into False.
        Return IniValue(ini, section, name, "")
    End Function

    ''' <summary>Writes the whole of glMyPRJ, the skin and this computer's name into file.</summary>
    Public Sub WriteConfig(ByVal file As String)
        Dim s As New System.Text.StringBuilder
        ' Counts pages from 1, so the section names match ReadConfig's loop, which also starts at
        ' 1.
        Dim n As Integer
        s.AppendLine("[GENERALE]")
        s.AppendLine("PROGRAM=" & PRJ_PROGRAM)
        s.AppendLine("COMPUTER=" & System.Environment.MachineName)
        With glMyPRJ
            s.AppendLine("IsValidConf=" & .IsValidConf)
            s.AppendLine("LANG_ID=" & .LANG_ID)
            s.AppendLine("PACKAGE_ID=" & .PACKAGE_ID)
            ' The skin comes from glIdSkin, not from glMyPRJ, and ReadConfig puts it back into
            ' glIdSkin.
            s.AppendLine("IDSKIN=" & glIdSkin)
            s.AppendLine("ADD_PI=" & .ADD_PI)
            s.AppendLine("ADD_PE=" & .ADD_PE)
            ' A Boolean joined into a string gives "True" or "False", and ReadConfig treats only
            ' the exact text "True" as set.
            s.AppendLine("PI_SEC=" & .PI_SEC)
            s.AppendLine("PI_AMPL=" & .PI_AMPL)
            s.AppendLine("A_PF=" & .A_PF)
            s.AppendLine("ABIL_CERCAPERSONE=" & .ABIL_CERCAPERSONE)
            s.AppendLine("MODO_CERCAPERSONE=" & .MODO_CERCAPERSONE)
            s.AppendLine("MASTERCLOCK=" & .MASTERCLOCK)
            ' ReadConfig uses this count as its loop bound, so it must match the [PAGEn] sections
            ' written below.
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
                    ' The section name joins the page and item positions, e.g. the third item of
                    ' the second page is [PAGE2_ITEM3].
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
                    ' Properties are not given sections of their own; they are numbered keys
                    ' inside their item's section, e.g. PROP2_KEY.
                    s.AppendLine("PROPS=" & i.MyProperties.Count)
                    Dim k As Integer = 0
                    For Each mp As MyProperty In i.MyProperties
                        k += 1
                        s.AppendLine("PROP" & k & "_KEY=" & mp.KEY)
                        ' Records the short name of the value's runtime type, e.g. Int32 or
                        ' Boolean, which ReadConfig prefixes with "System." to rebuild the type; a
                        ' Nothing value is recorded as String and its VALUE line ends right after
                        ' "=".
                        s.AppendLine("PROP" & k & "_TYPE=" & If(mp.Value Is Nothing, "String", mp.Value.GetType().Name))
                        s.AppendLine("PROP" & k & "_VALUE=" & CStr(mp.Value))
                    Next
                Next
            Next
        End With
        ' The whole text is written in one call and replaces any earlier content of file.
        System.IO.File.WriteAllText(file, s.ToString(), System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Rebuilds glMyPRJ and glIdSkin from file: 0 with ERROUT when it is not a project of this
    ''' program, 2 when another computer wrote it, 1 otherwise.
    ''' </summary>
    Public Function ReadConfig(ByVal file As String, ByRef ERROUT As String) As Integer
        ' Reads the whole file at once into a section-to-key-to-value dictionary.
        Dim ini As Dictionary(Of String, Dictionary(Of String, String)) = ParseIni(file)
        Dim g As String = "GENERALE"
        ' Checked before anything is built, so on refusal glMyPRJ and glIdSkin keep their values.
        If Key(ini, g, "PROGRAM") <> PRJ_PROGRAM Then
            ERROUT = LoadResString(630)
            Return 0
        End If
        ' The project is built apart and assigned only at the end, so an exception part way
        ' through, e.g. from Convert.ChangeType, leaves glMyPRJ as it was.
        Dim prj As New Project
        With prj
            ' Val does not throw on bad text: "" gives 0 and "12abc" gives 12.
            .IsValidConf = CInt(Val(Key(ini, g, "IsValidConf")))
            .LANG_ID = Key(ini, g, "LANG_ID")
            .PACKAGE_ID = CInt(Val(Key(ini, g, "PACKAGE_ID")))
            .ADD_PI = CInt(Val(Key(ini, g, "ADD_PI")))
            .ADD_PE = CInt(Val(Key(ini, g, "ADD_PE")))
            .PI_SEC = Key(ini, g, "PI_SEC") = "True"
            .PI_AMPL = Key(ini, g, "PI_AMPL") = "True"
            .A_PF = CInt(Val(Key(ini, g, "A_PF")))
            .ABIL_CERCAPERSONE = CInt(Val(Key(ini, g, "ABIL_CERCAPERSONE")))
            .MODO_CERCAPERSONE = CInt(Val(Key(ini, g, "MODO_CERCAPERSONE")))
            .MASTERCLOCK = Key(ini, g, "MASTERCLOCK") = "True"
        End With
        ' A missing or zero PAGES count gives a project with no pages.
        For n As Integer = 1 To CInt(Val(Key(ini, g, "PAGES")))
            Dim ps As String = "PAGE" & n
            Dim p As Pagina = prj.Pagine.Add(Key(ini, ps, "KEY"))
            p.KEY = Key(ini, ps, "KEY")
            p.ParentL1 = Key(ini, ps, "ParentL1")
            p.ParentL2 = Key(ini, ps, "ParentL2")
            p.ParentL3 = Key(ini, ps, "ParentL3")
            p.ParentL4 = Key(ini, ps, "ParentL4")
            p.ParentL5 = Key(ini, ps, "ParentL5")
            p.PageParent = Key(ini, ps, "PageParent")
            p.Configurated = Key(ini, ps, "Configurated") = "True"
            For m As Integer = 1 To CInt(Val(Key(ini, ps, "ITEMS")))
                Dim its As String = "PAGE" & n & "_ITEM" & m
                Dim i As Item = p.Items.Add(Key(ini, its, "Key"))
                i.Key = Key(ini, its, "Key")
                i.ItemID = CInt(Val(Key(ini, its, "ItemID")))
                i.ItemType = CInt(Val(Key(ini, its, "ItemType")))
                i.Descri = Key(ini, its, "Descri")
                i.IsPresent = Key(ini, its, "IsPresent") = "True"
                i.IsConfigurable = Key(ini, its, "IsConfigurable") = "True"
                i.PageLink = CInt(Val(Key(ini, its, "PageLink")))
                i.ItemBitmap = Key(ini, its, "ItemBitmap")
                i.ItemBitmapEnum = Key(ini, its, "ItemBitmapEnum")
                i.EnumItem = CInt(Val(Key(ini, its, "EnumItem")))
                For k As Integer = 1 To CInt(Val(Key(ini, its, "PROPS")))
                    Dim mp As MyProperty = i.MyProperties.Add(Key(ini, its, "PROP" & k & "_KEY"))
                    mp.KEY = Key(ini, its, "PROP" & k & "_KEY")
                    ' Rebuilds the typed value, e.g. TYPE=Int32 and VALUE=5 give
                    ' Type.GetType("System.Int32") and the Integer 5; an empty VALUE with a
                    ' numeric type makes ChangeType throw.
                    mp.Value = Convert.ChangeType(Key(ini, its, "PROP" & k & "_VALUE"), Type.GetType("System." & Key(ini, its, "PROP" & k & "_TYPE")))
                Next
            Next
        Next
        ' The globals change only after every page, item and property has been read.
        glMyPRJ = prj
        glIdSkin = CInt(Val(Key(ini, g, "IDSKIN")))
        ' The computer is checked after the project is already loaded, so a result of 2 still
        ' means glMyPRJ was replaced.
        If Key(ini, g, "COMPUTER") <> System.Environment.MachineName Then Return 2
        Return 1
    End Function

    ''' <summary>Writes the project into the encrypted archive file; False with ERROUT on failure.</summary>
    Public Function SavePrj(ByVal file As String, ByRef ERROUT As String) As Boolean
        ' The configuration is written to a fixed temporary path, and only that one file goes into
        ' the archive.
        Dim cfg As String = glPathCOMMON_APPDATA & "\temp\tvideocfg.ini"
        Try
            System.IO.Directory.CreateDirectory(glPathCOMMON_APPDATA & "\temp")
            WriteConfig(cfg)
            Return WriteArchive(file, New List(Of String) From {cfg}, PRJ_CODE, ERROUT)
        Catch ex As Exception
            ERROUT = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Writes files into the archive file, encrypted when a code is given; False with ERROUT on failure.</summary>
    Public Function WriteArchive(ByVal file As String, ByVal files As List(Of String), ByVal code As String, ByRef ERROUT As String) As Boolean
        Dim zip As New dznet.CDZipNET
        zip.ZIPFile = file
        zip.ItemList.AddRange(files)
        ' An empty code leaves the archive unencrypted, as for the ring sets written by
        ' SavePrjRing.
        zip.EncryptFlag = code <> ""
        zip.EncryptCode = code
        ' ErrorCode is read right after ActionDZ is set, so every other property must be set
        ' before this line.
        zip.ActionDZ = dznet.ZIPACTION.ZIP_ADD
        If zip.ErrorCode = dznet.ZIPRESPONSE.DZEOK Then Return True
        ' The message is resource string 82 followed by the name of the error code.
        ERROUT = LoadResString(82) & " " & zip.ErrorCode.ToString
        Return False
    End Function
End Module
