' Applies a skin chosen in a combo box to the item grid and display label, and manages the
' wizard's pages. It deletes items along with the child pages they link to, checks whether an item
' ID may be inserted, creates numbered pages, and walks forward and backward through pages that
' are not yet configured. Pages live in glMyPRJ.Pagine under string keys, and an item with
' ItemType 2 points at a child page through its PageLink. GetNextPage and GetPrevPage first search
' the given page's linked children, then climb to the parent page found by GetPageFromPageLink.
' InsertPage copies the current page's ParentL1 to ParentL5 chain, so glCurPag must name an
' existing page when it is called.
Option Strict Off
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmWizard
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Six picture boxes, indexed 0 to 5, matching the six item slots InsertPage creates on each
	''' page; the skin handler recolours all six.
	''' </summary>
	Public WithEvents imgItem As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray

	''' <summary>
	''' Reads the SKIN section of the chosen skin's info.txt and applies each key only when it is
	''' present, so a missing key keeps the previous look. The form is disabled while the page is
	''' reloaded, and because of On Error Resume Next a failing step is skipped rather than aborting
	''' the handler.
	''' </summary>
	Private Sub ToolcmbSkin_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolcmbSkin.SelectedIndexChanged
        'UPGRADE_WARNING: On Error has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD278-8C5D-475D-81AB-C1FE80A362B7"'
        On Error Resume Next
        Enabled = False
        Dim sCFG As String
        Dim nSlot As Integer
        Dim F As Integer
        Dim K As Integer
        Dim sSkin As String
        Dim L1 As String
        Dim L2 As String
        Dim L3 As String
        Dim L4 As String
        Dim L5 As String
        Dim result As Integer
        Dim A As Item
        Dim S As VB6.ListBoxItem
        S = ToolcmbSkin.SelectedItem
        ' S.ItemString is a folder name under the shared application-data skin directory; if that
        ' folder does not exist, nothing is applied and the form is simply re-enabled.
        sSkin = glPathCOMMON_APPDATA & "\skin\" & S.ItemString

        If System.IO.Directory.Exists(sSkin) = True Then
            glIdSkin = S.ItemData
            sCFG = glPathCOMMON_APPDATA & "\skin\" & S.ItemString & "\info.txt"
            ' glCurSkin holds the path relative to glPathCOMMON_APPDATA, for example skin\Blue for
            ' a folder named Blue.
            glCurSkin = "skin\" & S.ItemString

            ''''''''BackColor Items
            sSkin = Space(255)
            ' Each lookup pre-fills a 255-character buffer and passes its length.
            ' GetPrivateProfileString returns the number of characters copied, so Left(sSkin,
            ' result) drops the padding, and a result of 0 (key absent or empty) leaves the
            ' setting unchanged.
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "backcoloritem", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' Colours are written as bare hex digits, so prefixing &h lets CDbl parse them;
                ' FF0000 gives 16711680, which FromOle reads as an OLE BGR value, so it shows as
                ' blue, not red.
                glColorItem = CDbl("&h" & sSkin)
                glBgkColor = glColorItem
                gridViewPRPITEM.Appearance.Row.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "backcolorsel", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' The same colour goes to selected, focused, focused-cell and hidden-selection
                ' rows, so the chosen row keeps one colour whether or not the grid has focus.
                gridViewPRPITEM.Appearance.SelectedRow.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                gridViewPRPITEM.Appearance.FocusedRow.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                gridViewPRPITEM.Appearance.FocusedCell.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                gridViewPRPITEM.Appearance.HideSelectionRow.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                glColorItemSel = CDbl("&h" & sSkin)

            End If


            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "forecolorsel", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                gridViewPRPITEM.Appearance.SelectedRow.ForeColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                gridViewPRPITEM.Appearance.FocusedRow.ForeColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                gridViewPRPITEM.Appearance.FocusedCell.ForeColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                gridViewPRPITEM.Appearance.HideSelectionRow.ForeColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "forecoloritem", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                glForeColorItem = CDbl("&h" & sSkin)
                gridViewPRPITEM.Appearance.Row.ForeColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "backcolorlist", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' The list colour fills both the PRPItem control and the grid area that has no
                ' rows.
                PRPItem.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                gridViewPRPITEM.Appearance.Empty.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "backcolordisplay", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                Shape1.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                lblDisplay.BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                ' Covers all six slot pictures, the same 0 to 5 range as the item slots on a page.
                For F = 0 To 5
                    imgItem(F).BackColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))
                Next
            End If

            ' The label stays hidden while its position, colour and font are changed, and is shown
            ' again after the last font key.
            lblDisplay.Visible = False

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "TOP", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' The value is multiplied by TwipsPerPixelY and converted back with
                ' TwipsToPixelsY, so the file's number is taken as pixels; TOP=20 at 15 twips per
                ' pixel gives 300 twips and back to 20 pixels. Non-numeric text gives 0.
                lblDisplay.Top = VB6.TwipsToPixelsY(Val(sSkin) * VB6.TwipsPerPixelY)

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "LEFT", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)

                lblDisplay.Left = VB6.TwipsToPixelsX(Val(sSkin) * VB6.TwipsPerPixelX)

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "WIDTH", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                lblDisplay.Width = VB6.TwipsToPixelsX(Val(sSkin) * VB6.TwipsPerPixelX)

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "FORECOLOR", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                lblDisplay.ForeColor = System.Drawing.ColorTranslator.FromOle(CDbl("&h" & sSkin))

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "ALIGNMENT", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' The number is converted directly to the label's alignment value, so the file
                ' must hold one of that enumeration's numeric values.
                lblDisplay.TextAlign = Val(sSkin)
            End If


            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "FONTNAME", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' Trim removes stray spaces around the font name before it is applied.
                lblDisplay.Font = VB6.FontChangeName(lblDisplay.Font, Trim(sSkin))

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "BOLD", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' Any non-zero number turns the style on; 0 or non-numeric text turns it off.
                ' ITALIC and UNDERLINE follow the same rule.
                lblDisplay.Font = VB6.FontChangeBold(lblDisplay.Font, Val(sSkin) <> 0)

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "ITALIC", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                lblDisplay.Font = VB6.FontChangeItalic(lblDisplay.Font, Val(sSkin) <> 0)

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "SIZE", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                ' Commas become dots because Val only accepts a dot as the decimal separator, so
                ' SIZE=10,5 and SIZE=10.5 both give 10.5.
                lblDisplay.Font = VB6.FontChangeSize(lblDisplay.Font, Val(Replace(sSkin, ",", ".")))

            End If

            sSkin = Space(255)
            K = Len(sSkin)
            result = GetPrivateProfileString("SKIN", "UNDERLINE", "", sSkin, K, sCFG)
            If result > 0 Then
                sSkin = Microsoft.VisualBasic.Left(sSkin, result)
                lblDisplay.Font = VB6.FontChangeUnderline(lblDisplay.Font, Val(sSkin) <> 0)

            End If

            lblDisplay.Visible = True
            ' The current page's five parent levels are read so the page can be rebuilt with the
            ' new skin.
            With glMyPRJ.Pagine(glCurPag)
                L1 = .ParentL1
                L2 = .ParentL2
                L3 = .ParentL3
                L4 = .ParentL4
                L5 = .ParentL5
            End With


            ' The parent chain is passed to LoadXML before LoadPage redraws glCurPag, so the page
            ' reflects its place in the hierarchy.
            result = LoadXML(L1, L2, L3, L4, L5, False, Nothing, False, Nothing, Nothing)

            LoadPage(glCurPag, True)


            ' nSlot counts every slot, including empty ones, so it is the zero-based slot index.
            ' If no slot is present, nothing is selected.
            nSlot = 0
            For Each A In glMyPRJ.Pagine(glCurPag).Items
                If A.IsPresent = True Then
                    SelectItem(nSlot)
                    Exit For
                End If
                nSlot = nSlot + 1
            Next A
        End If


        ' Reached whether or not the skin folder existed, so the form is re-enabled in both cases.
        Enabled = True
	End Sub
	
	''' <summary>
	''' Clears an item slot in place rather than removing it, so the page keeps its slot count. If
	''' the item links to a child page (ItemType 2), every page beneath that child is removed first,
	''' then the child itself. Returns True once the slot has been reset.
	''' </summary>
	Private Function DeleteItem(ByRef I As Item) As Boolean
		'UPGRADE_WARNING: Couldn't resolve default property of object I.PageLink. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If I.ItemType = 2 Then
			Dim A As Pagina
			'UPGRADE_WARNING: Couldn't resolve default property of object I.PageLink. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			A = glMyPRJ.Pagine(CStr(I.PageLink))
			' Removes only the pages below the linked page; the linked page itself is taken out of
			' Pagine by the lines that follow.
			Call DeletePageFromPage(A)
			If Not A Is Nothing Then
				'UPGRADE_WARNING: Couldn't resolve default property of object I.PageLink. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				glMyPRJ.Pagine.Remove(CStr(I.PageLink))
			End If
		End If
		I.Descri = ""
		I.IsConfigurable = True
		I.IsPresent = False
		I.ItemID = 0
		I.ItemType = 0
		I.PageLink = 0
		' Keeps removing the first entry until none remain, so the slot ends with an empty
		' property list.
		While I.MyProperties.Count > 0
			I.MyProperties.Remove((1))
		End While
		DeleteItem = True
	End Function
	
	''' <summary>
	''' Depth-first removal: for each linking item on PagIn, the pages beneath its target go before
	''' the target itself, so a whole subtree is removed. PagIn itself stays in Pagine and its items
	''' are not changed.
	''' </summary>
	Public Sub DeletePageFromPage(ByRef PagIn As Pagina)
		Dim A As Item
		Dim PP As Pagina
		
		For Each A In PagIn.Items
			If A.ItemType = 2 Then
				'UPGRADE_WARNING: Couldn't resolve default property of object A.PageLink. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				PP = glMyPRJ.Pagine(CStr(A.PageLink))
				If Not PP Is Nothing Then
					Call DeletePageFromPage(PP)
				End If
				'UPGRADE_WARNING: Couldn't resolve default property of object A.PageLink. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				glMyPRJ.Pagine.Remove(CStr(A.PageLink))
			End If
		Next A
	End Sub
	
	''' <summary>
	''' Returns True when an item with ID IDn may be added, otherwise False with ERROUT set from a
	''' resource string. IDs 11, 12 and 40 to 43 may appear once on the current page; 19, 20, 21, 26
	''' and 50 may appear once in the whole project. A second Select makes 20 and 26 mutually
	''' exclusive, and 21 and 50 likewise. IDs not listed in any Case keep the default result of
	''' False.
	''' </summary>
	Private Function ValidateInsert(ByRef IDn As Integer, ByRef ERROUT As String) As Boolean
        'UPGRADE_WARNING: On Error has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD278-8C5D-475D-81AB-C1FE80A362B7"'
        On Error Resume Next
        Dim A As Item
        Dim PP As Pagina


        Select Case IDn
            Case 1
                ValidateInsert = True
            Case 2
                ValidateInsert = True
            Case 3
                ValidateInsert = True

            Case 6
                ValidateInsert = True
            Case 5, 51, 52
                ValidateInsert = True
            Case 10
                ValidateInsert = True
            Case 11, 12
                ValidateInsert = True
                ' Only glCurPag is checked. If it already holds an item with ItemID 11, inserting
                ' another 11 fails, while 12 is still allowed as long as no 12 exists there.
                PP = glMyPRJ.Pagine(glCurPag)
                For Each A In PP.Items
                    If A.ItemID = IDn Then
                        ERROUT = LoadResString(236)
                        ValidateInsert = False
                        Exit Function
                    End If
                Next A


            Case 13
                ValidateInsert = True

            Case 14

                ValidateInsert = True
            Case 30
                ValidateInsert = True
            Case 31
                ValidateInsert = True
            Case 35
                ValidateInsert = True
            Case 36
                ValidateInsert = True
            Case 37
                ValidateInsert = True
            Case 38
                ValidateInsert = True

            Case 32
                ValidateInsert = True
            Case 33
                ValidateInsert = True
            Case 15
                ValidateInsert = True
            Case 16
                ValidateInsert = True
            Case 25
                ValidateInsert = True
            Case 27
                ValidateInsert = True
            Case 28
                ValidateInsert = True
            Case 17
                ValidateInsert = True
            Case 18
                ValidateInsert = True
            Case 22
                ValidateInsert = True
            Case 23
                ValidateInsert = True
            Case 24
                ValidateInsert = True
            Case 19, 20, 21, 26, 50
                ValidateInsert = True
                
                ' Scans every page's items, so these IDs can exist at most once project-wide.
                For Each PP In glMyPRJ.Pagine
                    For Each A In PP.Items
                        If A.ItemID = IDn Then
                            ERROUT = LoadResString(235)
                            ValidateInsert = False
                            Exit Function
                        End If
                    Next A
                Next PP

            Case 39
                ValidateInsert = True
            Case 40, 41, 42, 43
                ValidateInsert = True
                PP = glMyPRJ.Pagine(glCurPag)
                For Each A In PP.Items
                    If A.ItemID = IDn Then
                        ERROUT = LoadResString(236)
                        ValidateInsert = False
                        Exit Function
                    End If
                Next A
        End Select
        ' Reached only when the first Select did not exit. For 20 and 26 the True set above stands
        ' unless the paired ID exists on some page.
        Select Case IDn
            Case 20
                For Each PP In glMyPRJ.Pagine
                    For Each A In PP.Items
                        If A.ItemID = 26 Then
                            ERROUT = LoadResString(544)
                            ValidateInsert = False
                            Exit Function
                        End If
                    Next A
                Next PP
            Case 26
                For Each PP In glMyPRJ.Pagine
                    For Each A In PP.Items
                        If A.ItemID = 20 Then
                            ERROUT = LoadResString(545)
                            ValidateInsert = False
                            Exit Function
                        End If
                    Next A
                Next PP
            Case 21
                ValidateInsert = True
                For Each PP In glMyPRJ.Pagine
                    For Each A In PP.Items
                        If A.ItemID = 50 Then
                            ERROUT = LoadResString(610)
                            ValidateInsert = False
                            Exit Function
                        End If
                    Next A
                Next PP
            Case 50
                ValidateInsert = True
                For Each PP In glMyPRJ.Pagine
                    For Each A In PP.Items
                        If A.ItemID = 21 Then
                            ERROUT = LoadResString(611)
                            ValidateInsert = False
                            Exit Function
                        End If
                    Next A
                Next PP

        End Select

    End Function
	''' <summary>
	''' Returns the key of the first child page, in item order, that is linked from Curpage and not
	''' yet configured, or an empty string if there is none.
	''' </summary>
	Public Function GetNextPageFromItem(ByRef Curpage As String) As String
        'UPGRADE_WARNING: On Error has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD278-8C5D-475D-81AB-C1FE80A362B7"'
        On Error Resume Next
        Dim A As Item
        Dim tCH As Pagina
        GetNextPageFromItem = ""
        For Each A In glMyPRJ.Pagine(Curpage).Items
            If A.ItemType = 2 Then
                ' Resetting tCH before each lookup stops a failed lookup from leaving the previous
                ' child page in tCH.
                tCH = Nothing
                'UPGRADE_WARNING: Couldn't resolve default property of object A.PageLink. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                tCH = glMyPRJ.Pagine(CStr(A.PageLink))
                If Not tCH Is Nothing Then
                    If tCH.Configurated = False Then

                        GetNextPageFromItem = tCH.KEY
                        Exit For
                    End If
                End If
            End If
        Next A
    End Function
	''' <summary>
	''' Walks Curpage's linked children in item order, remembering the last configured one, and
	''' returns it when the first unconfigured child is reached. With children A and B configured
	''' and C not, the result is B. If the first child is unconfigured, or all are configured, the
	''' result is empty.
	''' </summary>
	Public Function GetPrevPageFromItem(ByRef Curpage As String) As String'UPGRADE_WARNING: 'Return' has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        Dim A As Item
        Dim pREC As String
        pREC = ""
        'UPGRADE_WARNING: On Error has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD278-8C5D-475D-81AB-C1FE80A362B7"'
        On Error Resume Next
        GetPrevPageFromItem = ""
        Dim tCH As Pagina
        For Each A In glMyPRJ.Pagine(Curpage).Items
            If A.ItemType = 2 Then
                tCH = Nothing
                'UPGRADE_WARNING: Couldn't resolve default property of object A.PageLink. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                tCH = glMyPRJ.Pagine(CStr(A.PageLink))
                If Not tCH Is Nothing Then
                    If tCH.Configurated = False Then
                        GetPrevPageFromItem = pREC
                        Exit For
                    Else
                        pREC = tCH.KEY

                    End If
                End If
            End If
        Next A
    End Function
	''' <summary>
	''' If the current page has no unconfigured child, the search climbs to the page that links to
	''' it and tries that page's children. It gives up at page "0" or at a page that no page
	''' links to.
	''' </summary>
	Public Function GetNextPage(ByRef Curpage As String) As String'UPGRADE_WARNING: 'Return' has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        Dim Tmp As String


        Dim tCP As String
        Dim NtCP As String
        Tmp = GetNextPageFromItem(Curpage)
        If Tmp = "" Then
            'vediamo il next item..sullas tessa pagina collegamento quale non esiste 
            tCP = Curpage
            Do
                ' GetPageFromPageLink gives the page holding an item that links to tCP; an empty
                ' result means nothing links to tCP, and the search ends. For example, if page 3
                ' has no unconfigured child and page 1 links to 3, page 1's children are searched
                ' next.
                NtCP = GetPageFromPageLink(tCP)
                If NtCP <> "" Then
                    Tmp = GetNextPageFromItem(NtCP)
                    If Tmp <> "" Then
                        GetNextPage = Tmp
                        Exit Do
                    Else
                        If NtCP = "0" Then
                            GetNextPage = ""
                            Exit Do
                        Else
                            tCP = NtCP
                        End If
                    End If
                Else
                    Exit Do
                End If
            Loop

        Else
            GetNextPage = Tmp
        End If


    End Function
	''' <summary>
	''' Returns the configured sibling just before Curpage's first unconfigured child. Failing that,
	''' it searches the parent page's children the same way, and if that also finds nothing it
	''' returns the parent page itself. When no page links to Curpage, no page key is returned.
	''' </summary>
	Public Function GetPrevPage(ByRef Curpage As String) As String'UPGRADE_WARNING: 'Return' has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        Dim Tmp As String


        Dim tCP As String
        Dim NtCP As String
        Tmp = GetPrevPageFromItem(Curpage)
        If Tmp = "" Then
            tCP = Curpage
            Do
                NtCP = GetPageFromPageLink(tCP)
                If NtCP <> "" Then
                    Tmp = GetPrevPageFromItem(NtCP)
                    If Tmp <> "" Then
                        GetPrevPage = Tmp
                        Exit Do
                    Else
                        If Tmp = "" Then
                            GetPrevPage = NtCP
                            Exit Do
                        Else
                            tCP = NtCP
                        End If
                    End If
                Else
                    Exit Do
                End If
            Loop

        Else
            GetPrevPage = Tmp
        End If


    End Function
	
	''' <summary>
	''' Finds the first page, in collection order, that holds an item whose PageLink equals Curpage.
	''' It returns that page's key and sets Iindex to the item's one-based position on the page, so
	''' the third item gives 3. A PageLink of 0 never matches, so page "0" never has a parent. When
	''' nothing matches, the result is empty and Iindex is left unchanged.
	''' </summary>
	Public Function GetPageFromPageLink(ByRef Curpage As String, Optional ByRef Iindex As Integer = 0) As String'UPGRADE_WARNING: 'Return' has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        Dim Gg As Integer
        Dim A As Item
        GetPageFromPageLink = ""
        For Each PP As Pagina In glMyPRJ.Pagine
            Gg = 0
            For Each A In PP.Items
                Gg = Gg + 1
                If A.PageLink <> 0 And A.PageLink = Curpage Then
                    GetPageFromPageLink = PP.KEY
                    Iindex = Gg
                    Exit Function
                End If
            Next A
        Next PP
    End Function
	''' <summary>
	''' Creates a page under the lowest unused numeric key, gives it six empty configurable item
	''' slots, and returns the new key. Keys are tried from 0 upward, so with pages 0, 1 and 3
	''' present the new page gets 2.
	''' </summary>
	Public Function InsertPage(ByRef IDIn As Integer) As Integer
        'UPGRADE_WARNING: On Error has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD278-8C5D-475D-81AB-C1FE80A362B7"'
        On Error Resume Next
        Dim A As Item
        Dim indexR As Integer
        Dim Gg As Integer
        Dim TS As String
        Dim PP As Pagina
        Do 
            PP = Nothing
            PP = glMyPRJ.Pagine(CStr(Gg))
            If PP Is Nothing Then
                Exit Do
            End If
            Gg = Gg + 1
        Loop
        PP = glMyPRJ.Pagine.Add(CStr(Gg))
        PP.KEY = Gg
        PP.Configurated = False
        indexR = Gg
        For Gg = 0 To 5
            ' Item keys join the page key and slot number with §; page 2 gets 2§0 through 2§5.
            TS = PP.KEY & "§" & Gg
            A = PP.Items.Add((TS))
            A.Key = TS
            A.IsConfigurable = True
        Next 
        ' The new page copies the current page's parent chain up to the first empty level, where
        ' IDIn is stored. If the current page has ParentL1=7 and an empty ParentL2, the new page
        ' gets ParentL1=7 and ParentL2=IDIn. If all five levels are filled, the chain is copied
        ' unchanged and IDIn is not recorded.
        If glMyPRJ.Pagine(glCurPag).ParentL1 = "" Then
            PP.ParentL1 = IDIn
            InsertPage = indexR
        Else
            PP.ParentL1 = glMyPRJ.Pagine(glCurPag).ParentL1
            If glMyPRJ.Pagine(glCurPag).ParentL2 = "" Then
                PP.ParentL2 = IDIn
                InsertPage = indexR
            Else
                PP.ParentL2 = glMyPRJ.Pagine(glCurPag).ParentL2
                If glMyPRJ.Pagine(glCurPag).ParentL3 = "" Then
                    PP.ParentL3 = IDIn
                    InsertPage = indexR
                Else
                    PP.ParentL3 = glMyPRJ.Pagine(glCurPag).ParentL3
                    If glMyPRJ.Pagine(glCurPag).ParentL4 = "" Then
                        PP.ParentL4 = IDIn
                        InsertPage = indexR
                    Else
                        PP.ParentL4 = glMyPRJ.Pagine(glCurPag).ParentL4
                        If glMyPRJ.Pagine(glCurPag).ParentL5 = "" Then
                            PP.ParentL5 = IDIn
                            InsertPage = indexR
                        Else
                            PP.ParentL5 = glMyPRJ.Pagine(glCurPag).ParentL5
                            InsertPage = indexR
                        End If
                    End If
                End If
            End If
        End If


        
    End Function
End Class
