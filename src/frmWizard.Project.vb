' Drives the wizard's project entry points: creating a new project, opening a saved .jtv archive,
' uploading a configuration through frmWait, updating firmware and saving with or without a
' valid-configuration flag. Opening goes through cmdOpen_Click, which empties the tempprj folder,
' calls LoadPrj to extract the archive and read tvideocfg.ini, and then chooses a path from
' glMyPRJ.IsValidConf. The shared state is the global project glMyPRJ, its path glFilePRJ,
' glIdSkin and glComPort. Most successful paths finish by showing frmPrj modally and then calling
' cmdNav_Click with BTN_NEXT to move the wizard forward.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Port list whose ItemData values are compared with glComPort; cmbCom_Click-style syncing in
    ''' cmdOpen_Click sets it to the same index as cmbCom.
    ''' </summary>
    Public WithEvents cmbCom2 As System.Windows.Forms.ComboBox

	''' <summary>
	''' The Boolean result is never assigned, so callers get False; RITOR is reused first as the
	''' message box answer and then as a success flag, where -1 is the numeric value of True.
	''' </summary>
	Private Function ACTUP() As Boolean
		
        Dim n As Integer

        Dim CODECFG As Integer
        Dim RITOR As Integer
		
		RITOR = MsgBox(LoadResString(418), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, LoadResString(10))
		If RITOR = MsgBoxResult.Ok Then

			' The "ACTUP" tag tells frmWait which job to run once its timer fires; frmWait reports
			' success by leaving "OK" in the tag and the chosen skin id in lcId_skin.
			frmWait.Tag = "ACTUP"
            frmWait.Timer1.Enabled = True
            SetRight2Left(frmWait)
            VB6.ShowForm(frmWait, 1, Me)
            If frmWait.Tag = "OK" Then
                RITOR = -1
                CODECFG = frmWait.lcId_skin
			Else
				RITOR = False
			End If
            ' lcId_skin is copied into CODECFG before Dispose so the value is kept after the form
            ' is released.
            frmWait.Dispose()
            If RITOR = -1 Then
                glIdSkin = CODECFG

                Dim itm As Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem
                ' Selects the skin entry whose ItemData equals the new glIdSkin; the first match
                ' wins, and if none matches the selection is left unchanged.
                For n = 0 To ToolcmbSkin.Items.Count - 1
                    itm = ToolcmbSkin.Items.Item(n)
                    If glIdSkin = itm.ItemData Then
                        ToolcmbSkin.SelectedIndex = n

                        System.Windows.Forms.Application.DoEvents()
                        Exit For
                    End If
                Next n

				frmPrj.LoadPRJData() 
                SetRight2Left(frmPrj)
                VB6.ShowForm(frmPrj, 1, Me)
                ' Acts as a click on Next.
                cmdNav_Click(cmdNav.Item(BTN_NEXT), New System.EventArgs())
			Else
				' On cancel or failure the project is replaced only when one already exists, and
				' the file path is cleared in both cases.
				If Not glMyPRJ Is Nothing Then
					glMyPRJ = New Project
				End If
				glFilePRJ = ""
			End If
		End If
		
	End Function
	
	Private Sub cmdUPL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUPL.Click
		
        ACTUP()
		
	End Sub
	
	''' <summary>
	''' The port combo is synced only after the modal firmware dialog returns, so it picks up
	''' glComPort as it stands at that point.
	''' </summary>
	Private Sub UPDFRW()
		
        Dim n As Integer
		
        SetRight2Left(frmDWNFRW)
        VB6.ShowForm(frmDWNFRW, 1, Me)

        For n = 0 To cmbCom2.Items.Count - 1
            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbCom2, n) = glComPort Then
                cmbCom2.SelectedIndex = n
                Exit For
            End If
        Next n

		frmDWNFRW.Dispose()
		
	End Sub
	
	Private Sub cmdFRW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFRW.Click
		
        UPDFRW()
		
	End Sub
	
	''' <summary>
	''' Builds a fresh project with a single page keyed "0" holding six slots "0§0" to "0§5"; slot 5
	''' is the fixed, non-configurable Setup entry with ItemID 44 and ItemType 4.
	''' </summary>
	Private Sub NewPrj()
		
        Dim tmpItem As Item
		
		Dim b As Integer
        Dim KK As String
		Dim tmp As Pagina
        PreloadAPP()
        Dim codeConfig As Integer

        ' Empty parent names and Nothing arrays ask LoadXML for the top level; the page is only
        ' built when the result equals True.
        codeConfig = LoadXML("", "", "", "", "", False, Nothing, False, Nothing, Nothing)
        If codeConfig = True Then
            glMyPRJ = New Project
			
			tmp = glMyPRJ.Pagine.Add("0")
            tmp.KEY = "0"
            glCurPag = tmp.KEY
			
            For b = 0 To 5
                KK = "0§" & CStr(b)
                'Now create the items for the page
                tmpItem = tmp.Items.Add(KK)
                tmpItem.Key = KK

                If b = 5 Then
                    tmpItem.ItemID = 44
                    tmpItem.ItemType = 4
                    tmpItem.IsPresent = True
                    tmpItem.Descri = LoadResString(3044) 'Setup
                    tmpItem.IsConfigurable = False
                Else
                    tmpItem.IsConfigurable = True
                End If
                
            Next b
			
            LoadPage((tmp.KEY), True)
			
		End If
		
	End Sub
	
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		
        Dim RITOR As Integer

        RITOR = MsgBox(ModGen.LoadResString(229), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LoadResString(10))
        If RITOR = MsgBoxResult.Yes Then
            If Not glMyPRJ Is Nothing Then
                glMyPRJ = New Project
            End If
            glFilePRJ = ""
            SetRight2Left(frmPack)
            VB6.ShowForm(frmPack, 1, Me)
            frmPack.Dispose()

            ' Both conditions are evaluated because Or does not short-circuit; the wizard advances
            ' only when frmPack left both a language and a non-zero package, e.g. LANG_ID "" keeps
            ' the user on this step.
            If glMyPRJ.LANG_ID = "" Or glMyPRJ.PACKAGE_ID = 0 Then
            Else
                cmdNav_Click(cmdNav.Item(BTN_NEXT), New System.EventArgs())
            End If
        End If

	End Sub
	
	Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click

        Dim pd_FileOUT As String = ""
        ' Errors from here on are skipped silently, so a failed delete or dialog call does not
        ' stop the open sequence.
        On Error Resume Next
        Dim i As Integer
        Dim res As Integer
        Dim myfilesToDel() As String

        With Me.dlg1Open
            .Title = LoadResString(230) 'openprj
            .InitialDirectory = glPathDOCUMENTS
            ' FileName is reset to the empty pd_FileOUT before ShowDialog, so if the user cancels,
            ' FileName stays empty and the If below is skipped.
            .FileName = pd_FileOUT
            .Filter = LoadResString(231) & " (*.jtv)|*.jtv" 'Touch Info Project

            .CheckFileExists = True
            .ShowReadOnly = False
            .ShowDialog()
            If .FileName <> "" Then
                Application.DoEvents() 'process keypress
                frmWait.lblOpe.Text = LoadResString(232) 'loadprj

                SetRight2Left(frmWait)
                ' Style 0 shows the wait form modelessly so loading can continue while it is
                ' visible; DoEvents lets it paint first.
                VB6.ShowForm(frmWait, 0, Me)
                Application.DoEvents()


                'this should delete all files in the directory
                myfilesToDel = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\tempprj")
                For i = LBound(myfilesToDel) To UBound(myfilesToDel)
                    System.IO.File.Delete(myfilesToDel(i))
                Next i

                res = LoadPrj(.FileName, pd_FileOUT)
                frmWait.Close()
                Application.DoEvents()

                If res = True Then
                    glFilePRJ = .FileName
                    ' A project that fails validation is treated like one saved through
                    ' cmdSavePRJ_Click, which stores IsValidConf as 0.
                    If Not ValidatePRJ(False) Then
                        glMyPRJ.IsValidConf = 0
                    End If
                    If glMyPRJ.IsValidConf Then
                        ' res is already True on entry, so the dialog repeats only when the
                        ' Download choice gets False from ACTDOWN; any other lcAction value ends
                        ' the loop.
                        Do
                            SetRight2Left(frmAction)
                            VB6.ShowForm(frmAction, 1, Me)
                            Select Case frmAction.lcAction

                                Case 0 ' NO
                                    pctDisplay.Visible = False
                                    If Not glMyPRJ Is Nothing Then
                                        ' Pages are removed from index 1 until the collection is
                                        ' empty, which leaves an empty project with no file path.
                                        Do While glMyPRJ.Pagine.Count > 0
                                            glMyPRJ.Pagine.Remove((1))
                                        Loop
                                    End If
                                    glFilePRJ = ""
                                    res = True
                                Case 1 ' SI
                                    frmPrj.LoadPRJData()
                                    SetRight2Left(frmPrj)
                                    VB6.ShowForm(frmPrj, 1, Me)
                                    cmdNav_Click(cmdNav.Item(BTN_NEXT), New System.EventArgs())
                                    res = True

                                Case 2 ' Download
                                    ' Both port combos receive the same index i, which assumes
                                    ' they list the ports in the same order.
                                    For i = 0 To cmbCom.Items.Count - 1
                                        If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbCom, i) = glComPort Then
                                            cmbCom.SelectedIndex = i
                                            cmbCom2.SelectedIndex = i
                                            Exit For
                                        End If
                                    Next i
                                    res = ACTDOWN()

                            End Select
                            frmAction.Close()
                            ' The reference is dropped so the next pass does not reuse the closed
                            ' instance.
                            frmAction = Nothing
                        Loop Until res
                    Else


                        frmPrj.LoadPRJData()
                        SetRight2Left(frmPrj)
                        VB6.ShowForm(frmPrj, 1, Me)
                        Dim itm As Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem
                        For i = 0 To ToolcmbSkin.Items.Count - 1
                            itm = ToolcmbSkin.Items.Item(i)
                            If glIdSkin = itm.ItemData Then
                                ToolcmbSkin.SelectedIndex = i

                                System.Windows.Forms.Application.DoEvents()
                                Exit For
                            End If
                        Next i
                        cmdNav_Click(cmdNav.Item(BTN_NEXT), New System.EventArgs())

                    End If

                Else
                    ' pd_FileOUT now holds the error text written by LoadPrj or ReadConfig, which
                    ' is shown under the generic message.
                    MsgBox(LoadResString(78) & vbCr & pd_FileOUT, MsgBoxStyle.Exclamation, LoadResString(10))
                    glMyPRJ = New Project
                    glFilePRJ = ""
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns True only when the archive extracts cleanly and a tvideocfg.ini inside it gives a
    ''' non-zero ReadConfig code; with no ini file the result stays False and ERROUT is left
    ''' unchanged.
    ''' </summary>
    Public Function LoadPrj(ByRef FileIn As String, ByRef ERROUT As String) As Boolean

        Dim ris As Boolean

        Dim x As Integer

        Dim CODECFG As Integer

        Dim ZipC As CDUnZipNET.CDUnZipNET



        ZipC = New CDUnZipNET.CDUnZipNET
        ZipC.ZIPFile = FileIn
        ZipC.Filespec = "*.*"
        ZipC.Destination = glPathCOMMON_APPDATA & "\tempprj"
        ZipC.DecryptFlag = True
        ZipC.DecryptCode = "YOUR_DECRYPT_CODE"
        ZipC.NoDirectoryItemsFlag = True
        ZipC.OverwriteFlag = True
        ZipC.QuietFlag = True
        ' ErrorCode is read right after ActionDZ is assigned, so assigning the action is what runs
        ' the extraction with the flags set above.
        ZipC.ActionDZ = CDUnZipNET.DUZACTION.DUZEXTRACT

        If ZipC.ErrorCode = CDUnZipNET.UNZIPRESPONSE.DUZEOK Then

            Dim myfiles() As String
            myfiles = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\tempprj")
            For x = LBound(myfiles) To UBound(myfiles)
                ' Compares names in upper case so the ini file is found whatever its casing; only
                ' the first match is processed because every branch leaves the loop.
                If UCase(New System.IO.FileInfo(myfiles(x)).Name) = UCase("tvideocfg.ini") Then

                    CODECFG = ReadConfig((myfiles(x)), ERROUT)
                    ' Code 2 means the configuration needs the user's confirmation before it is
                    ' used; on Yes, every page's item bitmaps and enum values are rebuilt from the
                    ' current XML, and IsValidConf is cleared so the file opens as an editable
                    ' project.
                    If CODECFG = 2 Then
                        CODECFG = MsgBox(Replace(LoadResString(503), "%1", "TiAxoluteNighterAndWhiceStation"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LoadResString(10)) '"L'installazione della stazione è stata prodotta da un computer differente da quello in uso. Proseguo ?"
                        If CODECFG = MsgBoxResult.Yes Then
                            On Error Resume Next

                            'inserito per modificare i link delle pagine delle funzioni base
                            Dim mpag As Pagina
                            Dim selItem As Item
                            Dim idx As Integer
                            For Each mpag In glMyPRJ.Pagine()

                                Dim idiParent() As Integer
                                ' One-element arrays are passed to LoadXML to fill for this page's
                                ' parent chain; their entries line up by index, so idiParent(k)
                                ' pairs with FileBMPParent(k) and EnumParent(k).
                                ReDim idiParent(0)
                                idiParent(0) = 0
                                Dim FileBMPParent() As String
                                ReDim FileBMPParent(0)
                                FileBMPParent(0) = ""
                                Dim EnumParent() As Integer
                                ReDim EnumParent(0)
                                EnumParent(0) = 0
                                LoadXML(mpag.ParentL1, mpag.ParentL2, mpag.ParentL3, mpag.ParentL4, mpag.ParentL5, True, idiParent, False, FileBMPParent, EnumParent)

                                For Each selItem In mpag.Items()
                                    If selItem.IsPresent Then
                                        ' Only present items are refreshed, taking the bitmap and
                                        ' enum from the first matching parent id; items with no
                                        ' match keep their old values.
                                        For idx = LBound(idiParent) To UBound(idiParent)
                                            If selItem.ItemID = idiParent(idx) Then
                                                selItem.ItemBitmap = FileBMPParent(idx)
                                                selItem.EnumItem = EnumParent(idx)
                                                Exit For
                                            End If
                                        Next idx
                                    End If
                                Next selItem
                                MakeEnum4Page((mpag.KEY))
                            Next mpag

                            ris = True
                            glMyPRJ.IsValidConf = 0

                        Else
                            ris = False


                            ERROUT = LoadResString(192) '"Annullato."

                        End If
                    Else
                            ' Any other non-zero code is accepted as is, while 0 fails and leaves
                            ' ERROUT as ReadConfig set it.
                            If CODECFG <> 0 Then
                                ris = True
                                Exit For
                            Else
                                ris = False
                            End If

                        End If
                    Exit For

                End If
            Next x

        Else
            ERROUT = LoadResString(233) & vbCr & "Errore: " & ZipC.ErrorCode

        End If

        LoadPrj = ris


    End Function

    ''' <summary>
    ''' Same page layout as NewPrj, but existing page "0" and its items are reused, so this can be
    ''' called on a loaded project; it also sets the Setup slot's bitmaps and EnumItem to 0.
    ''' </summary>
    Private Sub LoadStep1()
		
        On Error Resume Next
        Dim tmpItem As Item
		
		Dim b As Integer
        Dim KK As String
		Dim tmp As Pagina
        PreloadAPP()
        Dim codeConfig As Integer

        codeConfig = LoadXML("", "", "", "", "", False, Nothing, False, Nothing, Nothing)
        If codeConfig = True Then
            If glMyPRJ Is Nothing Then
                glMyPRJ = New Project
            End If
            ' tmp is cleared first so that, with errors skipped, a failed lookup of a missing key
            ' leaves Nothing and the Add branch runs; tmpItem is handled the same way below.
            tmp = Nothing
            tmp = glMyPRJ.Pagine.Item("0")
            If tmp Is Nothing Then
                tmp = glMyPRJ.Pagine.Add("0")
            End If
            tmp.KEY = "0"
            glCurPag = tmp.KEY
			
            For b = 0 To 5
                KK = "0§" & CStr(b)
                'Now create the items for the page
                tmpItem = Nothing
                tmpItem = tmp.Items.Item(KK)
                If tmpItem Is Nothing Then
                    tmpItem = tmp.Items.Add(KK)
                End If
                tmpItem.Key = KK
                If b = 5 Then
                    tmpItem.ItemID = 44
                    tmpItem.ItemType = 4
                    tmpItem.IsPresent = True
                    tmpItem.Descri = LoadResString(3044) 'Setup
                    tmpItem.ItemBitmap = "06_impostazioni.gif"
                    tmpItem.ItemBitmapEnum = "06_impostazioni.gif"
                    tmpItem.IsConfigurable = False
                    tmpItem.EnumItem = 0

                Else
                    tmpItem.IsConfigurable = True
                End If
                
            Next b
			
            LoadPage("0", True)
			
		End If
		
	End Sub

    Private Sub cmdRing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRing.Click
        SetStep(5, DIR_NEXT)
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error Resume Next

        ' Saving here marks the project as a valid configuration (1), which makes cmdOpen_Click
        ' offer the action dialog when the file is opened again.
        glMyPRJ.IsValidConf = 1
        cmdSaveConfig()
    End Sub

    Private Sub cmdSavePRJ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSavePRJ.Click

        On Error Resume Next

        ' Saving as a plain project stores 0, so opening it later goes straight to frmPrj and the
        ' next wizard step.
        glMyPRJ.IsValidConf = 0
        cmdSaveConfig()


    End Sub


End Class
