' Stand-in for the DynaZip zip components, which no registry serves: extracting and creating
' encrypted archives, handed on to DotNetZip.
Imports Ionic.Zip

Namespace CDUnZipNET
    Public Enum DUZACTION
        DUZEXTRACT = 1
    End Enum

    Public Enum UNZIPRESPONSE
        DUZEOK = 0
        DUZEFILENOTFOUND = 1
        DUZEBADPASSWORD = 2
        DUZEBADZIP = 3
        DUZEWRITE = 4
    End Enum

    ''' <summary>Extracts the entries of ZIPFile that match Filespec into Destination when ActionDZ is set.</summary>
    Public Class CDUnZipNET
        Public Property ZIPFile() As String = ""
        Public Property Filespec() As String = "*.*"
        Public Property Destination() As String = ""
        Public Property DecryptFlag() As Boolean
        Public Property DecryptCode() As String = ""
        Public Property NoDirectoryItemsFlag() As Boolean
        Public Property OverwriteFlag() As Boolean
        Public Property QuietFlag() As Boolean
        Public ReadOnly Property ErrorCode() As UNZIPRESPONSE

        Public WriteOnly Property ActionDZ() As DUZACTION
            Set(ByVal value As DUZACTION)
                If value = DUZACTION.DUZEXTRACT Then _ErrorCode = Extract()
            End Set
        End Property

        Private Function Extract() As UNZIPRESPONSE
            If Not IO.File.Exists(ZIPFile) Then Return UNZIPRESPONSE.DUZEFILENOTFOUND
            Try
                Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(ZIPFile)
                    For Each entry As ZipEntry In zip
                        If entry.IsDirectory OrElse Not LikeSpec(IO.Path.GetFileName(entry.FileName)) Then Continue For
                        Dim target As String = If(NoDirectoryItemsFlag, IO.Path.GetFileName(entry.FileName), entry.FileName)
                        target = IO.Path.Combine(Destination, target)
                        If IO.File.Exists(target) AndAlso Not OverwriteFlag Then Continue For
                        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
                        Using output As IO.FileStream = IO.File.Create(target)
                            If DecryptFlag AndAlso entry.UsesEncryption Then
                                entry.ExtractWithPassword(output, DecryptCode)
                            Else
                                entry.Extract(output)
                            End If
                        End Using
                    Next
                End Using
                Return UNZIPRESPONSE.DUZEOK
            Catch ex As BadPasswordException
                Return UNZIPRESPONSE.DUZEBADPASSWORD
            Catch ex As ZipException
                Return UNZIPRESPONSE.DUZEBADZIP
            Catch ex As IO.IOException
                Return UNZIPRESPONSE.DUZEWRITE
            End Try
        End Function

        Private Function LikeSpec(ByVal name As String) As Boolean
            Return UCase(name) Like UCase(Filespec.Replace("*.*", "*"))
        End Function
    End Class
End Namespace

Namespace dznet
    Public Enum ZIPACTION
        ZIP_ADD = 1
    End Enum

    Public Enum ZIPRESPONSE
        DZEOK = 0
        DZEFILENOTFOUND = 1
        DZEWRITE = 2
    End Enum

    ''' <summary>Writes the files of ItemList into ZIPFile, encrypted with EncryptCode, when ActionDZ is set.</summary>
    Public Class CDZipNET
        Public Property ZIPFile() As String = ""
        Public Property ItemList() As New List(Of String)
        Public Property EncryptFlag() As Boolean
        Public Property EncryptCode() As String = ""
        Public ReadOnly Property ErrorCode() As ZIPRESPONSE

        Public WriteOnly Property ActionDZ() As ZIPACTION
            Set(ByVal value As ZIPACTION)
                If value = ZIPACTION.ZIP_ADD Then _ErrorCode = Add()
            End Set
        End Property

        Private Function Add() As ZIPRESPONSE
            Try
                Using zip As New Ionic.Zip.ZipFile
                    If EncryptFlag Then zip.Password = EncryptCode
                    For Each f As String In ItemList
                        If Not IO.File.Exists(f) Then Return ZIPRESPONSE.DZEFILENOTFOUND
                        zip.AddFile(f, "")
                    Next
                    zip.Save(ZIPFile)
                End Using
                Return ZIPRESPONSE.DZEOK
            Catch ex As IO.IOException
                Return ZIPRESPONSE.DZEWRITE
            End Try
        End Function
    End Class
End Namespace
