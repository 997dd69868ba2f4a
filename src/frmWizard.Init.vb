' Prepares the wizard form when it starts. InitDialog sets the default colours and calls
' PreConfigAPP and then ReadIni, so glComPort and glMaxRing are loaded before the COM combo boxes
' are filled. It then parks the step frames off-screen, loads localized texts, builds the caption
' and empties or creates two temp folders under glPathCOMMON_APPDATA. Last, it loads the optional
' logo and banner images, applies the skin and sets the right-to-left layout. ReadIni reads two
' integer keys from an INI file named after the assembly, falling back to 1 and 16.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    Public WithEvents imgStepFissa As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    ''' <summary>
    ''' InitDialog indexes this array from 0 to 5, so it must hold at least six panels.
    ''' </summary>
    Public WithEvents pctItemMSG As Microsoft.VisualBasic.Compatibility.VB6.PanelArray

    Private Sub InitDialog()

        mbFinishOK = False
        glColorItem = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Blue)
        glForeColorItem = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
        glBgkColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Blue)

        ' QBColor(5) gives the RGB integer of QuickBasic palette entry 5 (magenta), which is later
        ' applied to pctSel.
        glColorItemSel = QBColor(5)

        PreConfigAPP()

        ' ReadIni must run before the COM port loop below, because that loop preselects the entry
        ' that matches glComPort.
        ReadIni()

        Dim ele As Integer

        ' CAMBIO SOLO DI POSIZIONE DEI STEP PER EVITARE DI VEDERE
        ' IL GRAFICO DURANTE TBST DI INSTALLAZIONE
        For ele = 0 To 4
            ' Only Left changes, so the frames keep their other properties; -15000 twips is
            ' converted to pixels for the current screen.
            fraStep(CShort(ele)).Left = VB6.TwipsToPixelsX(-15000)
        Next ele
        fraStep(5).Left = VB6.TwipsToPixelsX(-15000)
        fraStep(6).Left = VB6.TwipsToPixelsX(-15000)

        glcRetry4Cmd = 10

        Dim intRes As Integer
        Dim intComPort As Integer
        Dim I As Integer
        Dim arr_Filename() As String
        Dim arr_FilenamePRJ() As String

        'Translate any strings on the form.
        LoadResStrings(Me)

        ' These are assigned after LoadResStrings(Me), so these resource texts are the ones that
        ' remain on the controls.
        _cmdNav_3.Text = LoadResString(130)

        ToolStripLabel3.Text = LoadResString(523)

        toolDelete.Text = LoadResString(412)
        cmdAddampl.Text = LoadResString(414)
        cmdAddsorgente.Text = LoadResString(413)
        cmdDeleteItem.Text = LoadResString(412)
        cmdAddzonat.Text = LoadResString(411)
        cmdAddCentraleT.Text = LoadResString(613)

        '
        'Set the global comm settings as machine config
        '
        glComSettings = 19200
        '
        'Set Form caption.
        '
        On Error Resume Next
        Me.Text = "TiAxoluteNighterAndWhiceStation " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & " - CalraVia"
        '
        Me.Command4.Enabled = True
        '
        If glLogging Then Me.Text = Me.Text & " /LOG"
        ' Suffixes are appended in this fixed order, one for each flag that is set; glNoFPGA adds
        ' "/ONLYFPGA".
        If glNOCheck Then Me.Text = Me.Text & " /NOCHECK"
        If glNoFRW Then Me.Text = Me.Text & " /NOFRW"
        If glNoFPGA Then Me.Text = Me.Text & " /ONLYFPGA"
        If glPIC9600 Then Me.Text = Me.Text & " /PIC9600"
        '
        SetGraphics()
        '
        SetStep(STEP_INTRO, DIR_NONE)
        '
        ' Se esiste la cartella temp dell'utente pulisci la directory temp in AppData
        ' se non esiste la crea 
        If Not System.IO.Directory.Exists(glPathCOMMON_APPDATA & "\temp") Then
            System.IO.Directory.CreateDirectory(glPathCOMMON_APPDATA & "\temp")
        Else
            ' GetFiles returns only the files at the top level, so subfolders are left alone; with
            ' no files, UBound is -1 and the loop does not run.
            arr_Filename = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\temp")
            For I = LBound(arr_Filename) To UBound(arr_Filename)
                System.IO.File.Delete(arr_Filename(I))
            Next
        End If
        ' Se esiste la cartella tempprj dell'utente pulisci la directory tempprj in AppData
        ' se non esiste la crea 
        If Not System.IO.Directory.Exists(glPathCOMMON_APPDATA & "\tempprj") Then
            System.IO.Directory.CreateDirectory(glPathCOMMON_APPDATA & "\tempprj")
        Else
            arr_FilenamePRJ = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\tempprj")
            For I = LBound(arr_FilenamePRJ) To UBound(arr_FilenamePRJ)
                System.IO.File.Delete(arr_FilenamePRJ(I))
            Next
        End If
        '
        For intComPort = 1 To 16
            ' Each item holds the text "COM n" and the port number as item data. The same
            ' glComPort is preselected in all three combos, and a value above 16 leaves them with
            ' no selection.
            intRes = cmbCom.Items.Add(New VB6.ListBoxItem("COM " & intComPort, intComPort))
            If intComPort = glComPort Then cmbCom.SelectedIndex = intRes
            '
            intRes = cmbCom2.Items.Add(New VB6.ListBoxItem("COM " & intComPort, intComPort))
            If intComPort = glComPort Then cmbCom2.SelectedIndex = intRes
            '
            intRes = cmbCOMRings.Items.Add(New VB6.ListBoxItem("COM " & intComPort, intComPort))
            If intComPort = glComPort Then cmbCOMRings.SelectedIndex = intRes
        Next
        '
        Me.pctSel.BackColor = System.Drawing.ColorTranslator.FromOle(glColorItemSel)

        '
        'Load any Logo graphics into the form
        '
        On Error Resume Next
        '
        If System.IO.File.Exists(glPathCOMMON_APPDATA & "\system\homeimg.gif") Then
            ' A gif is preferred over a jpg; FromFile keeps the file locked for as long as the
            ' image is in use.
            imgStepFissa(0).Image = System.Drawing.Image.FromFile(glPathCOMMON_APPDATA & "\system\homeimg.gif")
        ElseIf System.IO.File.Exists(glPathCOMMON_APPDATA & "\system\homeimg.jpg") Then
            imgStepFissa(0).Image = System.Drawing.Image.FromFile(glPathCOMMON_APPDATA & "\system\homeimg.jpg")
        Else
            ' If no image was set, Dispose throws, the error is skipped, and the next line still
            ' clears the reference.
            imgStepFissa(0).Image.Dispose()
            imgStepFissa(0).Image = Nothing
        End If

        '
        'Load any Logo graphics into the form
        '
        On Error Resume Next
        '
        If System.IO.File.Exists(glPathCOMMON_APPDATA & "\system\banner.gif") Then
            TableLayoutPanel4.BackgroundImage = System.Drawing.Image.FromFile(glPathCOMMON_APPDATA & "\system\banner.gif")
        ElseIf System.IO.File.Exists(glPathCOMMON_APPDATA & "\system\banner.jpg") Then
            TableLayoutPanel4.BackgroundImage = System.Drawing.Image.FromFile(glPathCOMMON_APPDATA & "\system\banner.jpg")
        Else
            TableLayoutPanel4.BackgroundImage.Dispose()
            TableLayoutPanel4.BackgroundImage = Nothing
        End If

        '
        'Load the TiAxolute skin
        '
        glIdSkin = 1 ' PER ADESSO 0 => PALETTE STANDARD
        ' glIdSkin has to be set before LoadSkinDisp is called.
        Call LoadSkinDisp()
        '
        For I = 0 To 5
            ' Indexes 0 to 5 cover the six message panels; each one gets glColorItem converted
            ' back from OLE.
            pctItemMSG(I).BackColor = System.Drawing.ColorTranslator.FromOle(glColorItem)
        Next I

        My.MyApplication.glFirstLoad = True


        'che i form creati in esecuzione per verificare lo spazio di un lcd,esempio immagine,vengono aperti nella lingua giusta.	

        If My.Application.UICulture.TextInfo.IsRightToLeft Then
            ''Mettere il codice qui sotto impostandolo a right to left tutto il form
            Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            ' RightToLeftLayout has an effect only together with RightToLeft.Yes, so both are set
            ' as a pair.
            Me.RightToLeftLayout = True
        Else
            Me.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.RightToLeftLayout = False
        End If

        ' Inherit makes these frames follow the form's setting; fraStep(5) and fraStep(6) are not
        ' changed here.
        fraStep(0).RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        fraStep(1).RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        fraStep(2).RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        fraStep(3).RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        fraStep(4).RightToLeft = System.Windows.Forms.RightToLeft.Inherit


        picNav.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Picture3.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        Tw.RightToLeft = System.Windows.Forms.RightToLeft.Inherit


        If Not My.Application.UICulture.TextInfo.IsRightToLeft Then
            TableLayoutPanel4.ColumnStyles(0).Width = 55
            TableLayoutPanel4.ColumnStyles(1).Width = 25
            TableLayoutPanel4.ColumnStyles(2).Width = 20
        Else
            TableLayoutPanel4.ColumnStyles(0).Width = 55
            TableLayoutPanel4.ColumnStyles(1).Width = 20
            ' In right-to-left mode the third column is shrunk to a width of 1 and the second
            ' column gets 20 instead of 25.
            TableLayoutPanel4.ColumnStyles(2).Width = 1
        End If
    End Sub

    Sub ReadIni()

        Dim INIPath As String
        Dim buffer As String
        Dim intSize As Integer
        Dim ret As Integer

        ' The file is the assembly name plus ".ini", placed in glPathCOMMON_APPDATA.
        INIPath = glPathCOMMON_APPDATA & "\" & My.Application.Info.AssemblyName & ".ini"
        buffer = Space(255)
        intSize = Len(buffer)
        ' The return value is the number of characters copied, not counting the terminator. It is
        ' 0 when the key is missing or empty, because the default is "".
        ret = GetPrivateProfileString("GENERALE", "COMPORT", "", buffer, intSize, INIPath)
        If ret = 0 Then
            glComPort = 1
        Else
            ' Left(buffer, ret) drops the space padding, and Val reads the leading number only:
            ' "3abc" gives 3, and "abc" gives 0, which the next check then turns into 1.
            glComPort = Val(Strings.Left(buffer, ret))
        End If

        If glComPort = 0 Then glComPort = 1

        buffer = Space(255)
        intSize = Len(buffer)
        ret = GetPrivateProfileString("GENERALE", "MAXRING", "", buffer, intSize, INIPath)
        If ret = 0 Then
            glMaxRing = 16
        Else
            ' MAXRING is parsed the same way; a missing or non-numeric value ends as 16.
            glMaxRing = Val(Strings.Left(buffer, ret))
        End If

        If glMaxRing = 0 Then glMaxRing = 16

    End Sub

End Class
