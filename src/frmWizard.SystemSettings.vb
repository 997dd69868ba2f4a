' Adds numbered property groups to the item selected on the current wizard page, and builds the
' list of project-wide settings shown in the system property grid. The two add handlers find the
' item in glMyPRJ by glCurPag and glItemSelect. They write the new entries into its MyProperties,
' then call LoadPropItem so the item grid shows them. LoadConfSys scans every item on every page
' for a few ItemID values and uses what it finds to default or force some glMyPRJ fields. It then
' fills myPRPArrSYS with one row per setting, each with its own lookup editor, and binds that list
' to PRPConfSYS.
Option Strict Off
Option Explicit On
Imports DevExpress.XtraEditors.Repository

Partial Friend Class frmWizard
	Inherits System.Windows.Forms.Form

	Private Sub cmdAddzonat_Click(ByVal sender As System.Object, byval e as System.EventArgs) Handles cmdAddzonat.Click
		' Errors are skipped here, so a lookup that raises an error does not stop the handler.
		' Setting myProp to Nothing before each lookup makes such a failure leave Nothing rather
		' than the entry found before.
		On Error Resume Next
		Dim myItem As Item
		Dim myProp As MyProperty
		Dim nZO As Integer
		' Items are keyed by page and selected item joined with §. If no item has that key, myItem
		' stays Nothing and the handler does nothing.
		myItem = glMyPRJ.Pagine(glCurPag).Items(glCurPag & "§" & glItemSelect)
		If Not myItem Is Nothing Then
			'Current zonat
			nZO = 0
			' This counts how many of slots 1 to 10 exist rather than finding the first gap, and
			' the new slot is count + 1. With slots 1, 2 and 3 present nZO becomes 4; with only 1
			' and 3 present it becomes 3, and that existing group is found and reset below.
			For k = 1 To 10
				myProp = Nothing
				myProp = myItem.MyProperties("ZONAT_" & k & "_DESCRI")
				If Not myProp Is Nothing Then
					nZO = nZO + 1
				End If
			Next
			nZO = nZO + 1
			If nZO = 0 Then nZO = 1
			' When all ten slots exist the count gives 11, so a warning is shown and nothing is
			' added.
			If nZO > 10 Then
				MsgBox(LoadResString(90), MsgBoxStyle.exclamation, LoadResString(10))
                Exit Sub
			End If
			myProp = Nothing
			myProp = myItem.MyProperties("ZONAT_" & nZO & "_DESCRI")
			' Each key is looked up first and added only if absent, so the same steps both create
			' a new slot and reinitialise one already there. The zone starts with an empty
			' description, ID 1 and its slot number as index.
			If myProp Is Nothing Then myProp = myItem.MyProperties.Add("ZONAT_" & nZO & "_DESCRI")
			myProp.KEY = "ZONAT_" & nZO & "_DESCRI"
			myProp.Value = ""
			
            myProp = Nothing
            myProp = myItem.MyProperties("ZONAT_" & nZO & "_ID")
            If myProp Is Nothing Then myProp = myItem.MyProperties.Add("ZONAT_" & nZO & "_ID")
            myProp.KEY = "ZONAT_" & nZO & "_ID"
			myProp.Value = 1

            myProp = Nothing
            myProp = myItem.MyProperties("ZONAT_" & nZO & "_INDEX")
            If myProp Is Nothing Then myProp = myItem.MyProperties.Add("ZONAT_" & nZO & "_INDEX")
            myProp.KEY = "ZONAT_" & nZO & "_INDEX"
			myProp.Value = nZO

            ' Reloads the item's property grid so the new rows appear.
            LoadPropItem(myItem, PRPProp, False)
		End If
		
	End Sub
	
	Private Sub cmdAddCentraleT_Click(ByVal sender As System.Object, byval e as System.EventArgs) Handles cmdAddCentraleT.Click
		On Error Resume Next
		Dim myItem As Item
		Dim myProp As MyProperty
		Dim nZO As Integer
		myItem = glMyPRJ.Pagine(glCurPag).Items(glCurPag & "§" & glItemSelect)
		If Not myItem Is Nothing Then
			'Current zonat
			nZO = 0
			' Uses the same slot counting as the zone handler, over CENTRALET_n_DESCRI keys,
			' capped at ten units with a different warning text.
			For k = 1 To 10
				myProp = Nothing
				myProp = myItem.MyProperties("CENTRALET_" & k & "_DESCRI")
				If Not myProp Is Nothing Then
					nZO = nZO + 1
				End If
			Next
			nZO = nZO + 1
			If nZO = 0 Then nZO = 1
			If nZO > 10 Then
				MsgBox(LoadResString(614), MsgBoxStyle.exclamation, LoadResString(10))
                Exit Sub
			End If
			myProp = Nothing
            myProp = myItem.MyProperties("CENTRALET_" & nZO & "_DESCRI")
            If myProp Is Nothing Then myProp = myItem.MyProperties.Add("CENTRALET_" & nZO & "_DESCRI")
            myProp.KEY = "CENTRALET_" & nZO & "_DESCRI"
            myProp.Value = LoadResString(615) & " " & nZO

            myProp = Nothing
            myProp = myItem.MyProperties("CENTRALET_" & nZO & "_ID")
            If myProp Is Nothing Then myProp = myItem.MyProperties.Add("CENTRALET_" & nZO & "_ID")
            myProp.KEY = "CENTRALET_" & nZO & "_ID"
            ' Each unit takes a block of four IDs, its own and its zones': unit 2 gets ID 5.
            Dim nID As Integer = (nZO - 1) * 4 + 1
            myProp.Value = nID

            ' Each unit gets exactly three zones, each with a description, an ID from the unit's
            ' block and ABIL set to 1. For the first unit the zone IDs are 2, 3 and 4.
            For i As Integer = 1 To 3
                myProp = Nothing
                myProp = myItem.MyProperties("CENTRALET_" & nZO & "_ZONE_" & i & "_DESCRI")
                If myProp Is Nothing Then myProp = myItem.MyProperties.Add("CENTRALET_" & nZO & "_ZONE_" & i & "_DESCRI")
                myProp.KEY = "CENTRALET_" & nZO & "_ZONE_" & i & "_DESCRI"
                ' Zone i is numbered unit ID + i; for nZO = 2 the zones are numbered 6, 7 and 8.
                myProp.Value = LoadResString(616) & " " & nID + i

                myProp = Nothing
                myProp = myItem.MyProperties("CENTRALET_" & nZO & "_ZONE_" & i & "_ID")
                If myProp Is Nothing Then myProp = myItem.MyProperties.Add("CENTRALET_" & nZO & "_ZONE_" & i & "_ID")
                myProp.KEY = "CENTRALET_" & nZO & "_ZONE_" & i & "_ID"
                myProp.Value = nID + i

                myProp = Nothing
                myProp = myItem.MyProperties("CENTRALET_" & nZO & "_ZONE_" & i & "_ABIL")
                If myProp Is Nothing Then myProp = myItem.MyProperties.Add("CENTRALET_" & nZO & "_ZONE_" & i & "_ABIL")
                myProp.KEY = "CENTRALET_" & nZO & "_ZONE_" & i & "_ABIL"
                myProp.Value = 1
            Next
            LoadPropItem(myItem, PRPProp, False)
		End If
		
	End Sub
    ''' <summary>
    ''' Rebuilds myPRPArrSYS from scratch on each call, so calling it again replaces the rows rather
    ''' than appending to them. Some settings are written back into glMyPRJ here (A_PF when it is 0,
    ''' and ABIL_CERCAPERSONE when a matching item exists), so loading the grid can change the
    ''' project.
    ''' </summary>
    Public Sub LoadConfSys()
        Dim myDC As New DataColumn
        On Error Resume Next
        GridViewPRPSys.OptionsView.AutoCalcPreviewLineCount = True

        GridViewPRPSys.PreviewIndent = 1

        Dim mydt As DataTable
        Dim myRow As DataRow
        Dim k As Long
        Dim myProp As MyProperty = Nothing
        Dim myFCopy As RepositoryItemLookUpEdit

        ' Template editor that stores the integer CAMPO1 and shows the CAMPO2 text. Each setting
        ' below clones it and gets its own table, so the drop-downs never share a data source.
        Dim myF As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        mydt = New DataTable
        ' This table only serves as a schema template: each setting later calls myDC.Table.Clone,
        ' which copies these two columns but no rows.
        myDC = mydt.Columns.Add
        myDC.ColumnName = "CAMPO1"
        myDC.DataType = GetType(Integer)
        myDC = mydt.Columns.Add
        myDC.ColumnName = "CAMPO2"

        myF.ValueMember = "CAMPO1"
        myF.DisplayMember = "CAMPO2"
        myF.ShowHeader = False
        myF.ShowFooter = False
        myF.ShowLines = False

        ' The drop-down keeps the editor's font name and style but at size 10, listing five rows
        ' at a time.
        Dim myFFont As System.Drawing.Font = myF.AppearanceDropDown.Font
        myFFont = New Font(myFFont.Name, 10, myFFont.Style)
        myF.AppearanceDropDown.Font = myFFont

        myF.DropDownRows = 5.0

        myPRPArrSYS = New ArrayList
        ' GroupIndex -1 removes grouping by category, so the rows show as one flat list.
        Me.colCategorySYS.GroupIndex = -1
        GridViewPRPSys.RowHeight = 10
        GridViewPRPSys.GroupRowHeight = 10

        GridViewPRPSys.Appearance.Preview.TextOptions.Trimming = DevExpress.Utils.Trimming.Word
        GridViewPRPSys.Appearance.Preview.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap

        'Leggo le proprietà di sistema
        Dim myItem As Item
        ' These flags start False and are only ever set True, so one matching item on any page is
        ' enough to turn one on.
        Dim ABIL_CERCAPERSONE As Boolean
        Dim MULTICHANNEL As Boolean
        Dim CERCAORA_MASTER_WHICE As Boolean
        For Each myPag As Pagina In glMyPRJ.Pagine
            For Each myItem In myPag.Items
                If myItem.ItemID = 13 Then
                    If myItem.MyProperties("MODE").Value = 0 Then
                    End If
                ElseIf myItem.ItemID = 42 Then
                    CERCAORA_MASTER_WHICE = True
                ElseIf myItem.ItemID = 26 Then
                    ABIL_CERCAPERSONE = True
                ElseIf myItem.ItemID = 41 Then
                    'Audio device
                    'Configurazione multicanale?
                    myProp = Nothing
                    ' If the item has no MULTICHANNEL property, the error is skipped and myProp
                    ' stays Nothing, leaving the flag off. Only a value of exactly 1 sets it.
                    myProp = myItem.MyProperties("MULTICHANNEL")
                    If Not myProp Is Nothing Then
                        If myProp.Value = 1 Then
                            MULTICHANNEL = True
                        End If
                    End If
                End If
            Next
        Next

        ' ORDINE 1
        myProp = New myProperty
        myProp.KEY = "ADD_PI"
        myProp.Visible = True
        myProp.Category = LoadResString(202)
        myProp.CatOrdine = 10
        myProp.Text = LoadResString(203)
        myProp.Help = LoadResString(209)
        myProp.Value = glMyPRJ.ADD_PI

        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        ' Offers choices 0 to 99, each shown with two digits, so 7 appears as 07 while the stored
        ' value is the plain integer.
        For k = 0 To 99
            myRow = mydt.NewRow
            myRow(0) = k
            myRow(1) = Format(k, "00")
            mydt.Rows.Add(myRow)
        Next
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 1
        myPRPArrSYS.Add(myProp)

        ' ORDINE 2
        myProp = New myProperty
        myProp.KEY = "ADD_PE"
        myProp.Visible = True
        myProp.Category = LoadResString(202)
        myProp.CatOrdine = 10
        myProp.Text = LoadResString(204)
        myProp.Help = LoadResString(210)
        myProp.Value = glMyPRJ.ADD_PE
        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        ' Uses the same two-digit list, limited to 0 to 95.
        For k = 0 To 95
            myRow = mydt.NewRow
            myRow(0) = k
            myRow(1) = Format(k, "00")
            mydt.Rows.Add(myRow)
        Next
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 2
        myPRPArrSYS.Add(myProp)

        ' ORDINE 3
        myProp = New myProperty
        myProp.KEY = "PI_SEC"
        myProp.Visible = True
        myProp.Category = LoadResString(202)
        myProp.CatOrdine = 10
        myProp.Text = LoadResString(205)
        myProp.Help = LoadResString(211)
        ' The two choices 0 and -1 match what CInt gives for a VB Boolean False and True, so the
        ' current value selects a matching entry. Their texts come from resources 206 and 207.
        myProp.Value = CInt(glMyPRJ.PI_SEC)
        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        myRow = mydt.NewRow
        myRow(0) = 0
        myRow(1) = LoadResString(206)
        mydt.Rows.Add(myRow)
        myRow = mydt.NewRow
        myRow(0) = -1
        myRow(1) = LoadResString(207)
        mydt.Rows.Add(myRow)
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 3
        myPRPArrSYS.Add(myProp)

        ' ORDINE 4
        myProp = New myProperty
        myProp.KEY = "PI_AMPL"
        myProp.Visible = True
        myProp.Category = LoadResString(202)
        myProp.CatOrdine = 10
        myProp.Text = LoadResString(208)
        myProp.Help = LoadResString(212)
        myProp.Value = CInt(glMyPRJ.PI_AMPL)
        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        myRow = mydt.NewRow
        myRow(0) = 0
        myRow(1) = LoadResString(206)
        mydt.Rows.Add(myRow)
        myRow = mydt.NewRow
        myRow(0) = -1
        myRow(1) = LoadResString(207)
        mydt.Rows.Add(myRow)
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 4
        myPRPArrSYS.Add(myProp)

        ' ORDINE 5
        myProp = New myProperty
        myProp.KEY = "A_PF"
        myProp.Visible = True
        myProp.Category = LoadResString(202)
        myProp.CatOrdine = 10
        myProp.Text = LoadResString(213)
        myProp.Help = LoadResString(214)
        ' A stored 0 counts as unset and is replaced in glMyPRJ by the lowest value offered below:
        ' 10 when a multichannel item was found, otherwise 1.
        If glMyPRJ.A_PF = 0 Then
            If MULTICHANNEL Then
                glMyPRJ.A_PF = 10
            Else
                glMyPRJ.A_PF = 1
            End If
        End If
        myProp.Value = glMyPRJ.A_PF
        ' The row is shown only while PI_AMPL is nonzero; hidden rows are dropped by the grid
        ' filter set at the end.
        If glMyPRJ.PI_AMPL Then
            myProp.Visible = True
        Else
            myProp.Visible = False
        End If
        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        ' Multichannel projects get values 10 to 89 and all others 1 to 99. Each label joins
        ' resource text 228 and the two-digit number, so 10 reads as that text followed by 10.
        If MULTICHANNEL Then
            For k = 10 To 89
                myRow = mydt.NewRow
                myRow(0) = k
                myRow(1) = LoadResString(228) & " " & Format(k, "00")
                mydt.Rows.Add(myRow)
            Next
        Else
            For k = 1 To 99
                myRow = mydt.NewRow
                myRow(0) = k
                myRow(1) = LoadResString(228) & " " & Format(k, "00")
                mydt.Rows.Add(myRow)
            Next
        End If
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 5
        myPRPArrSYS.Add(myProp)

        ' ORDINE 6 ABIL_CERCAPERSONE
        myProp = New myProperty
        myProp.KEY = "ABIL_CERCAPERSONE"
        myProp.Visible = True
        myProp.Category = LoadResString(202)
        myProp.CatOrdine = 10
        myProp.Text = LoadResString(379)
        myProp.Help = LoadResString(378)
        ' An item with ItemID 26 anywhere in the project sets this to -1 and writes it back to
        ' glMyPRJ, overriding the saved value. Otherwise the saved value is shown.
        If ABIL_CERCAPERSONE Then
            myProp.Value = -1
            glMyPRJ.ABIL_CERCAPERSONE = -1
        Else
            myProp.Value = glMyPRJ.ABIL_CERCAPERSONE
        End If
        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        myRow = mydt.NewRow
        myRow(0) = 0
        myRow(1) = LoadResString(206)
        mydt.Rows.Add(myRow)
        myRow = mydt.NewRow
        myRow(0) = -1
        myRow(1) = LoadResString(207)
        mydt.Rows.Add(myRow)
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 6
        myPRPArrSYS.Add(myProp)
        ' ORDINE 7 MODO_CERCAPERSONE
        myProp = New myProperty
        myProp.KEY = "MODO_CERCAPERSONE"
        myProp.Visible = True
        myProp.Category = LoadResString(582)
        myProp.CatOrdine = 10
        myProp.Text = LoadResString(379)
        myProp.Help = LoadResString(580)
        If glMyPRJ.ABIL_CERCAPERSONE = 0 Then
            myProp.Visible = False
        Else
            myProp.Visible = True
        End If
        ' This last assignment leaves the row hidden whatever ABIL_CERCAPERSONE is, so the filter
        ' below never shows it.
        myProp.Visible = False
        myProp.Value = glMyPRJ.MODO_CERCAPERSONE
        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        ' Unlike the rows that use 0 and -1, these two choices are stored as 0 and 1.
        myRow = mydt.NewRow
        myRow(0) = 0
        myRow(1) = LoadResString(583)
        mydt.Rows.Add(myRow)
        myRow = mydt.NewRow
        myRow(0) = 1
        myRow(1) = LoadResString(584)
        mydt.Rows.Add(myRow)
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 7
        myPRPArrSYS.Add(myProp)

        ' ORDINE 8 MASTERCLOCK
        myProp = New myProperty
        myProp.KEY = "MASTERCLOCK"
        myProp.Visible = True
        myProp.Category = LoadResString(225)
        ' Sits in its own category, resource 225, with CatOrdine 20 where every earlier row uses
        ' 10.
        myProp.CatOrdine = 20
        myProp.Text = LoadResString(226)
        myProp.Help = LoadResString(227)
        myProp.Value = CInt(glMyPRJ.MASTERCLOCK)
        mydt = myDC.Table.Clone
        myFCopy = myF.Clone
        myRow = mydt.NewRow
        myRow(0) = 0
        myRow(1) = LoadResString(206)
        mydt.Rows.Add(myRow)
        myRow = mydt.NewRow
        myRow(0) = -1
        myRow(1) = LoadResString(207)
        mydt.Rows.Add(myRow)
        myFCopy.DataSource = mydt
        myFCopy.PopulateColumns()
        myFCopy.Columns(0).Visible = False
        myProp.RepositoryItem = myFCopy
        myProp.Ordine = 8
        myPRPArrSYS.Add(myProp)

        ' Clearing the data source first makes the grid drop its old binding before it takes the
        ' new list.
        PRPConfSYS.DataSource = Nothing
        PRPConfSYS.DataSource = myPRPArrSYS

        ' Only rows whose Visible is True stay in the grid. This hides A_PF while PI_AMPL is off,
        ' and MODO_CERCAPERSONE always.
        Dim strCriteria As DevExpress.Data.Filtering.CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("Visible = true")
        GridViewPRPSys.ActiveFilterCriteria = strCriteria
    End Sub
End Class
