' Drives the frmWizard configuration wizard. SetStep moves between step frames: it first updates
' the shared project state (glMyPRJ, glCurPag), then arranges panels, captions and navigation
' buttons for the resulting step. Form load checks the XML system file, language packs and skin in
' order and closes the form on the first failure, or hands off to a hidden upgrade run through
' tmrGoUPGRADE. Closing asks for confirmation and offers saving depending on the current step,
' then writes settings and empties the temporary work folders under glPathCOMMON_APPDATA.
' toolDelete removes the selected item from the current page and reselects the first remaining
' one.
Imports System.IO
Imports System.Xml
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid.Columns
Imports Bticino.SoundConverter
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdUPL As System.Windows.Forms.Button
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents cmdFRW As System.Windows.Forms.Button
    Public WithEvents cmdNew As System.Windows.Forms.Button
    ''' <summary>
    ''' Navigation buttons, indexed by the BTN_BACK, BTN_NEXT, BTN_CANCEL and BTN_FINISH constants;
    ''' SetStep and SetNavBtns change their colour, visibility and enabled state.
    ''' </summary>
    Public WithEvents cmdNav As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    ''' <summary>
    ''' One panel per wizard step, indexed by step number; SetStep shows the current step's panel by
    ''' moving the other panels far to the left.
    ''' </summary>
    Public WithEvents fraStep As Microsoft.VisualBasic.Compatibility.VB6.PanelArray

    ''' <summary>
    ''' Closing is refused while Wait4Play is set. Otherwise the user confirms leaving, unless
    ''' glForceEnd is set, which the load and upgrade paths use to skip that question. The save
    ''' offer depends on the step: no save on the intro; a save with IsValidConf = 1 on the finish
    ''' step, only when glChangePRJ is set; ACTNewPrjRing without saving on steps 5 and 6; and a
    ''' save with IsValidConf = 0 on any other step. Cancel in the save dialog keeps the form open.
    ''' </summary>
    Private Sub frmWizard_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any runtime error in this handler is ignored and execution continues with the next line,
        ' so a failed file delete does not stop the form from closing.
        On Error Resume Next
        If Wait4Play Then
            e.Cancel = True
            Exit Sub
        End If
        Dim bSave As Boolean
        Dim nSaveFlag As Integer
        Dim nanswer As Integer
        If glForceEnd Then
            nanswer = MsgBoxResult.Yes
        Else
            nanswer = MsgBox(LoadResString(88), MsgBoxStyle.YesNo + MsgBoxStyle.Question, LoadResString(10))
        End If
        If nanswer = vbNo Then
            e.Cancel = True
            Exit Sub
        Else
            Select Case mnCurStep
                Case STEP_INTRO
                    ' Setting the answer to No means nothing is saved; bSave keeps its default of
                    ' False.
                    nanswer = vbNo
                Case STEP_FINISH
                    If glChangePRJ Then
                        nanswer = MsgBox(LoadResString(153) & vbCr & LoadResString(156) & vbCr & LoadResString(155), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, LoadResString(10))
                        ' Flag 1 is stored in IsValidConf before saving, which sets a save from
                        ' the finish step apart from the 0 used for intermediate steps.
                        nSaveFlag = 1
                        bSave = True
                    Else
                        bSave = False
                    End If
                Case 5, 6
                    Call ACTNewPrjRing()
                    bSave = False
                Case Else
                    nanswer = MsgBox(LoadResString(153) & vbCr & LoadResString(154) & vbCr & LoadResString(155), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, LoadResString(10))
                    nSaveFlag = 0
                    bSave = True
            End Select
            If bSave Then
                If nanswer = MsgBoxResult.Yes Then
                    glMyPRJ.IsValidConf = nSaveFlag
                    Call cmdSaveConfig()
                ElseIf nanswer = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        End If

        ' Settings are written on every path that reaches here, whether or not a save happened,
        ' and before the temporary folders are removed.
        Call WriteIni()
        ' Each temp folder is emptied of its top-level files and then removed. For an empty
        ' folder, GetFiles returns an empty array, UBound gives -1 and the loop does not run.
        ' Directory.Delete raises an error if anything is left inside, and On Error Resume Next
        ' passes over it.
        If Directory.Exists(glPathCOMMON_APPDATA & "\temp") Then
            Dim strname() As String
            Dim nCounter As Integer
            strname = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\temp")
            For nCounter = LBound(strname) To UBound(strname)
                File.Delete(strname(nCounter))
            Next
            Directory.Delete(glPathCOMMON_APPDATA & "\temp")
        End If

        ' The same empty-then-delete sequence repeats for the tempfrw, tempprj, tmpconvert and
        ' tmpRingsPrj folders.
        If Directory.Exists(glPathCOMMON_APPDATA & "\tempfrw") Then
            Dim strname() As String
            Dim nCounter As Integer

            strname = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\tempfrw")
            For nCounter = LBound(strname) To UBound(strname)
                File.Delete(strname(nCounter))
            Next
            Directory.Delete(glPathCOMMON_APPDATA & "\tempfrw")
        End If

        If Directory.Exists(glPathCOMMON_APPDATA & "\tempprj") Then
            Dim strname() As String
            Dim nCounter As Integer
            strname = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\tempprj")
            For nCounter = LBound(strname) To UBound(strname)
                File.Delete(strname(nCounter))
            Next
            Directory.Delete(glPathCOMMON_APPDATA & "\tempprj")
        End If

        If Directory.Exists(glPathCOMMON_APPDATA & "\tmpconvert") Then
            Dim strname() As String
            Dim nCounter As Integer
            strname = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\tmpconvert")
            For nCounter = LBound(strname) To UBound(strname)
                File.Delete(strname(nCounter))
            Next
            Directory.Delete(glPathCOMMON_APPDATA & "\tmpconvert")
        End If
        If Directory.Exists(glPathCOMMON_APPDATA & "\tmpRingsPrj") Then
            Dim strname() As String
            Dim nCounter As Integer

            strname = System.IO.Directory.GetFiles(glPathCOMMON_APPDATA & "\tmpRingsPrj")
            For nCounter = LBound(strname) To UBound(strname)
                File.Delete(strname(nCounter))
            Next
            Directory.Delete(glPathCOMMON_APPDATA & "\tmpRingsPrj")
        End If

    End Sub



    ''' <summary>
    ''' Moves the wizard to step nStep, coming from direction nDirection. The first Select updates
    ''' project state and may change nStep, which is ByRef, so the caller sees the step actually
    ''' shown. The second half disables the old frame, shows the new one and sets labels for the
    ''' final nStep. bNoPrj decides at the end whether the page label shows a page number.
    ''' </summary>
    Private Sub SetStep(ByRef nStep As Short, ByRef nDirection As Short)
        On Error Resume Next
        Dim bNoPrj As Boolean
        Dim nOldPage As Integer
        Dim strOldPage As String
        Dim Npag As Pagina
        Dim nFlag As Integer
        Dim nCnt As Integer, nPrjType As Integer

        ' Every step change marks the project as changed, which makes the close handler offer a
        ' save on the finish step.
        glChangePRJ = True

        cmdAddsorgente.Visible = False
        cmdAddampl.Visible = False
        cmdDeleteItem.Visible = False
        cmdAddzonat.Visible = False
        cmdAddCentraleT.Visible = False
        shpSel.Visible = False

        Select Case nStep
            Case STEP_INTRO 'inizio ultimo in uscita
                ' Colours are OLE integers converted by ColorTranslator.FromOle, which reads the
                ' value as blue-green-red. The intro frame gets the active colour, and each button
                ' on it is matched to that frame.
                Dim coloreAttivo As Integer = &HF5F5F5
                Dim coloreDisattivo As Integer = &HB7AFA8
                lblHelpPage.BackColor = fraStep(1).BackColor
                fraStep(0).BackColor = ColorTranslator.FromOle(coloreAttivo)
                cmdOpen.BackColor = fraStep(0).BackColor
                cmdNew.BackColor = fraStep(0).BackColor
                cmdUPL.BackColor = fraStep(0).BackColor
                cmdFRW.BackColor = fraStep(0).BackColor
                Command6.BackColor = fraStep(0).BackColor
                cmdInfo.BackColor = fraStep(0).BackColor
                Command3.BackColor = fraStep(0).BackColor
                cmdSavePRJ.BackColor = fraStep(0).BackColor
                cmdRing.BackColor = fraStep(0).BackColor
                cmdNav(BTN_BACK).BackColor = fraStep(0).BackColor
                cmdNav(BTN_NEXT).BackColor = fraStep(0).BackColor
                cmdNav(BTN_CANCEL).BackColor = fraStep(0).BackColor
                cmdNav(BTN_FINISH).BackColor = fraStep(0).BackColor
                TableLayoutPanel2.BackColor = ColorTranslator.FromOle(coloreDisattivo)
                picNav.BackColor = TableLayoutPanel2.BackColor
                ' Going back into the intro unmarks the current page. From root page "0", all
                ' pages are unmarked and no page number is shown. Otherwise the wizard returns to
                ' the parent page, reloads its XML levels and page, and switches nStep to STEP_1
                ' instead of showing the intro.
                If nDirection = DIR_BACK Then 'Back 
                    glMyPRJ.Pagine.Item(glCurPag).Configurated = False
                    If glCurPag = "0" Then
                        For Each Npag In glMyPRJ.Pagine
                            Npag.Configurated = False
                        Next
                        bNoPrj = True
                    Else
                        strOldPage = glMyPRJ.Pagine.Item(glCurPag).PageParent
                        If strOldPage <> "" Then
                            glCurPag = strOldPage
                            With (glMyPRJ.Pagine.Item(glCurPag))
                                nFlag = LoadXML(.ParentL1(), .ParentL2(), .ParentL3(), .ParentL4(), .ParentL5(), False, Nothing, False, Nothing, Nothing)
                                LoadPage(glCurPag, False)
                                nStep = STEP_1
                            End With
                        Else
                            bNoPrj = True
                        End If
                    End If
                    ' glCurPag may now be the parent page, so this clears Configurated on the page
                    ' being returned to.
                    glMyPRJ.Pagine.Item(glCurPag).Configurated = False
                Else 'next 
                    ' Entering the intro while moving forward starts a new project.
                    NewPrj()
                    bNoPrj = True
                End If
            Case STEP_1
                If nDirection = DIR_NEXT Then 'prossimo 
                    ' Moving forward into step 1 initialises it through LoadStep1; moving back
                    ' only redraws the current page.
                    Call LoadStep1()
                ElseIf nDirection = DIR_BACK Then
                    LoadPage(glCurPag, False)
                End If

            Case STEP_2
                If nDirection = DIR_NEXT Then 'prossimo 
                    ' Leaving step 2 forward marks the current page done and asks GetNextPage for
                    ' the next one. If a page is found, it records the current page as its parent
                    ' (used when going back), it is loaded, and nStep becomes STEP_1 again, so
                    ' steps 1 and 2 repeat for each page.
                    glMyPRJ.Pagine.Item(glCurPag).Configurated = True
                    strOldPage = GetNextPage(glCurPag)
                    If strOldPage <> "" Then
                        nOldPage = CInt(glCurPag)
                        glCurPag = strOldPage

                        glMyPRJ.Pagine.Item(glCurPag).PageParent = nOldPage
                        With (glMyPRJ.Pagine.Item(glCurPag))
                            nFlag = LoadXML(.ParentL1(), .ParentL2(), .ParentL3(), .ParentL4(), .ParentL5(), False, Nothing, False, Nothing, Nothing)
                            LoadPage(glCurPag, False)
                            nStep = STEP_1
                        End With
                        glMyPRJ.Pagine.Item(glCurPag).Configurated = False
                    Else
                        ' With no further page, messaging is loaded. A result of -1 leaves the
                        ' Select with nStep still STEP_2; otherwise the wizard moves on to STEP_3
                        ' and loads the system configuration.
                        bNoPrj = True
                        nFlag = LoadMessagistica()
                        If nFlag = -1 Then
                            Exit Select
                        End If
                        nStep = STEP_3
                        Call LoadConfSys()
                    End If
                ElseIf nDirection = DIR_BACK Then
                    ' Going back from step 2 returns to step 1 on the same page.
                    nStep = STEP_1
                    LoadPage(glCurPag, False)

                End If

            Case STEP_3
                ' Step 3 clears the finish and simulation flags that the finish step sets.
                mbFinishOK = False
                glSimula = False
                Call LoadConfSys()
            Case STEP_FINISH
                glSimula = True
                mbFinishOK = True
                ' Selects the COM port entry whose item data equals glComPort; with no match, the
                ' current selection is kept.
                For nCnt = 0 To cmbCom.Items.Count - 1
                    If VB6.GetItemData(cmbCom, nCnt) = glComPort Then
                        cmbCom.SelectedIndex = nCnt
                        Exit For
                    End If
                Next


                LoadGerarchiaPRJ(Tw, True)

        End Select
        ' The frame of the step being left, mnCurStep, is disabled before the new one is enabled.
        fraStep(mnCurStep).Enabled = False
        Call SetCaption(nStep)
        fraStep(nStep).Left = 0
        ' Frames 0 to 6, other than the current one, are parked at -15000 twips converted to
        ' pixels, so only the current frame sits visible at x = 0.
        For nCnt = 0 To 6
            If nCnt <> nStep Then
                fraStep(nCnt).Left = VB6.TwipsToPixelsX(-15000)
            End If
        Next
        fraStep(nStep).Enabled = True
        ' Command3 is hidden by default and shown again only for page type 0 in step 1.
        Command3.Visible = False
        Call SetNavBtns(nStep)


        ' This second pass sets labels and visibility for the final nStep, which may differ from
        ' the value passed in.
        Select Case nStep
            Case STEP_INTRO ' INIZIO
                lblDescriStep.Text = "TiAxoluteNighterAndWhiceStation"
                Line7.Visible = False
                pctDisplay.Visible = False
                cmdNav(BTN_CANCEL).Visible = True
                cmdSavePRJ.Visible = True

            Case STEP_1

                'Appena parte la sequenza degli step di configurazione
                nPrjType = getTypeItemFromPage(glCurPag)
                ' The type of the current page picks the title and help resources. Types 22 and 23
                ' set only the title, and any other type leaves both labels unchanged.
                Select Case nPrjType
                    Case 0
                        lblDescriStep.Text = LoadResString(380)
                        lblHelpPage.Text = LoadResString(400)
                        Command3.Visible = True
                    Case 18
                        lblDescriStep.Text = LoadResString(381)
                        lblHelpPage.Text = LoadResString(401)
                    Case 17
                        lblDescriStep.Text = LoadResString(382)
                        lblHelpPage.Text = LoadResString(402)
                    Case 24
                        lblDescriStep.Text = LoadResString(385)
                        lblHelpPage.Text = LoadResString(403)

                    Case 22
                        lblDescriStep.Text = LoadResString(383)
                    Case 23
                        lblDescriStep.Text = LoadResString(384)

                End Select

                Line7.Visible = True
                pctDisplay.Visible = True

                lblPag.Visible = True

            Case STEP_2
                lblDescriStep.Text = LoadResString(84)
                Line7.Visible = True
                pctDisplay.Visible = False
                lblPag.Visible = False

            Case STEP_3
                lblDescriStep.Text = LoadResString(85)
                Line7.Visible = True
                pctDisplay.Visible = False
                lblPag.Visible = False

            Case STEP_FINISH
                lblDescriStep.Text = LoadResString(86)
                Line7.Visible = True
                ' Centres pctDisplay horizontally in the space between the right edge of cmdBack
                ' and the right edge of frame 4, working in twips with integer division. Example:
                ' with cmdBack ending at 1500, a frame width of 9000 and a picture width of 3000,
                ' (9000 - 1500 - 3000) \ 2 = 2250, so Left = 3750.
                pctDisplay.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(cmdBack.Left) + VB6.PixelsToTwipsX(cmdBack.Width) + (VB6.PixelsToTwipsX(fraStep(4).Width) - VB6.PixelsToTwipsX(cmdBack.Left) - VB6.PixelsToTwipsX(cmdBack.Width) - VB6.PixelsToTwipsX(pctDisplay.Width)) \ 2)
                ' Vertically it is centred the same way, between the top of cmdBack and the bottom
                ' of cmdSave.
                pctDisplay.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(cmdBack.Top) + (VB6.PixelsToTwipsY(cmdSave.Top) + VB6.PixelsToTwipsY(cmdSave.Height) - VB6.PixelsToTwipsY(cmdBack.Top) - VB6.PixelsToTwipsY(pctDisplay.Height)) \ 2)
                pctDisplay.Visible = False
                lblPag.Visible = False

            Case 5
                lblDescriStep.Text = My.Resources.ITEM_10000
                Line7.Visible = True
                pctDisplay.Visible = False
                lblPag.Visible = False
                cmdNav(BTN_CANCEL).Visible = False
                cmdSavePRJ.Visible = False
                ' Ring initialisation and loading run only when arriving forward, so coming back
                ' from step 6 keeps the current ring data.
                If nDirection = DIR_NEXT Then 'prossimo
                    Call InitPrjRing()
                    Call LoadPropRings()
                End If
                cmdNav(BTN_NEXT).Enabled = True
            Case 6
                lblDescriStep.Text = My.Resources.ITEM_10001
                Line7.Visible = True
                pctDisplay.Visible = False
                lblPag.Visible = False
                ' Next is disabled on step 6, the highest step, and re-enabled on step 5.
                cmdNav(BTN_NEXT).Enabled = False
                Call LoadPropRingsTot()
            Case Else
                lblDescriStep.Text = ""
                Line7.Visible = False
                pctDisplay.Visible = False
                lblPag.Visible = False

        End Select
        ' The page number is shown only when a project page is active; every path that sets bNoPrj
        ' leaves the label empty.
        If Not bNoPrj Then
            lblPag.Text = LoadResString(87) & " " & GetMenuPageNum(glCurPag)
        Else
            lblPag.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Startup checks run in a fixed order: system XML, language pack list, loaded packs, then
    ''' skin. The first failure shows a message and sets glForceEnd, so the close handler skips its
    ''' confirmation, then closes the form.
    ''' </summary>
    Private Sub frmWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nanswer As Integer

        Dim strmsg As String
        On Error Resume Next

        strmsg = ""
        ' A result of 0 from LoadXML here is treated as an invalid system file.
        nanswer = LoadXML("", "", "", "", "", True, Nothing, True, Nothing, Nothing)
        If nanswer = 0 Then
            MsgBox("XML system file not valid, reinstall the application", MsgBoxStyle.Critical, "TiAxoluteNighterAndWhiceStation")
            glForceEnd = True
            Me.Close()
            Exit Sub
        End If
        nanswer = LoadLangPackDisp
        If nanswer = 0 Then
            MsgBox("Valid Application languge pack not found", MsgBoxStyle.Critical, "Application STOP")
            glForceEnd = True
            Me.Close()
            Exit Sub
        End If
        ' Even when LoadLangPackDisp succeeds, an empty glPacks collection stops the application
        ' the same way.
        If glPacks.Count = 0 Then
            MsgBox("Valid Application languge pack not found", MsgBoxStyle.Critical, "Application STOP")
            glForceEnd = True
            Me.Close()
            Exit Sub
        End If

        nanswer = ValidateSkinDisp()
        If nanswer = 0 Then
            MsgBox("Valid Application skin not found", MsgBoxStyle.Critical, "Application STOP")
            glForceEnd = True
            Me.Close()
            Exit Sub
        End If
        ' In upgrade mode the init file is read first. On success the form is moved off screen at
        ' Top = -20000 and the timer takes over, so Load finishes before the upgrade runs.
        If glGoUpgrade Then

            nanswer = ReadInitforUpgrade(glLangUpgrade, strmsg)
            If nanswer = 0 Then
                MsgBox("File POST.INI not configurated. Application quit" & vbCr & strmsg, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Warning")
                glForceEnd = True
                Me.Close()
                Exit Sub
            Else
                Me.Top = -20000
                tmrGoUPGRADE.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs once: the timer is stopped at once, the form is hidden, and frmWait is shown modally
    ''' with Tag "ACTDOWN" and its own timer started. When that dialog returns, the wizard closes
    ''' with glForceEnd set.
    ''' </summary>
    Private Sub tmrGoUPGRADE_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrGoUPGRADE.Tick
        Me.Hide()
        tmrGoUPGRADE.Enabled = False
        frmWait.Tag = "ACTDOWN"
        frmWait.Timer1.Enabled = True
        SetRight2Left(frmWait)
        VB6.ShowForm(frmWait, 1, Nothing)
        glForceEnd = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected item of the current page after confirmation; glItemSelect below 0 means
    ''' nothing is selected. Items are keyed by page and index joined with "§". After deletion the
    ''' page is redrawn, the property grid and add buttons are cleared, and the first item still
    ''' present is selected by its zero-based position in the page's Items collection.
    ''' </summary>
    Private Sub toolDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolDelete.Click
        Dim nanswer As Integer
        Dim objItem As Item
        Dim nCnt As Integer
        On Error Resume Next
        If glItemSelect >= 0 Then
            nanswer = MsgBox(LoadResString(76), MsgBoxStyle.YesNo + MsgBoxStyle.Question, LoadResString(10))
            If nanswer = vbYes Then
                objItem = glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & CStr(glItemSelect))
                If Not objItem Is Nothing Then
                    shpSel.Visible = False
                    ' sender is late-bound, so the button that raised the event is disabled
                    ' through a run-time member lookup.
                    sender.enabled = False
                    DeleteItem(objItem)
                    lblDisplay.Text = ""
                    LoadPage(glCurPag, True)
                    PRPProp.DataSource = Nothing
                    cmdAddsorgente.Visible = False
                    cmdAddampl.Visible = False
                    cmdDeleteItem.Visible = False
                    cmdAddzonat.Visible = False
                    cmdAddCentraleT.Visible = False
                    ' objItem is reused as the loop variable. nCnt counts every item, present or
                    ' not, so it holds the item's position in the collection.
                    For Each objItem In glMyPRJ.Pagine.Item(glCurPag).Items
                        If objItem.IsPresent Then
                            SelectItem(nCnt)
                            Exit For
                        End If
                        nCnt = nCnt + 1
                    Next

                End If
            End If

        End If

    End Sub

End Class
