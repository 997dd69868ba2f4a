' Lays out a wizard page as six picture tiles, each with a caption label and a type icon, and
' fills them from the project's pages. PreConfigAPP fixes the tile geometry in two rows of three.
' SetGraphics sets fonts on the label arrays. LoadPage finds the page with the requested key,
' checks each present item, paints or blanks its tile, and sets the Next button's Tag before
' calling SetNavBtns. CompactItem renumbers an item's prefixed properties into consecutive groups.
' The download button asks for confirmation, then runs a modal wait form and reads the outcome
' back from that form's Tag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmWizard
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Caption labels share their indexes with the pctItem tiles. PreConfigAPP and LoadPage address
    ''' indexes 0 to 5, and LoadPage hands tile k to the k-th item of the page.
    ''' </summary>
    Public WithEvents lblItem As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    ''' <summary>
    ''' SetGraphics loops over lblItem's bounds to reach this array, so both arrays must expose the
    ''' same indexes.
    ''' </summary>
    Public WithEvents lblItemMSG As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents pctItem As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
#End Region
	
	' ********************************************************************************
	' Create a new combined ITEM into ITEM.MyProperties from a single Page with multiItems
	' ********************************************************************************
    Public Sub CompactItem(ByRef I As Item, ByRef KeyItem As String)
        ' Copies every property into myMP, renaming those whose key starts with KeyItem to KeyItem
        ' & nIndex & suffix, and then refills I.MyProperties in myMP's order. nIndex grows only
        ' after an _INDEX key, so every property before it joins the same group. Example with
        ' KeyItem "ITM": "ITM7_DESCRI", "ITM7_ID", "ITM7_INDEX", "ITM9_DESCRI" become
        ' "ITM1_DESCRI", "ITM1_ID", "ITM1_INDEX", "ITM2_DESCRI".
        Dim myMP As MyProperties
        Dim curMP As MyProperty, nextMP As MyProperty
        Dim nIndex As Integer
        Dim NewKey As String
        ' ********************************************************************************
        myMP = New MyProperties

        ' Groups are numbered from 1.
        nIndex = 1

        With I
            For Each curMP In .MyProperties
                ' A return of 1 from InStr means the key begins with KeyItem. The ElseIf order
                ' matters: "_DESCRI" and "_ID" also occur inside the _ZONE_n_ keys, so the zone
                ' tests come first. A prefixed key that matches no suffix is not copied, so it is
                ' gone after the rebuild.
                If InStr(curMP.KEY, KeyItem) = 1 Then
                    ' questa KEY va messa nelle mie properies ( quelle base )
                    If InStr(curMP.KEY, "_ZONE_1_DESCRI") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_1_DESCRI"
                        nextMP = Nothing
                        ' The new entry is filled only when Add hands one back. When Add returns
                        ' Nothing, the property is skipped.
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_2_DESCRI") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_2_DESCRI"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_3_DESCRI") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_3_DESCRI"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_1_ID") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_1_ID"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_2_ID") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_2_ID"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_3_ID") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_3_ID"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_1_ABIL") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_1_ABIL"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_2_ABIL") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_2_ABIL"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ZONE_3_ABIL") > 0 Then
                        NewKey = KeyItem & nIndex & "_ZONE_3_ABIL"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_DESCRI") > 0 Then
                        NewKey = KeyItem & nIndex & "_DESCRI"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If

                    ElseIf InStr(curMP.KEY, "_ID") > 0 Then
                        NewKey = KeyItem & nIndex & "_ID"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                        End If


                    ElseIf InStr(curMP.KEY, "_INDEX") > 0 Then
                        NewKey = KeyItem & nIndex & "_INDEX"
                        nextMP = Nothing
                        nextMP = myMP.Add(NewKey)
                        If Not nextMP Is Nothing Then
                            nextMP.KEY = NewKey
                            nextMP.Value = curMP.Value
                            ' The group number moves on only after the _INDEX entry has been
                            ' added. If that Add fails, the next properties stay in the current
                            ' group.
                            nIndex = nIndex + 1
                        End If

                    End If
                Else
                    ' altrimenti mettila cosi com'è negli item
                    nextMP = Nothing
                    ' Keys without the prefix keep their name and value. This branch has no
                    ' Nothing check, unlike the renaming branches.
                    nextMP = myMP.Add(curMP.KEY)
                    nextMP.KEY = curMP.KEY
                    nextMP.Value = curMP.Value
                End If
            Next

            ' The collection is emptied only after the For Each has finished reading it. Remove(1)
            ' takes the first element of the 1-based collection until none are left.
            Do While .MyProperties.Count <> 0
                .MyProperties.Remove(1)
            Loop
            ' ri aggiungo le properties messe momentaneamente nella collection myMP
            For Each curMP In myMP
                nextMP = Nothing
                ' The entries are added back in the order they were copied, so unprefixed
                ' properties keep their place among the renamed ones.
                nextMP = .MyProperties.Add(curMP.KEY)
                nextMP.KEY = curMP.KEY
                nextMP.Value = curMP.Value
            Next

        End With



    End Sub
    ''' <summary>
    ''' Sets the font name, bold and size of 10 on each caption and message label, then on lblSel.
    ''' Each VB6 FontChange call returns a changed Font, which is why every result is assigned back
    ''' before the next change. With On Error Resume Next, a missing lblItemMSG element does not
    ''' stop the remaining labels.
    ''' </summary>
    Public Sub SetGraphics()

        On Error Resume Next
        Dim i As Integer
        For i = lblItem.LBound To lblItem.UBound

            lblItem.Item(i).Font = VB6.FontChangeName(lblItem.Item(i).Font, "Bitstream Vera Sans Mono")
            lblItem.Item(i).Font = VB6.FontChangeBold(lblItem.Item(i).Font, True)
            lblItem.Item(i).Font = VB6.FontChangeSize(lblItem.Item(i).Font, 10)

            lblItemMSG.Item(i).Font = VB6.FontChangeName(lblItemMSG.Item(i).Font, "Bitstream Vera Sans Mono")
            lblItemMSG.Item(i).Font = VB6.FontChangeBold(lblItemMSG.Item(i).Font, True)
            lblItemMSG.Item(i).Font = VB6.FontChangeSize(lblItemMSG.Item(i).Font, 10)
        Next

        lblSel.Font = VB6.FontChangeName(lblSel.Font, "Bitstream Vera Sans Mono")
        lblSel.Font = VB6.FontChangeBold(lblSel.Font, True)
        lblSel.Font = VB6.FontChangeSize(lblSel.Font, 10)
    End Sub

	''' <summary>
	''' KeyIn selects the page. NoSelectFirst True leaves the current selection alone; otherwise the
	''' first painted tile is selected. After the tiles, the Next button's Tag and
	''' SetNavBtns(mnCurStep) are updated.
	''' </summary>
	Public Sub LoadPage(ByRef KeyIn As String, ByRef NoSelectFirst As Boolean)
        ' i starts at 0 and goes up for every item of the page, shown or not. That keeps item k
        ' and tile k paired.
        Dim i As Integer
        Dim ItemPresent As Boolean
        Dim ItemFound As Integer
        Dim p As Pagina
        Dim nextitem As Item
        Dim firstItemSelId As Short
        Dim ItemDescri As String
        Dim ActionDesc As String

        ItemDescri = ""
        ActionDesc = ""

        ' Calling Dispose on an image that is already Nothing raises an error. Under Resume Next
        ' that error is skipped, so the clearing lines work whether or not a tile had an image.
        On Error Resume Next

        firstItemSelId = -1

        lblDisplay.Text = ""

        Call MakeEnum4Page(KeyIn)

        PRPProp.DataSource = Nothing

        ' A linear search over all pages. The Exit For below stops at the first page whose KEY
        ' equals KeyIn. If no page matches, no tile is touched.
        For Each p In glMyPRJ.Pagine
            If p.KEY = KeyIn Then
                For Each nextitem In p.Items

                    If nextitem.IsPresent = True Then
                        If nextitem.ItemType <> TiNighterWhiceLibrary.enuItemType.AI_MULTIPLI_CPL Then
                            ' ItemFound is an Integer, so True is kept as -1. Only 0 leads to
                            ' DeleteItem, and only -1 paints the tile. Any other value blanks the
                            ' tile without deleting the item.
                            ItemFound = ValidateItemInserted(nextitem)
                            If ItemFound = False Then DeleteItem(nextitem)
                        Else
                            ' Multi-item entries skip validation and are always treated as found.
                            ItemFound = True
                        End If

                        If ItemFound = True Then

                            pctItem.Item(i).BackColor = System.Drawing.ColorTranslator.FromOle(glColorItem)
                            pctItem.Item(i).BackgroundImageLayout = ImageLayout.None
                            ' The previous background is disposed before the new one is loaded.
                            ' Image.FromFile keeps its file open until the image is disposed. If
                            ' the bitmap file is missing, the error is ignored and the tile keeps
                            ' only its colour.
                            pctItem.Item(i).BackgroundImage.Dispose()
                            pctItem.Item(i).BackgroundImage = Nothing
                            ' With the skin set by PreConfigAPP, the path becomes the app-data
                            ' folder, then "skin\default", then the item's bitmap name.
                            pctItem.Item(i).BackgroundImage = Image.FromFile(glPathCOMMON_APPDATA & "\" & glCurSkin & "\" & nextitem.ItemBitmapEnum)

                            lblItem.Item(i).Text = nextitem.Descri

                            ' Centres the label on its tile using whole-twip division.
                            ' Example: a 900-twip tile and a 300-twip label give Top 300 twips.
                            lblItem.Item(i).Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(pctItem.Item(i).Height) - VB6.PixelsToTwipsY(lblItem.Item(i).Height)) \ 2)
                            lblItem.Item(i).Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(pctItem.Item(i).Width) - VB6.PixelsToTwipsX(lblItem.Item(i).Width)) \ 2)

                            lblItem.Item(i).Visible = True

                            If nextitem.ItemType <> TiNighterWhiceLibrary.enuItemType.AI_MULTIPLI_CPL Then
                                ' The icon is looked up by "tipo" followed by the item type. For
                                ' example, type 3 reads key "tipo3". Multi-item tiles get no icon.
                                imgItem.Item(i).Image = ImageList2.Images.Item("tipo" & nextitem.ItemType)
                            Else
                                imgItem.Item(i).Image.Dispose()
                                imgItem.Item(i).Image = Nothing
                            End If

                            ' Only the first painted tile is remembered, whatever its type.
                            ' Blanked tiles never count.
                            If firstItemSelId = -1 Then firstItemSelId = i

                            ' The parentheses pass ItemID by value. GetDescriItem fills ItemDescri
                            ' and ActionDesc by reference, and ItemDescri then becomes the tooltip
                            ' of both the tile and its label.
                            GetDescriItem((nextitem.ItemID), ItemDescri, ActionDesc)

                            Me.ToolTip1.SetToolTip(pctItem.Item(i), ItemDescri)
                            Me.ToolTip1.SetToolTip(lblItem.Item(i), ItemDescri)

                            ' Multi-item entries do not set ItemPresent, so a page holding only
                            ' those still marks the Next button "FALSE".
                            If nextitem.ItemType <> TiNighterWhiceLibrary.enuItemType.AI_MULTIPLI_CPL Then
                                ItemPresent = True
                            End If
                        Else
                            ' l'item non lo ho trovato va rimosso dalla collection Items
                            lblItem.Item(i).Visible = False
                            ' The item failed validation and was passed to DeleteItem above. Its
                            ' tile gets the background colour, with no image, icon or tooltip.
                            pctItem.Item(i).BackColor = System.Drawing.ColorTranslator.FromOle(glBgkColor)
                            pctItem.Item(i).BackgroundImageLayout = ImageLayout.None
                            pctItem.Item(i).BackgroundImage.Dispose()
                            pctItem.Item(i).BackgroundImage = Nothing
                            imgItem.Item(i).Image.Dispose()
                            imgItem.Item(i).Image = Nothing
                            Me.ToolTip1.SetToolTip(pctItem.Item(i), "")
                            Me.ToolTip1.SetToolTip(lblItem.Item(i), "")

                        End If

                    Else
                        ' An item that is not present still uses up its tile index, and that tile
                        ' is blanked the same way.
                        lblItem.Item(i).Visible = False
                        pctItem.Item(i).BackColor = System.Drawing.ColorTranslator.FromOle(glBgkColor)

                        imgItem.Item(i).Image.Dispose()
                        imgItem.Item(i).Image = Nothing

                        pctItem.Item(i).BackgroundImage.Dispose()
                        pctItem.Item(i).BackgroundImage = Nothing
                        Me.ToolTip1.SetToolTip(pctItem.Item(i), "")
                        Me.ToolTip1.SetToolTip(lblItem.Item(i), "")
                    End If

                    ' Advanced in every branch, so tile positions follow the order of p.Items.
                    i = i + 1
                Next

                ' qui arriva se non ha trovato nessun ITEM
                If p.Items.Count = 0 Then
                    ' A page with no items blanks all six tiles.
                    For i = 0 To 5
                        lblItem.Item(i).Visible = False
                        pctItem.Item(i).BackColor = System.Drawing.ColorTranslator.FromOle(glBgkColor)

                        imgItem.Item(i).Image.Dispose()
                        imgItem.Item(i).Image = Nothing
                        pctItem.Item(i).BackgroundImage.Dispose()
                        pctItem.Item(i).BackgroundImage = Nothing
                        Me.ToolTip1.SetToolTip(pctItem.Item(i), "")
                        Me.ToolTip1.SetToolTip(lblItem.Item(i), "")
                    Next
                End If

                ' Only the first page with a matching key is processed.
                Exit For
            End If
        Next

        ' load msg if no item present
        Label4.Text = LoadResString(137)

        ' firstItemSelId is still -1 when nothing was painted, and then nothing is selected.
        If Not NoSelectFirst Then
            If firstItemSelId <> -1 Then Call SelectItem(firstItemSelId)
        End If

        ' The Next button gets an empty Tag only when at least one validated, non-multi item is on
        ' the page. SetNavBtns runs after the Tag is set.
        If ItemPresent = True Then
            Me.cmdNav.Item(BTN_NEXT).Tag = ""
        Else
            Me.cmdNav.Item(BTN_NEXT).Tag = "FALSE"
        End If

        SetNavBtns(mnCurStep)

    End Sub
	
	
	
	''' <summary>
	''' Tiles are 60 pixels square, expressed in twips through TwipsPerPixel. wt is a quarter of the
	''' width left after three tiles, used for the left margin, the two inner gaps and the right
	''' margin. Example at 15 twips per pixel: a 300-pixel display is 4500 twips, three tiles take
	''' 2700, so wt is 450 twips (30 pixels).
	''' </summary>
	Private Sub PreConfigAPP()

        On Error Resume Next

        ' LoadPage builds tile bitmap paths from this folder, so this must run before any page is
        ' loaded.
        glCurSkin = "skin\default"

        ' larghezza e altezza della selezione ==> setup_ITEPRJ :: Form_Load
        ' la selezione è BACK nello zorder e le sue cooridinate sono le stesse dell'item
        '    ... quando seleziono un item porto frente la selezione
        pctSel.Width = pctItem.Item(0).Width
        ' The selection size is copied from tile 0 before tile 0 is resized to 60 pixels below. It
        ' therefore takes tile 0's size as it stood before that resize.
        pctSel.Height = pctItem.Item(0).Height

        '--- altezza e larghezza del background dove sono posizionati gli item
        Shape1.Width = pctDisplay.Width
        Shape1.Height = pctDisplay.Height

        Shape1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)

        Dim wt As Single, wtd2 As Single
        ' The result is in twips, so wt can be added directly to the twip positions below.
        wt = ((VB6.PixelsToTwipsX(pctDisplay.Width) - (60 * VB6.TwipsPerPixelX) * 3) / 4)
        wtd2 = wt / 2

        pctItem.Item(0).Width = VB6.TwipsToPixelsX(60 * VB6.TwipsPerPixelX)
        pctItem.Item(0).Height = VB6.TwipsToPixelsY(60 * VB6.TwipsPerPixelY)
        ' The first tile sits one gap from the left edge and 5 pixels from the top.
        pctItem.Item(0).Left = VB6.TwipsToPixelsX(wt)
        pctItem.Item(0).Top = VB6.TwipsToPixelsY(5 * VB6.TwipsPerPixelY)


        ' The icon goes 3 pixels below its tile and is centred on the tile's width. BringToFront
        ' keeps it above the tile panels.
        imgItem.Item(0).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(pctItem.Item(0).Top) + VB6.PixelsToTwipsY(pctItem.Item(0).Height) + (3 * VB6.TwipsPerPixelY))
        imgItem.Item(0).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(0).Left) + (VB6.PixelsToTwipsX(pctItem.Item(0).Width) - VB6.PixelsToTwipsX(imgItem.Item(0).Width)) / 2)
        imgItem.Item(0).BringToFront()

        pctItem.Item(1).Width = VB6.TwipsToPixelsX(60 * VB6.TwipsPerPixelX)
        pctItem.Item(1).Height = VB6.TwipsToPixelsY(60 * VB6.TwipsPerPixelY)
        ' Each tile in a row starts one wt after the right edge of the tile before it.
        pctItem.Item(1).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(0).Left) + VB6.PixelsToTwipsX(pctItem.Item(0).Width) + wt)
        pctItem.Item(1).Top = pctItem.Item(0).Top

        imgItem.Item(1).Top = imgItem.Item(0).Top
        imgItem.Item(1).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(1).Left) + (VB6.PixelsToTwipsX(pctItem.Item(1).Width) - VB6.PixelsToTwipsX(imgItem.Item(1).Width)) / 2)
        imgItem.Item(1).BringToFront()

        pctItem.Item(2).Width = VB6.TwipsToPixelsX(60 * VB6.TwipsPerPixelX)
        pctItem.Item(2).Height = VB6.TwipsToPixelsY(60 * VB6.TwipsPerPixelY)
        pctItem.Item(2).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(1).Left) + VB6.PixelsToTwipsX(pctItem.Item(1).Width) + wt)
        pctItem.Item(2).Top = pctItem.Item(0).Top

        imgItem.Item(2).Top = imgItem.Item(0).Top
        imgItem.Item(2).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(2).Left) + (VB6.PixelsToTwipsX(pctItem.Item(2).Width) - VB6.PixelsToTwipsX(imgItem.Item(2).Width)) / 2)
        imgItem.Item(2).BringToFront()

        pctItem.Item(3).Width = VB6.TwipsToPixelsX(60 * VB6.TwipsPerPixelX)
        pctItem.Item(3).Height = VB6.TwipsToPixelsY(60 * VB6.TwipsPerPixelY)
        pctItem.Item(3).Left = VB6.TwipsToPixelsX(wt)
        ' wtd2 * 2 equals wt, so the gap between the rows matches the horizontal gaps.
        pctItem.Item(3).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(pctItem.Item(0).Top) + VB6.PixelsToTwipsY(pctItem.Item(0).Height) + (wtd2 * 2))

        ' Second-row icons sit 4 pixels below their tiles, where first-row icons sit 3 pixels
        ' below.
        imgItem.Item(3).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(pctItem.Item(3).Top) + VB6.PixelsToTwipsY(pctItem.Item(3).Height) + (4 * VB6.TwipsPerPixelY))
        imgItem.Item(3).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(3).Left) + (VB6.PixelsToTwipsX(pctItem.Item(3).Width) - VB6.PixelsToTwipsX(imgItem.Item(3).Width)) / 2)
        imgItem.Item(3).BringToFront()

        pctItem.Item(4).Width = VB6.TwipsToPixelsX(60 * VB6.TwipsPerPixelX)
        pctItem.Item(4).Height = VB6.TwipsToPixelsY(60 * VB6.TwipsPerPixelY)
        pctItem.Item(4).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(3).Left) + VB6.PixelsToTwipsX(pctItem.Item(3).Width) + wt)
        pctItem.Item(4).Top = pctItem.Item(3).Top

        imgItem.Item(4).Top = imgItem.Item(3).Top
        imgItem.Item(4).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(4).Left) + (VB6.PixelsToTwipsX(pctItem.Item(4).Width) - VB6.PixelsToTwipsX(imgItem.Item(4).Width)) / 2)
        imgItem.Item(4).BringToFront()

        pctItem.Item(5).Width = VB6.TwipsToPixelsX(60 * VB6.TwipsPerPixelX)
        pctItem.Item(5).Height = VB6.TwipsToPixelsY(60 * VB6.TwipsPerPixelY)
        pctItem.Item(5).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(4).Left) + VB6.PixelsToTwipsX(pctItem.Item(4).Width) + wt)
        pctItem.Item(5).Top = pctItem.Item(3).Top

        imgItem.Item(5).Top = imgItem.Item(3).Top
        imgItem.Item(5).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(pctItem.Item(5).Left) + (VB6.PixelsToTwipsX(pctItem.Item(5).Width) - VB6.PixelsToTwipsX(imgItem.Item(5).Width)) / 2)
        imgItem.Item(5).BringToFront()

        Dim ii As Integer
        For ii = 0 To 5
            ' The captions are moved out to 10000 twips, far to the right. They stay there until
            ' LoadPage centres each one on its tile.
            lblItem.Item(ii).Left = VB6.TwipsToPixelsX(10000)
        Next

        lblDisplay.Left = 0
        lblDisplay.Width = pctDisplay.Width
        ' Puts the bottom of lblDisplay on the bottom of pctDisplay, across its full width.
        lblDisplay.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(pctDisplay.Height) - VB6.PixelsToTwipsY(lblDisplay.Height))

        lblDisplay.Text = ""

        lblDisplay.Visible = True
        lblDisplay.ForeColor = glcDisplayFore
        ' lblDisplay is raised above the tiles drawn in the same area.
        lblDisplay.BringToFront()

        ' Label8 and lblHelpPage take the display width so their text lines up with the tile area.
        Me.Label8.Width = pctDisplay.Width

        Me.lblHelpPage.Width = pctDisplay.Width


    End Sub
	Private Sub cmdDownload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDownload.Click

        ' ACTDOWN's Boolean result is not used by the click.
        Call ACTDOWN()

    End Sub

    Private Function ACTDOWN() As Boolean

        Dim resp As Integer
        ' Sending starts only after OK. Cancel or closing the box does nothing.
        resp = MsgBox(LoadResString(399) & vbCr & LoadResString(553), MsgBoxStyle.Question + MsgBoxStyle.OkCancel, LoadResString(10))

        If resp = MsgBoxResult.Ok Then
            ' The Tag and timer are set before ShowForm because the modal call blocks until
            ' frmWait closes. frmWait gets "ACTDOWN" in its Tag and reports back through the same
            ' Tag.
            frmWait.Tag = "ACTDOWN"
            frmWait.Timer1.Enabled = True
            SetRight2Left(frmWait)
            VB6.ShowForm(frmWait, 1, Me)
            ' True only when frmWait has left "OK" in its Tag. The function stays False when the
            ' user cancels the box or the wait form reports anything else.
            ACTDOWN = frmWait.Tag = "OK"

        End If

    End Function
End Class
