Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    ' The program's caption, to which SetCaption adds the step's title.
    Private mCaption As String

    ''' <summary>
    ''' The navigation bar: Cancel closes (FormClosing asks), Back and Next move to the step
    ''' before or after the current one through SetStep, which rewrites the step it reaches;
    ''' Finish closes the wizard. Back from the ringtone steps' first step returns home.
    ''' </summary>
    Friend Sub cmdNav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNav.Click
        Dim nAltStep As Short
        Select Case cmdNav.GetIndex(eventSender)
            Case BTN_CANCEL, BTN_FINISH
                Me.Close()
            Case BTN_BACK
                nAltStep = mnCurStep - 1
                If mnCurStep = 5 Then nAltStep = STEP_INTRO
                SetStep(nAltStep, DIR_BACK)
            Case BTN_NEXT
                nAltStep = mnCurStep + 1
                SetStep(nAltStep, DIR_NEXT)
        End Select
    End Sub

    ''' <summary>Records the step reached and enables the navigation buttons that apply to it.</summary>
    Private Sub SetNavBtns(ByVal nStep As Short)
        mnCurStep = nStep
        cmdNav(BTN_BACK).Enabled = (nStep <> STEP_INTRO)
        cmdNav(BTN_NEXT).Enabled = (nStep <> STEP_INTRO And nStep <> STEP_FINISH And nStep <> 6) And Not (nStep = STEP_1 And CStr(cmdNav(BTN_NEXT).Tag) = "FALSE")
        cmdNav(BTN_FINISH).Enabled = (nStep = STEP_FINISH)
    End Sub

    ''' <summary>Titles the form with the program's caption and the step's title (the string id in its frame's Tag).</summary>
    Private Sub SetCaption(ByVal nStep As Short)
        If mCaption Is Nothing Then mCaption = Me.Text
        Dim title As String = ""
        If IsNumeric(fraStep(nStep).Tag) Then title = LoadResString(CInt(fraStep(nStep).Tag))
        Me.Text = mCaption & If(title <> "", " - " & title, "")
    End Sub

    ''' <summary>Fills the tree with the project's pages and their items, from the root page down the page links.</summary>
    Public Sub LoadGerarchiaPRJ(ByVal Tw As TreeView, ByVal bExpand As Boolean)
        Tw.Nodes.Clear()
        Dim root As Pagina = glMyPRJ.Pagine("0")
        If root Is Nothing Then Return
        AddPageNode(Tw.Nodes, root)
        If bExpand Then Tw.ExpandAll()
    End Sub

    Private Sub AddPageNode(ByVal nodes As TreeNodeCollection, ByVal p As Pagina)
        Dim pageNode As TreeNode = nodes.Add("P" & p.KEY, LoadResString(87) & " " & GetMenuPageNum(p.KEY), "pagina", "pagina")
        For Each i As Item In p.Items
            If Not i.IsPresent Then Continue For
            Dim itemNode As TreeNode = pageNode.Nodes.Add(i.Key, i.Descri, "tipo" & i.ItemType, "tipo" & i.ItemType)
            Dim linked As Pagina = Nothing
            If i.ItemType = 2 Then linked = glMyPRJ.Pagine(CStr(i.PageLink))
            If linked IsNot Nothing Then AddPageNode(itemNode.Nodes, linked)
        Next
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        cmdNav_Click(cmdNav(BTN_BACK), e)
    End Sub

    ''' <summary>Opens every branch of the finish step's tree.</summary>
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        Tw.ExpandAll()
    End Sub

    ''' <summary>From the root page, straight to the system settings.</summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        SetStep(STEP_3, DIR_NEXT)
    End Sub

    Private Sub cmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfo.Click
        With My.Application.Info
            MsgBox(.ProductName & vbCr & LoadResString(651) & " " & .Version.ToString & vbCr & .CompanyName, MsgBoxStyle.Information, LoadResString(10))
        End With
    End Sub

    Private Sub cmbCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCom.SelectedIndexChanged, cmbCom2.SelectedIndexChanged
        If sender.SelectedIndex >= 0 Then glComPort = VB6.GetItemData(sender, sender.SelectedIndex)
    End Sub

    Private Sub cmdBackRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackRing.Click
        SetStep(5, DIR_BACK)
    End Sub

    ''' <summary>Writes COMPORT and MAXRING back into the INI that ReadIni reads.</summary>
    Sub WriteIni()
        Dim INIPath As String = glPathCOMMON_APPDATA & "\" & My.Application.Info.AssemblyName & ".ini"
        WritePrivateProfileString("GENERALE", "COMPORT", CStr(glComPort), INIPath)
        WritePrivateProfileString("GENERALE", "MAXRING", CStr(glMaxRing), INIPath)
    End Sub

    ''' <summary>1 when LoadSkinDisp listed at least one skin, else 0.</summary>
    Private Function ValidateSkinDisp() As Integer
        If ToolcmbSkin.Items.Count > 0 Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Reads POST.INI (section lang, or UPGRADE): PROJECT, the project to send, and COMPORT.
    ''' Opens the project and selects its skin; 0 with msg when it is not configured.
    ''' </summary>
    Private Function ReadInitforUpgrade(ByVal lang As String, ByRef msg As String) As Integer
        Dim ini As String = glPathCOMMON_APPDATA & "\POST.INI"
        Dim section As String = If(lang <> "", lang, "UPGRADE")
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString(section, "PROJECT", "", buffer, 255, ini)
        Dim prj As String = Strings.Left(buffer, n)
        If prj = "" OrElse Not System.IO.File.Exists(prj) Then
            msg = ini & " [" & section & "] PROJECT"
            Return 0
        End If
        buffer = Space(255)
        n = GetPrivateProfileString(section, "COMPORT", "", buffer, 255, ini)
        If n > 0 Then glComPort = CInt(Val(Strings.Left(buffer, n)))
        If Not LoadPrj(prj, msg) Then Return 0
        glFilePRJ = prj
        For i As Integer = 0 To ToolcmbSkin.Items.Count - 1
            If CType(ToolcmbSkin.Items(i), VB6.ListBoxItem).ItemData = glIdSkin Then ToolcmbSkin.SelectedIndex = i
        Next
        Return 1
    End Function
End Class
