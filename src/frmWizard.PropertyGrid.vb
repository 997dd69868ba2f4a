' Drives the wizard's property grid: live editing, validation, group captions and per-row editors
' for gridViewProp, help text for the focused row of gridViewPRPITEM, and buttons that add or
' delete numbered property groups on the selected element. Handlers that change data find that
' element as the Item keyed glCurPag & "§" & glItemSelect on page glCurPag of glMyPRJ, so both
' globals must point at it before they run. The rows of gridViewProp are MyProperty objects held
' in an ArrayList data source, and handlers change them in place before calling RefreshData or
' LoadPropItem. Each row carries its own repository editor, which CustomRowCellEdit installs and
' CentraleTButtonClick rewires when a zone is switched on or off.
Imports BTicino.Core
Imports DevExpress.XtraEditors.Repository
Imports dznet
Imports BTicino.GUI.Plugins.Common
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Collections
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports TiNighterWhiceStation
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The pressed button's caption is the key of an on/off property. A Glyph button stores 1 and
    ''' any other kind stores 0. With "_ABIL" removed and "_DESCRI" appended, the same key names the
    ''' matching description row, so CENTRALET_1_ZONE_2_ABIL leads to CENTRALET_1_ZONE_2_DESCRI.
    ''' That row's first button is then swapped so the next press does the opposite.
    ''' </summary>
    Private Sub CentraleTButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Dim strKey As String
        Dim myItem As Item, myProp As BTicino.Core.MyProperty
        Dim lArray As ArrayList
        Dim nValid As Integer

        strKey = e.Button.Caption
        myItem = glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect)
        If Not myItem Is Nothing Then

            myProp = myItem.MyProperties.Item(strKey)
            If Not myProp Is Nothing Then
                If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph Then
                    myProp.Value = 1
                Else
                    myProp.Value = 0
                End If
                '
                ' Cerco le descrizioni delle zone sotto per abilitarle
                strKey = Replace(strKey, "_ABIL", "")
                ' myProp is reused as the loop variable, so after this point it no longer refers
                ' to the on/off property set above.
                lArray = Me.gridViewProp.DataSource

                For Each myProp In lArray

                    Select Case myProp.KEY
                        Case strKey & "_DESCRI"
                            ' Switching off marks the description with InError 2 and brings back
                            ' the Glyph button. Switching on sets InError to 0 or 1 from
                            ' ValidateDescri's result on the current text and shows the Delete
                            ' button.
                            If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete Then
                                myProp.InError = 2
                                Dim rp As RepositoryItemButtonEdit
                                rp = myProp.RepositoryItem
                                rp.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
                            Else
                                nValid = ValidateDescri(myProp.Value)
                                If nValid = True Then
                                    myProp.InError = 0
                                Else
                                    myProp.InError = 1
                                End If
                                Dim rp As RepositoryItemButtonEdit
                                rp = myProp.RepositoryItem
                                rp.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete
                            End If
                            ' Only the first row whose key matches is changed.
                            Exit For
                        Case strKey & "_DESCRI"
                            myProp.InError = 0
                        Case strKey & "_DESCRI"
                            myProp.InError = 0
                    End Select

                Next

                ' The MyProperty objects were changed in place, so the grid must be told to reread
                ' them before the new state appears.
                Me.gridViewProp.RefreshData()
            End If
        End If


    End Sub
#Region "Grid 2 View1"

    ''' <summary>
    ''' Errors are ignored here. A focused row that is not an ItemAvailable leaves both help labels
    ''' as they were; otherwise they show its ColLabel and the description returned through
    ''' GetDescriItem.
    ''' </summary>
    Private Sub gridViewPRPITEM_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gridViewPRPITEM.FocusedRowChanged
        Dim ItemV As ItemAvailable
        Dim strTipo As String = ""
        Dim strDescri As String = ""
        On Error Resume Next
        ItemV = TryCast(gridViewPRPITEM.GetRow(e.FocusedRowHandle), ItemAvailable)
        If Not ItemV Is Nothing Then
            lblHelpTop.Text = ItemV.ColLabel
            GetDescriItem(ItemV.IDItem, strTipo, strDescri)
            lblHelp.Text = strDescri
        End If


    End Sub

    ''' <summary>
    ''' Fires while the editor value is still changing, before it is committed. The property, the
    ''' item's label and the preview follow the editor as the user types.
    ''' </summary>
    Private Sub gridViewProp_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gridViewProp.CellValueChanging
        Dim nAddress As Integer
        Dim MyProp As MyProperty, strKeyB As String
        Dim myCol As ArrayList
        Dim Gprop As MyProperty
        On Error Resume Next
        ' sender is the view and is read late-bound to get the focused row.
        MyProp = TryCast(gridViewProp.GetRow(sender.focusedRowHandle), MyProperty)
        Select Case MyProp.KEY
            Case "DESCRI"
                ' An empty description is skipped here, so the last non-empty text stays in place.
                ' gridViewProp_ValidatingEditor also refuses it when the edit is committed.
                If e.Value <> "" Then


                    MyProp.Value = e.Value
                    Me.lblItem(glItemSelect).Text = MyProp.Value
                    ' The ampersand is doubled because a WinForms label otherwise treats it as a
                    ' mnemonic prefix and does not show it.
                    Me.lblDisplay.Text = Replace(MyProp.Value, "&", "&&")

                    glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect).Descri = e.Value

                End If
            Case "LIVELLO"
                MyProp.Value = e.Value
                ' Level 3 hides the INTERFACCIA property of the same item; any other level shows
                ' it again.
                If MyProp.Value = 3 Then
                    glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect).MyProperties.Item("INTERFACCIA").Visible = False
                Else
                    glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect).MyProperties.Item("INTERFACCIA").Visible = True

                End If

                ' Turning the active filter off and on makes the view apply it again after the
                ' Visible change.
                Me.gridViewProp.ActiveFilterEnabled = False
                Me.gridViewProp.ActiveFilterEnabled = True

            Case Else
                ' InStr returns a position, so any non-zero result counts as True. A key holding
                ' both CENTRALET_ and _ID gets its zone addresses recomputed from the new value.
                If InStr(MyProp.KEY, "CENTRALET_") Then
                    If InStr(MyProp.KEY, "_ID") Then
                        strKeyB = MyProp.KEY
                        strKeyB = Replace(strKeyB, "_ID", "")
                        ' Each zone gets the next consecutive address after the central's own. For
                        ' a value of 8, ZONE_1_ID to ZONE_4_ID become 9, 10, 11 and 12; the index
                        ' is recovered as nAddress - e.Value.
                        For nAddress = e.Value + 1 To e.Value + 4

                            glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect).MyProperties.Item(strKeyB & "_ZONE_" & nAddress - e.Value & "_ID").Value = nAddress
                        Next nAddress

                        myCol = Me.gridViewProp.DataSource
                        For Each Gprop In myCol

                            ' Only zones 1 to 3 get a visible caption. Resource 620 has %1
                            ' replaced by the zone address in two digits, so a value of 8 yields
                            ' 09, 10 and 11.
                            Select Case Gprop.KEY
                                Case strKeyB & "_ZONE_1_DESCRI"
                                    Gprop.Text = Replace(LoadResString(620), "%1", Format(e.Value + 1, "00"))
                                Case strKeyB & "_ZONE_2_DESCRI"
                                    Gprop.Text = Replace(LoadResString(620), "%1", Format(e.Value + 2, "00"))
                                Case strKeyB & "_ZONE_3_DESCRI"
                                    Gprop.Text = Replace(LoadResString(620), "%1", Format(e.Value + 3, "00"))
                            End Select

                        Next
                        MyProp.Value = e.Value

                        Me.gridViewProp.RefreshData()
                    Else
                        MyProp.Value = e.Value
                    End If
                Else
                    MyProp.Value = e.Value
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Groups by CatOrdine are given localized captions from fixed order values. Any value not
    ''' listed keeps the grid's default group text.
    ''' </summary>
    Private Sub gridViewProp_CustomDrawGroupRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs) Handles gridViewProp.CustomDrawGroupRow
        Dim row = CType(e.Info, GridGroupRowInfo)
        If row Is Nothing Then Return

        If row.Column.FieldName = "CatOrdine" Then
            Select Case row.EditValue
                Case 10
                    row.GroupText = LoadResString(13)       ' Accessori
                Case 20
                    row.GroupText = LoadResString(18)       ' Etichette (labels)
                Case 25
                    row.GroupText = LoadResString(39)       ' Grafico
                Case 26
                    row.GroupText = LoadResString(597)      '23/08/10 Immagine 
                Case 30
                    row.GroupText = LoadResString(41)       ' Generali
                Case 40
                    row.GroupText = LoadResString(47)       ' Sorgenti Audio
                Case 50
                    row.GroupText = LoadResString(48)       ' Amplificatori Potenza
                Case 60
                    row.GroupText = LoadResString(50)       ' Centrali Tecniche
                Case 70
                    row.GroupText = LoadResString(52)       ' Interfacce
                Case 80
                    row.GroupText = LoadResString(57)       ' Dispositivi Tecnici
                Case 90
                    row.GroupText = LoadResString(62)       ' Pagine Correlate
                Case 100
                    row.GroupText = LoadResString(622)       ' email
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Every row of the value column uses the editor stored on its own MyProperty. This lets the
    ''' ButtonEdit of a description row be reconfigured per row by CentraleTButtonClick.
    ''' </summary>
    Private Sub gridViewProp_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gridViewProp.CustomRowCellEdit
        If e.Column Is Me.colValue Then
            Dim myIP As MyProperty = TryCast(gridViewProp.GetRow(e.RowHandle), MyProperty)
            If Not myIP Is Nothing Then
                e.RepositoryItem = myIP.RepositoryItem
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the DESCRI row is checked. An empty value is rejected with resource text 598, and
    ''' setting Valid to False keeps the editor open until the user enters text or cancels.
    ''' </summary>
    Private Sub gridViewProp_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gridViewProp.ValidatingEditor
        Dim MyProp As MyProperty
        Dim strRet As String
        MyProp = TryCast(Me.gridViewProp.GetRow(sender.focusedRowHandle), MyProperty)
        strRet = MyProp.KEY

        Select Case strRet
            Case "DESCRI"
                If e.Value = "" Then
                    e.ErrorText = LoadResString(598)
                    e.Valid = False
                End If
        End Select


    End Sub

#End Region


#Region "Prop"

    ''' <summary>
    ''' Adds a fourth source group at most. The number of existing SORG_n_DESCRI keys for n from 1
    ''' to 4 plus one becomes the new slot number. With SORG_1 and SORG_2 present, it creates
    ''' SORG_3_DESCRI as "", SORG_3_ID as 1 and SORG_3_INDEX as 3.
    ''' </summary>
    Private Sub cmdAddsorgente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddsorgente.Click
        Dim nCount As Integer, MyProp As MyProperty
        Dim nLoop As Integer
        Dim myItem As Item
        On Error Resume Next
        myItem = glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect)
        If Not myItem Is Nothing Then
            nCount = 0

            ' The count equals the first free slot only while slots are numbered from 1 without
            ' gaps.
            For nLoop = 1 To 4

                MyProp = Nothing
                MyProp = myItem.MyProperties.Item("SORG_" & nLoop & "_DESCRI")
                If Not MyProp Is Nothing Then nCount = nCount + 1


            Next nLoop
            nCount = nCount + 1

            If nCount = 0 Then nCount = 1

            ' With all four slots present the count becomes 5, and only the warning in resource 91
            ' is shown.
            If nCount > 4 Then
                MsgBox(LoadResString(91), MsgBoxStyle.Exclamation, LoadResString(10))
            Else
                '--- Add new property sorgente DESCRI
                MyProp = Nothing
                ' Each property is looked up first and added only when missing, so an existing key
                ' is reused and reset rather than duplicated.
                MyProp = myItem.MyProperties.Item("SORG_" & nCount & "_DESCRI")
                If MyProp Is Nothing Then
                    MyProp = myItem.MyProperties.Add("SORG_" & nCount & "_DESCRI")
                End If
                MyProp.KEY = "SORG_" & nCount & "_DESCRI"
                MyProp.Value = ""

                '---- Add new property ID hidden
                MyProp = Nothing
                MyProp = myItem.MyProperties.Item("SORG_" & nCount & "_ID")

                If MyProp Is Nothing Then
                    MyProp = myItem.MyProperties.Add("SORG_" & nCount & "_ID")
                End If
                MyProp.KEY = "SORG_" & nCount & "_ID"
                MyProp.Value = 1
                '--- add index propety
                MyProp = Nothing
                MyProp = myItem.MyProperties.Item("SORG_" & nCount & "_INDEX")
                If MyProp Is Nothing Then
                    MyProp = myItem.MyProperties.Add("SORG_" & nCount & "_INDEX")
                End If

                MyProp.KEY = "SORG_" & nCount & "_INDEX"

                MyProp.Value = nCount


                ' The updated item is passed to LoadPropItem with PRPProp and False after all
                ' three properties exist.
                LoadPropItem(myItem, PRPProp, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the whole numbered group that the focused row belongs to. The group is chosen from
    ''' the key prefix; InStr = 1 means the key starts with it. The slot number is the second "_"
    ''' field: AMPL_3_ID splits into AMPL, 3 and ID, giving 3, so AMPL_3_DESCRI, AMPL_3_ID and
    ''' AMPL_3_INDEX are removed. Keys with none of the four prefixes do nothing.
    ''' </summary>
    Private Sub cmdDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteItem.Click
        Dim TmpStr() As String = Nothing
        Dim MyProp As BTicino.Core.MyProperty
        Dim myItem As Item
        Dim strKeyPar As String
        Dim nIndex As Integer
        On Error Resume Next
        nIndex = gridViewProp.FocusedRowHandle
        MyProp = TryCast(gridViewProp.GetRow(nIndex), MyProperty)
        If Not MyProp Is Nothing Then

            myItem = glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect)
            If Not myItem Is Nothing Then
                strKeyPar = MyProp.KEY
                If InStr(strKeyPar, "ZONAT_") = 1 Then
                    TmpStr = Split(strKeyPar, "_")
                    If UBound(TmpStr) >= 1 Then
                        nIndex = Val(TmpStr(1))
                        myItem.MyProperties.Remove("ZONAT_" & nIndex & "_DESCRI")
                        myItem.MyProperties.Remove("ZONAT_" & nIndex & "_ID")
                        myItem.MyProperties.Remove("ZONAT_" & nIndex & "_INDEX")
                    End If
                    ' After removal, CompactItem is given the item and the group's prefix, and the
                    ' grid is reloaded from the item.
                    CompactItem(myItem, "ZONAT_")

                    LoadPropItem(myItem, PRPProp, False)

                ElseIf InStr(strKeyPar, "SORG_") = 1 Then
                    TmpStr = Split(strKeyPar, "_")
                    If UBound(TmpStr) >= 1 Then
                        nIndex = Val(TmpStr(1))
                        myItem.MyProperties.Remove("SORG_" & nIndex & "_DESCRI")
                        myItem.MyProperties.Remove("SORG_" & nIndex & "_ID")
                        myItem.MyProperties.Remove("SORG_" & nIndex & "_INDEX")
                    End If
                    CompactItem(myItem, "SORG_")

                    LoadPropItem(myItem, PRPProp, False)
                ElseIf InStr(strKeyPar, "AMPL_") = 1 Then
                    TmpStr = Split(strKeyPar, "_")
                    If UBound(TmpStr) >= 1 Then
                        nIndex = Val(TmpStr(1))
                        myItem.MyProperties.Remove("AMPL_" & nIndex & "_DESCRI")
                        myItem.MyProperties.Remove("AMPL_" & nIndex & "_ID")
                        myItem.MyProperties.Remove("AMPL_" & nIndex & "_INDEX")
                    End If
                    CompactItem(myItem, "AMPL_")

                    LoadPropItem(myItem, PRPProp, False)
                ElseIf InStr(strKeyPar, "CENTRALET_") = 1 Then
                    TmpStr = Split(strKeyPar, "_")
                    If UBound(TmpStr) >= 1 Then
                        nIndex = Val(TmpStr(1))
                        myItem.MyProperties.Remove("CENTRALET_" & nIndex & "_DESCRI")
                        myItem.MyProperties.Remove("CENTRALET_" & nIndex & "_ID")
                        For zone As Integer = 1 To 3
                            myItem.MyProperties.Remove("CENTRALET_" & nIndex & "_ZONE_" & zone & "_DESCRI")
                            myItem.MyProperties.Remove("CENTRALET_" & nIndex & "_ZONE_" & zone & "_ID")
                            myItem.MyProperties.Remove("CENTRALET_" & nIndex & "_ZONE_" & zone & "_ABIL")
                        Next
                        CompactItem(myItem, "CENTRALET_")

                        LoadPropItem(myItem, PRPProp, False)
                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like cmdAddsorgente_Click but allows six amplifier slots. It warns with resource 92
    ''' when all six exist.
    ''' </summary>
    Private Sub cmdAddampl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddampl.Click
        Dim nCount As Integer, MyProp As MyProperty
        Dim nLoop As Integer
        Dim myItem As Item
        On Error Resume Next
        myItem = glMyPRJ.Pagine.Item(glCurPag).Items.Item(glCurPag & "§" & glItemSelect)
        If Not myItem Is Nothing Then
            nCount = 0

            For nLoop = 1 To 6
                MyProp = Nothing
                MyProp = myItem.MyProperties.Item("AMPL_" & nLoop & "_DESCRI")
                If Not MyProp Is Nothing Then nCount = nCount + 1

            Next nLoop
            nCount = nCount + 1

            If nCount = 0 Then nCount = 1

            ' For five existing amplifiers the count is 6, which is still accepted; only a seventh
            ' is refused.
            If nCount > 6 Then
                MsgBox(LoadResString(92), MsgBoxStyle.Exclamation, LoadResString(10))
            Else

                '--- Add new property amplificatore DESCRI
                MyProp = Nothing
                MyProp = myItem.MyProperties.Item("AMPL_" & nCount & "_DESCRI")

                If MyProp Is Nothing Then
                    MyProp = myItem.MyProperties.Add("AMPL_" & nCount & "_DESCRI")
                End If
                MyProp.KEY = "AMPL_" & nCount & "_DESCRI"
                MyProp.Value = ""

                '---- Add new property ID hidden
                MyProp = Nothing
                MyProp = myItem.MyProperties.Item("AMPL_" & nCount & "_ID")

                If MyProp Is Nothing Then
                    MyProp = myItem.MyProperties.Add("AMPL_" & nCount & "_ID")
                End If
                MyProp.KEY = "AMPL_" & nCount & "_ID"

                ' The hidden ID starts at 11 for elements whose ItemID is 26 and at 1 for every
                ' other element.
                If myItem.ItemID = 26 Then
                    MyProp.Value = 11       '  XML trasmissione dati ip alle centrali ampl e centrali
                Else
                    MyProp.Value = 1
                End If
                '--- add index propety
                MyProp = Nothing
                MyProp = myItem.MyProperties.Item("AMPL_" & nCount & "_INDEX")
                If MyProp Is Nothing Then
                    MyProp = myItem.MyProperties.Add("AMPL_" & nCount & "_INDEX")
                End If

                MyProp.KEY = "AMPL_" & nCount & "_INDEX"

                MyProp.Value = nCount

                ' The item is handed back to LoadPropItem only on the path where the three AMPL_
                ' properties were written.
                LoadPropItem(myItem, PRPProp, False)

            End If
        End If
    End Sub

#End Region
End Class
