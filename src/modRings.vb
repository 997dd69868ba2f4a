''' <summary>
''' The ring set file (.jtr): an archive of rings.ini (Number, RingEvent, Description, CLSID and
''' FileName of each ring) and the rings' .wav files, which live in tmpRingsPrj while edited.
''' </summary>
Module modRings
    Private ReadOnly Property RingsFolder() As String
        Get
            ' SavePrjRing takes the sound files from this folder, and LoadPrjRing extracts
            ' archives into it.
            Return glPathCOMMON_APPDATA & "\tmpRingsPrj"
        End Get
    End Property

    ''' <summary>Writes glMyRings and their sound files into file; False with msg on failure.</summary>
    Public Function SavePrjRing(ByVal file As String, ByRef msg As String) As Boolean
        Dim list As String = glPathCOMMON_APPDATA & "\temp\rings.ini"
        Dim n As Integer
        Try
            System.IO.Directory.CreateDirectory(glPathCOMMON_APPDATA & "\temp")
            Dim s As New System.Text.StringBuilder
            Dim files As New List(Of String)
            s.AppendLine("[RINGS]")
            s.AppendLine("COUNT=" & glMyRings.Count)
            For Each r As Ring In glMyRings
                n += 1
                s.AppendLine("[RING" & n & "]")
                s.AppendLine("Number=" & r.Number)
                s.AppendLine("RingEvent=" & r.RingEvent)
                s.AppendLine("Description=" & r.Description)
                s.AppendLine("CLSID=" & r.CLSID)
                s.AppendLine("FileName=" & r.FileName)
                ' Only rings with a file name add a sound, and that file must already be in
                ' RingsFolder.
                If r.FileName <> "" Then files.Add(RingsFolder & "\" & r.FileName)
            Next
            System.IO.File.WriteAllText(list, s.ToString(), System.Text.Encoding.UTF8)
            files.Add(list)
            ' The code is "", so ring set archives are not encrypted.
            Return WriteArchive(file, files, "", msg)
        Catch ex As Exception
            msg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Extracts file into tmpRingsPrj and rebuilds glMyRings from its list; False with msg on failure.</summary>
    Public Function LoadPrjRing(ByVal file As String, ByRef msg As String) As Boolean
        Dim unzip As New CDUnZipNET.CDUnZipNET
        Dim buffer As String
        Dim n As Integer
        System.IO.Directory.CreateDirectory(RingsFolder)
        unzip.ZIPFile = file
        unzip.Filespec = "*.*"
        unzip.Destination = RingsFolder
        unzip.NoDirectoryItemsFlag = True
        ' Overwriting lets a newly loaded set replace sound files of the same name left from an
        ' earlier one.
        unzip.OverwriteFlag = True
        unzip.QuietFlag = True
        unzip.ActionDZ = CDUnZipNET.DUZACTION.DUZEXTRACT
        Dim list As String = RingsFolder & "\rings.ini"
        ' An archive that extracts without error but holds no rings.ini is refused as well.
        If unzip.ErrorCode <> CDUnZipNET.UNZIPRESPONSE.DUZEOK OrElse Not System.IO.File.Exists(list) Then
            msg = LoadResString(233) & " " & unzip.ErrorCode.ToString
            Return False
        End If
        Dim rings As New Rings
        buffer = Space(255)
        ' GetPrivateProfileString returns the number of characters it copied, so Left(buffer, n)
        ' drops the space padding; a missing COUNT gives "0" and so no rings.
        n = GetPrivateProfileString("RINGS", "COUNT", "0", buffer, 255, list)
        For i As Integer = 1 To CInt(Val(Strings.Left(buffer, n)))
            Dim values(4) As String
            Dim names() As String = {"Number", "RingEvent", "Description", "CLSID", "FileName"}
            For k As Integer = 0 To 4
                buffer = Space(255)
                n = GetPrivateProfileString("RING" & i, names(k), "", buffer, 255, list)
                values(k) = Strings.Left(buffer, n)
            Next
            ' Each ring is added under its CLSID.
            Dim r As Ring = rings.Add(values(3))
            r.Number = CInt(Val(values(0)))
            r.RingEvent = CInt(Val(values(1)))
            r.Description = values(2)
            r.CLSID = values(3)
            r.FileName = values(4)
        Next
        ' Only the list is deleted; the sound files stay in RingsFolder.
        System.IO.File.Delete(list)
        ' glMyRings is replaced only when extraction and reading both succeed.
        glMyRings = rings
        Return True
    End Function
End Module
