Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the item XML for the page whose chain is L1..L5 (see modDatabase.LoadXML) and, when
    ''' the page's items were asked for, shows them in the list of items (PRPItem).
    ''' </summary>
    Public Function LoadXML(ByVal L1 As String, ByVal L2 As String, ByVal L3 As String, ByVal L4 As String, ByVal L5 As String, ByVal bArrays As Boolean, ByRef ids() As Integer, ByVal bCheck As Boolean, ByRef bmps() As String, ByRef enums() As Integer) As Integer
        Dim list As ArrayList = Nothing
        LoadXML = modDatabase.LoadXML(L1, L2, L3, L4, L5, bArrays, ids, bCheck, bmps, enums, list)
        If list IsNot Nothing Then
            PRPItem.DataSource = Nothing
            PRPItem.DataSource = list
        End If
    End Function

    ''' <summary>Clears the page editor before a project's root page is built.</summary>
    Private Sub PreloadAPP()
        glCurPag = "0"
        glItemSelect = -1
        shpSel.Visible = False
        lblDisplay.Text = ""
        PRPProp.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Numbers the present items of a page that carry an enumeration (EnumItem &gt; 0) and share
    ''' an id, in slot order: the n-th shows the skin's tile "name_n.gif" when the skin has it.
    ''' </summary>
    Public Sub MakeEnum4Page(ByVal KeyIn As String)
        Dim p As Pagina = glMyPRJ.Pagine(KeyIn)
        If p Is Nothing Then Return
        Dim counts As New Dictionary(Of Integer, Integer)
        For Each i As Item In p.Items
            If Not i.IsPresent Then Continue For
            i.ItemBitmapEnum = i.ItemBitmap
            If i.EnumItem <= 0 Then Continue For
            Dim n As Integer = 1
            If counts.TryGetValue(i.ItemID, n) Then n += 1
            counts(i.ItemID) = n
            Dim numbered As String = System.IO.Path.GetFileNameWithoutExtension(i.ItemBitmap) & "_" & n & System.IO.Path.GetExtension(i.ItemBitmap)
            If System.IO.File.Exists(glPathCOMMON_APPDATA & "\" & glCurSkin & "\" & numbered) Then i.ItemBitmapEnum = numbered
        Next
    End Sub

    ''' <summary>Whether the item may stand on its page: a fixed item, or one the item XML offers there.</summary>
    Public Function ValidateItemInserted(ByVal I As Item) As Boolean
        If Not I.IsConfigurable Then Return True
        Dim p As Pagina = glMyPRJ.Pagine(Split(I.Key, "§")(0))
        If p Is Nothing Then Return False
        Dim ids() As Integer = Nothing
        Dim bmps() As String = Nothing
        Dim enums() As Integer = Nothing
        If modDatabase.LoadXML(p.ParentL1, p.ParentL2, p.ParentL3, p.ParentL4, p.ParentL5, True, ids, False, bmps, enums, Nothing) = 0 Then Return False
        Return Array.IndexOf(ids, I.ItemID) >= 0
    End Function

    ''' <summary>The item's name and its help text from the item XML.</summary>
    Public Sub GetDescriItem(ByVal IDn As Integer, ByRef Descri As String, ByRef Help As String)
        Descri = LoadResString(3000 + IDn)
        Dim x As System.Xml.XmlElement = GetItemXML(IDn)
        Help = If(x Is Nothing, "", x.GetAttribute("help"))
    End Sub

    ''' <summary>The page's number in the menu: 1 for the root page, then the slot path, as 1.3.2.</summary>
    Public Function GetMenuPageNum(ByVal KeyIn As String) As String
        Dim slot As Integer
        If KeyIn = "0" Then Return "1"
        Dim parent As String = GetPageFromPageLink(KeyIn, slot)
        If parent = "" Or parent = KeyIn Then Return "1"
        Return GetMenuPageNum(parent) & "." & slot
    End Function

    ''' <summary>The id of the page-link item that leads to the page; 0 for the root page.</summary>
    Public Function getTypeItemFromPage(ByVal KeyIn As String) As Integer
        Dim slot As Integer
        If KeyIn = "0" Then Return 0
        Dim parent As String = GetPageFromPageLink(KeyIn, slot)
        If parent = "" Then Return 0
        Return glMyPRJ.Pagine(parent).Items(slot).ItemID
    End Function

    ''' <summary>Selects slot nIndex of the current page: marks it, shows its name and its properties.</summary>
    Public Sub SelectItem(ByVal nIndex As Integer)
        Dim I As Item = glMyPRJ.Pagine(glCurPag).Items(glCurPag & "§" & nIndex)
        If I Is Nothing Then Return
        glItemSelect = nIndex
        With pctItem(nIndex)
            shpSel.SetBounds(.Left - 3, .Top - 3, .Width + 6, .Height + 6)
        End With
        shpSel.Visible = True
        shpSel.BringToFront()
        pctItem(nIndex).BringToFront()
        lblDisplay.Text = Replace(I.Descri, "&", "&&")
        toolDelete.Enabled = I.IsPresent And I.IsConfigurable
        If I.IsPresent Then
            LoadPropItem(I, PRPProp, Not I.IsConfigurable)
        Else
            PRPProp.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Places the item avail in slot nIndex of the current page, when ValidateInsert allows it
    ''' (else False with its message): id, type, label, tiles, enumeration and the item XML's
    ''' default properties; a page-link item gets its page. The page is redrawn and the item
    ''' selected.
    ''' </summary>
    Friend Function InsertItem(ByVal nIndex As Integer, ByVal avail As ItemAvailable, ByRef ERROUT As String) As Boolean
        Dim I As Item = glMyPRJ.Pagine(glCurPag).Items(glCurPag & "§" & nIndex)
        ERROUT = ""
        If I Is Nothing OrElse Not I.IsConfigurable Then Return False
        If Not ValidateInsert(avail.IDItem, ERROUT) Then Return False
        If I.IsPresent Then DeleteItem(I)
        I.ItemID = avail.IDItem
        I.ItemType = avail.TypeItem
        I.Descri = avail.ColLabel
        I.ItemBitmap = avail.ImageItem
        I.ItemBitmapEnum = avail.ImageItem
        I.EnumItem = avail.EnumItem
        I.IsPresent = True
        Dim x As System.Xml.XmlElement = GetItemXML(avail.IDItem)
        If x IsNot Nothing Then
            For Each p As System.Xml.XmlElement In x.SelectNodes("property")
                Dim mp As MyProperty = I.MyProperties.Add(p.GetAttribute("key"))
                mp.KEY = p.GetAttribute("key")
                If mp.KEY = "DESCRI" Then
                    mp.Value = I.Descri
                ElseIf IsNumeric(p.GetAttribute("value")) Then
                    mp.Value = CInt(p.GetAttribute("value"))
                Else
                    mp.Value = p.GetAttribute("value")
                End If
            Next
        End If
        If I.ItemType = 2 Then I.PageLink = InsertPage(I.ItemID)
        glChangePRJ = True
        MakeEnum4Page(glCurPag)
        LoadPage(glCurPag, True)
        SelectItem(nIndex)
        Return True
    End Function

    Private Sub PRPItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PRPItem.MouseDown
        hitInfo = gridViewPRPITEM.CalcHitInfo(New Point(e.X, e.Y))
        lcButtonPressDSY = (e.Button = MouseButtons.Left) And hitInfo.InRow
        lcX = e.X
        lcY = e.Y
    End Sub

    ''' <summary>Once the mouse has moved with the button down, drags the item under it.</summary>
    Private Sub PRPItem_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PRPItem.MouseMove
        If Not lcButtonPressDSY Or e.Button <> MouseButtons.Left Then Return
        If Math.Abs(e.X - lcX) < SystemInformation.DragSize.Width And Math.Abs(e.Y - lcY) < SystemInformation.DragSize.Height Then Return
        lcButtonPressDSY = False
        Dim avail As ItemAvailable = TryCast(gridViewPRPITEM.GetRow(hitInfo.RowHandle), ItemAvailable)
        If avail IsNot Nothing Then PRPItem.DoDragDrop(avail, DragDropEffects.Copy)
    End Sub

    Private Sub pctItem_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pctItem.DragEnter, pctItem.DragOver
        If e.Data.GetDataPresent(GetType(ItemAvailable)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub pctItem_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pctItem.DragDrop
        Dim ERROUT As String = ""
        Dim avail As ItemAvailable = CType(e.Data.GetData(GetType(ItemAvailable)), ItemAvailable)
        If Not InsertItem(pctItem.GetIndex(sender), avail, ERROUT) And ERROUT <> "" Then
            MsgBox(ERROUT, MsgBoxStyle.Exclamation, LoadResString(10))
        End If
    End Sub

    Private Sub pctItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctItem.Click
        SelectItem(pctItem.GetIndex(sender))
    End Sub

    Private Sub lblItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblItem.Click
        SelectItem(lblItem.GetIndex(sender))
    End Sub

    ''' <summary>Whether the project can be sent: every page configured and every present item valid.</summary>
    Public Function ValidatePRJ(ByVal bShowMessages As Boolean) As Boolean
        For Each p As Pagina In glMyPRJ.Pagine
            Dim ok As Boolean = p.Configurated
            For Each i As Item In p.Items
                If i.IsPresent AndAlso Not ValidateItemInserted(i) Then ok = False
            Next
            If Not ok Then
                If bShowMessages Then MsgBox(LoadResString(652) & " " & GetMenuPageNum(p.KEY), MsgBoxStyle.Exclamation, LoadResString(10))
                Return False
            End If
        Next
        Return glMyPRJ.Pagine.Count > 0
    End Function

    ''' <summary>Saves the project into glFilePRJ, asking for a .jtv file when it has none yet.</summary>
    Public Sub cmdSaveConfig()
        Dim ERROUT As String = ""
        If glFilePRJ = "" Then
            System.IO.Directory.CreateDirectory(glPathDOCUMENTS)
            With dlg1Save
                .Title = LoadResString(145)
                .FileName = ""
                .Filter = LoadResString(231) & " (*.jtv)|*.jtv"
                .InitialDirectory = glPathDOCUMENTS
                .OverwritePrompt = True
                If .ShowDialog(Me) <> DialogResult.OK Or .FileName = "" Then Return
                glFilePRJ = .FileName
            End With
        End If
        frmWait.lblOpe.Text = LoadResString(81)
        SetRight2Left(frmWait)
        VB6.ShowForm(frmWait, 0, Me)
        Application.DoEvents()
        Dim ok As Boolean = SavePrj(glFilePRJ, ERROUT)
        frmWait.Close()
        If ok Then
            glChangePRJ = False
        Else
            MsgBox(LoadResString(82) & vbCr & ERROUT, MsgBoxStyle.Exclamation, LoadResString(10))
        End If
    End Sub
End Class
