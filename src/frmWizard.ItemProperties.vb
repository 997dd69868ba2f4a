Option Strict Off
Option Explicit On
Imports System.Drawing.Font

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Friend Class frmWizard
	Inherits System.Windows.Forms.Form


    Sub LoadPropItem(ByRef I As Item, ByRef PRPIN As GridControl, Optional ByRef bReadOnly As Boolean = False)
        ' k only counts the eight zones and the nine auxiliary signals of item 19.
        Dim k As Long
        ' Idx counts the indexed groups of items 20/26/41, 21 and 50, and is reused as a plain
        ' list counter in the Case Else branch.
        Dim Idx As Integer
        ' X is a Long that holds the result of ValidateDescri and also counts many list loops;
        ' every value it takes there fits the Int32 column CAMPO1.
        Dim X As Long
        Dim Filter As DevExpress.Data.Filtering.CriteriaOperator
        Dim MyProp As MyProperty
        Dim GridView As GridView
        Dim EditRepository As RepositoryItemLookUpEdit
        Dim ChkItem As RepositoryItemLookUpEdit
        ' Prp holds the _ABIL property and PrpAbil the _ID property of the item-50 zone being
        ' built.
        Dim Prp As MyProperty
        Dim PrpAbil As MyProperty
        Dim MyDT As DataTable
        Dim MyDC As New DataColumn
        Dim MyDR As DataRow
        ' Used only by item 50, once per zone, where it picks the button kind and decides whether
        ' the zone name is validated.
        Dim NoAbil As Boolean
        Dim ret As Boolean = True

        ' Any failing statement is skipped and execution goes on with the next one, so the grid is
        ' still bound at the end even if some property lookup or setting raises an error.
        On Error Resume Next

        ' Every add/delete button is hidden first, so only the branch for the current item type
        ' can turn its own buttons back on.
        cmdAddampl.Visible = False
        cmdAddsorgente.Visible = False
        cmdAddzonat.Visible = False
        cmdDeleteItem.Visible = False
        cmdAddCentraleT.Visible = False

        ' The first view of PRPIN is used as a GridView, and the Visible filter is applied to it
        ' at the end.
        GridView = PRPIN.Views(0)
        GridView.OptionsView.AutoCalcPreviewLineCount = True
        GridView.PreviewIndent = 1

        ' An empty table that only carries the CAMPO1/CAMPO2 schema added below. Every list later
        ' starts from MyDT.Clone, so this first instance never receives rows.
        MyDT = New DataTable

        ' Created anew on each call. Every lookup editor below is a clone of it, so the header,
        ' footer, font and row settings made in the With block reach all of them.
        ChkItem = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        ' CAMPO1 holds the stored value and is typed Int32, so every value put into a list must be
        ' a whole number. The special entries 255 and 1000 used below fit this type.
        MyDC = MyDT.Columns.Add
        With MyDC
            .ColumnName = "CAMPO1"
            .DataType = Type.GetType("System.Int32")
        End With
        ' CAMPO2 is given no DataType, so it is a String column. The numeric labels assigned
        ' further down (scenario numbers, addresses) are stored as text.
        MyDC = MyDT.Columns.Add
        With MyDC
            .ColumnName = "CAMPO2"
        End With

        ' ChkItem is only a template: it stores the value from CAMPO1, shows the text from CAMPO2
        ' and drops down five rows. It never gets a DataSource itself; only its clones do.
        With ChkItem
            .ValueMember = "CAMPO1"
            .DisplayMember = "CAMPO2"
            .ShowHeader = False
            .ShowFooter = False
            .ShowLines = False

            With .AppearanceDropDown
                Dim MyFont As Font
                MyFont = .Font
                ' A Font cannot be changed in place, so a new one is built from the current family
                ' and style with size 10 and assigned back to the drop-down appearance.
                MyFont = New Font(MyFont.Name, 10, MyFont.Style)
                .Font = MyFont
            End With


            .DropDownRows = 5
        End With

        ' A fresh RepositoryItemTextEdit is assigned to RIT for each text property, so each row
        ' keeps its own MaxLength. One shared instance would give every row the last limit set.
        Dim RIT As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

        ' A new list is built on every call, and rows appear in the order they are added below.
        myPRPArr = New ArrayList

        ' Grouping is cleared first. Only the branches for items 19, 20/26/41, 21 and 50 turn
        ' grouping by category back on; the Case Else branch leaves the list ungrouped.
        colCategory.GroupIndex = -1

        ' Row and group row heights are set before any row is added.
        GridView.RowHeight = 10
        GridView.GroupRowHeight = 10

        ' IDs 19, 20, 26, 41, 21 and 50 get fixed layouts keyed by exact property names. Any other
        ' ID, for example 14, falls to Case Else, where the properties the item actually has
        ' decide which rows appear.
        Select Case I.ItemID
            ' Item 19 builds three kinds of category: the device name with CatOrdine 26, eight
            ' zones with 50 and nine auxiliary signals with 60. With every key present it adds 1 +
            ' 8×2 + 9×3 = 44 rows.
            Case 19
                'Media Server
                MyProp = Nothing
                ' This branch, like the DESCRI lookups of the other fixed branches, does not check
                ' for Nothing before setting the property's fields.
                MyProp = I.MyProperties.Item("DESCRI")

                With MyProp
                    .Category = LoadResString(18)
                    .CatOrdine = 26
                    .Text = LoadResString(19)
                    .Help = LoadResString(595)
                    .Visible = True
                    RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                    RIT.MaxLength = 20
                End With
                ' X is a Long, so the comparison is with True converted to -1, the value a Boolean
                ' True becomes when stored in a Long. InError 0 marks a valid name and 1 an
                ' invalid one.
                X = ValidateDescri(MyProp.Value)
                If X = True Then
                    MyProp.InError = 0
                Else
                    MyProp.InError = 1
                End If
                ' The text editor is built inside the With block but attached only here, after the
                ' name has been checked. A name that fails ValidateDescri is still listed, marked
                ' InError 1.
                MyProp.RepositoryItem = RIT
                MyProp.Ordine = 1
                colCategory.GroupIndex = 1

                myPRPArr.Add(MyProp)

                'Zone derivate
                For k = 1 To 8
                    ' Cleared before each lookup so that, with errors skipped, a failed Item call
                    ' cannot leave the previous zone's property in MyProp to be given this zone's
                    ' settings.
                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("ZONA_" & CStr(k))
                    With MyProp
                        ' Both rows of zone k share this exact string, for example string 49, a
                        ' space and 3 for zone 3, which keeps them under one heading. k never
                        ' exceeds 8, so no padding is needed here.
                        .Category = LoadResString(49) & " " & CStr(k)
                        .CatOrdine = 50
                        .Text = LoadResString(19)
                        ' The help strings follow k: zones 1 to 8 use strings 338 to 345. The
                        ' auxiliary signals below continue from 346 with 345 + k.
                        .Help = LoadResString(337 + k)
                        .Visible = True
                        RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                        ' Zone and auxiliary names are limited to 11 characters, unlike the 20
                        ' used for the device name.
                        RIT.MaxLength = 11
                    End With
                    MyProp.RepositoryItem = RIT
                    MyProp.Ordine = 1
                    X = ValidateDescri(MyProp.Value)
                    If X = True Then
                        MyProp.InError = 0
                    Else
                        MyProp.InError = 1
                    End If
                    myPRPArr.Add(MyProp)
                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("ZONA_" & CStr(k) & "_PRESENZA")
                    With MyProp
                        .Category = LoadResString(49) & " " & CStr(k)
                        .CatOrdine = 50
                        ' Presence rows of zones and of auxiliary signals share caption 456 and
                        ' differ only in help: 457 here, 459 for the auxiliaries.
                        .Text = LoadResString(456)
                        .Help = LoadResString(457)
                        .Visible = True
                        ' DataTable.Clone copies only the columns, so every drop-down starts from
                        ' an empty table with the CAMPO1/CAMPO2 schema. The previous table stays
                        ' bound to the repository built before it, so this must be a fresh clone
                        ' each time, never a cleared or reused one.
                        MyDT = MyDT.Clone
                        ' Each property gets its own clone of the ChkItem template. Setting
                        ' DataSource on the clone leaves the template and the other properties'
                        ' lists untouched.
                        EditRepository = ChkItem.Clone

                        ' Popolo la tabella dei controlli
                        MyDR = MyDT.NewRow()
                        ' The presence list has two entries: value 0 shows string 206 and value 1
                        ' shows string 207. The same pair is built again for each auxiliary
                        ' signal's presence row.
                        MyDR(0) = 0
                        MyDR(1) = LoadResString(206)
                        MyDT.Rows.Add(MyDR)

                        MyDR = MyDT.NewRow()
                        MyDR(0) = 1
                        MyDR(1) = LoadResString(207)
                        MyDT.Rows.Add(MyDR)

                        ' PopulateColumns builds the lookup columns from the table just attached,
                        ' so it must follow the DataSource assignment. The same fill, attach,
                        ' populate and hide order repeats for every list below.
                        EditRepository.DataSource = MyDT
                        EditRepository.PopulateColumns()
                        ' PopulateColumns makes one column per table column in table order, so
                        ' column 0 is CAMPO1. Hiding it leaves only the text visible in the
                        ' drop-down.
                        EditRepository.Columns(0).Visible = False

                        .RepositoryItem = EditRepository
                        ' Ordine orders the rows inside one category: name 1, then presence 2.
                        .Ordine = 2
                        myPRPArr.Add(MyProp)
                    End With
                Next
                'Segnalazioni ausiliarie
                For k = 1 To 9
                    MyProp = Nothing
                    ' Each of the nine signals adds up to three rows under category string 51 plus
                    ' its number, all with CatOrdine 60, which places them after the zones' 50.
                    MyProp = I.MyProperties.Item("AUX_" & CStr(k))
                    With MyProp
                        .Category = LoadResString(51) & " " & CStr(k)
                        .CatOrdine = 60
                        .Text = LoadResString(19)
                        ' Auxiliary signals 1 to 9 use help strings 346 to 354, right after the
                        ' zone range.
                        .Help = LoadResString(345 + k)
                        .Visible = True
                        RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                        RIT.MaxLength = 11
                    End With
                    MyProp.RepositoryItem = RIT
                    MyProp.Ordine = 1
                    X = ValidateDescri(MyProp.Value)
                    If X = True Then
                        MyProp.InError = 0
                    Else
                        MyProp.InError = 1
                    End If
                    myPRPArr.Add(MyProp)
                    ' tipo ausiliaria
                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("AUX_" & CStr(k) & "_TIPO")
                    With MyProp
                        .Category = LoadResString(51) & " " & CStr(k)
                        .CatOrdine = 60
                        ' Type caption 557 and help 596 are the same for every signal; only the
                        ' category tells the nine type rows apart.
                        .Text = LoadResString(557)
                        .Help = LoadResString(596)
                        .Visible = True


                        MyDT = MyDT.Clone
                        EditRepository = ChkItem.Clone

                        ' Popolo la tabella dei controlli
                        MyDR = MyDT.NewRow()
                        ' Seven types, values 0 to 6. Value 0 shows string 554 and values 1 to 6
                        ' show strings 538 to 543 in order, so a stored 4 is listed as string 541.
                        MyDR(0) = 0
                        MyDR(1) = LoadResString(554)
                        MyDT.Rows.Add(MyDR)
                        MyDR = MyDT.NewRow()
                        MyDR(0) = 1
                        MyDR(1) = LoadResString(538)
                        MyDT.Rows.Add(MyDR)
                        MyDR = MyDT.NewRow()
                        MyDR(0) = 2
                        MyDR(1) = LoadResString(539)
                        MyDT.Rows.Add(MyDR)
                        MyDR = MyDT.NewRow()
                        MyDR(0) = 3
                        MyDR(1) = LoadResString(540)
                        MyDT.Rows.Add(MyDR)
                        MyDR = MyDT.NewRow()
                        MyDR(0) = 4
                        MyDR(1) = LoadResString(541)
                        MyDT.Rows.Add(MyDR)
                        MyDR = MyDT.NewRow()
                        MyDR(0) = 5
                        MyDR(1) = LoadResString(542)
                        MyDT.Rows.Add(MyDR)
                        MyDR = MyDT.NewRow()
                        MyDR(0) = 6
                        MyDR(1) = LoadResString(543)
                        MyDT.Rows.Add(MyDR)

                        EditRepository.DataSource = MyDT
                        EditRepository.PopulateColumns()
                        EditRepository.Columns(0).Visible = False

                        .RepositoryItem = EditRepository
                        ' Ordine 2 places the type row between the name (1) and presence (3) rows
                        ' of the same signal.
                        .Ordine = 2
                        myPRPArr.Add(MyProp)
                    End With

                    ' presenza ausiliaria
                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("AUX_" & CStr(k) & "_PRESENZA")
                    With MyProp
                        .Category = LoadResString(51) & " " & CStr(k)
                        .CatOrdine = 60
                        .Text = LoadResString(456)
                        .Help = LoadResString(459)
                        .Visible = True
                        MyDT = MyDT.Clone
                        EditRepository = ChkItem.Clone

                        ' Popolo la tabella dei controlli
                        MyDR = MyDT.NewRow()
                        MyDR(0) = 0
                        MyDR(1) = LoadResString(206)
                        MyDT.Rows.Add(MyDR)

                        MyDR = MyDT.NewRow()
                        MyDR(0) = 1
                        MyDR(1) = LoadResString(207)
                        MyDT.Rows.Add(MyDR)

                        EditRepository.DataSource = MyDT
                        EditRepository.PopulateColumns()
                        EditRepository.Columns(0).Visible = False

                        .RepositoryItem = EditRepository
                        .Ordine = 3
                        myPRPArr.Add(MyProp)
                    End With

                Next
            ' Items 20, 26 and 41 share one layout: the name, then for 41 only the MULTICHANNEL
            ' and A_PF rows, then up to four sources and six amplifiers. Each of those later rows
            ' appears only where its key exists.
            Case 20, 26, 41   ' Diffusione ou Diffusione audio IN /Diffusione audio OUT/ Diffusione a centrale
                ' Diffusione audio IN / Diffusione audio OUT
                Dim IsAudio As Boolean

                ' In read-only mode the add and delete buttons stay hidden; otherwise this item
                ' type shows the source, amplifier and delete buttons.
                If bReadOnly = True Then
                    cmdAddsorgente.Visible = False
                Else
                    cmdAddsorgente.Visible = True
                End If

                If bReadOnly = True Then
                    cmdAddampl.Visible = False
                    cmdDeleteItem.Visible = False
                Else
                    cmdAddampl.Visible = True
                    cmdDeleteItem.Visible = True
                End If
                cmdAddzonat.Visible = False
                cmdAddCentraleT.Visible = False

                ' The item type is recorded on both add buttons.
                cmdAddampl.Tag = I.ItemID
                cmdAddsorgente.Tag = I.ItemID
                'Descrizione
                MyProp = Nothing
                MyProp = I.MyProperties.Item("DESCRI")
                With MyProp
                    .Category = LoadResString(18)
                    .CatOrdine = 26
                    .Text = LoadResString(19)
                    .Help = LoadResString(595)
                    .Visible = True
                    RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                    RIT.MaxLength = 20
                    .RepositoryItem = RIT
                    .Ordine = 1
                    ' Grouping by category is turned back on inside the name's With block, so it
                    ' is on for every item of this branch.
                    colCategory.GroupIndex = 1
                End With
                X = ValidateDescri(MyProp.Value)
                If X = True Then
                    MyProp.InError = 0
                Else
                    MyProp.InError = 1
                End If
                myPRPArr.Add(MyProp)

                ' Multichannel
                IsAudio = False

                ' Only item 41 reads MULTICHANNEL and A_PF, and both are checked for Nothing, so
                ' an item 41 without MULTICHANNEL gets neither row and stays in non-audio mode.
                If I.ItemID = 41 Then
                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("MULTICHANNEL")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            ' MULTICHANNEL shares category string 18 with the name row but carries
                            ' CatOrdine 10 and Ordine 0, where the name has 26 and 1.
                            .Category = LoadResString(18)
                            .CatOrdine = 10
                            .Text = LoadResString(565)
                            .Help = LoadResString(566)
                            .Visible = True

                            ' Here the editor is cloned before the table, the reverse of most
                            ' lists. The table is still attached only after its rows are added.
                            EditRepository = ChkItem.Clone

                            MyDT = MyDT.Clone
                            MyDR = MyDT.NewRow()
                            ' Only value 1 turns IsAudio on below. Value 0, or any other stored
                            ' value, leaves the non-audio ranges for A_PF, sources and amplifiers.
                            MyDR(0) = 0
                            MyDR(1) = LoadResString(567) ' mono
                            MyDT.Rows.Add(MyDR)
                            MyDR = MyDT.NewRow()
                            MyDR(0) = 1
                            MyDR(1) = LoadResString(568) ' multichannel
                            MyDT.Rows.Add(MyDR)

                            EditRepository.DataSource = MyDT
                            EditRepository.PopulateColumns()
                            EditRepository.Columns(0).Visible = False
                            .RepositoryItem = EditRepository
                            .Ordine = 0
                            myPRPArr.Add(MyProp)

                            ' IsAudio is taken from MULTICHANNEL as it stands when the list is
                            ' built, and it decides the ranges offered for A_PF, sources and
                            ' amplifiers. Changing MULTICHANNEL in the grid does not rebuild those
                            ' lists until LoadPropItem runs again.
                            If .Value = 1 Then
                                IsAudio = True
                            End If
                        End With

                        'WAV
                        MyProp = Nothing
                        MyProp = I.MyProperties.Item("A_PF")
                        If Not MyProp Is Nothing Then
                            With MyProp
                                .Category = LoadResString(18)
                                ' A_PF sits in category string 18 with CatOrdine 70 and Ordine 2,
                                ' after MULTICHANNEL's Ordine 0 and the name's 1.
                                .CatOrdine = 70
                                .Text = LoadResString(213)
                                .Help = LoadResString(214)
                                .Visible = True
                                MyDT = MyDT.Clone
                                EditRepository = ChkItem.Clone
                                ' In audio mode A_PF offers 10 to 89 (80 entries); otherwise 1 to
                                ' 99. Format "00" pads single digits, so 5 shows as "05".
                                If IsAudio Then
                                    'wav
                                    For x = 10 To 89
                                        MyDR = MyDT.NewRow()
                                        ' x is the same Long as X, since Visual Basic names ignore
                                        ' case. Its value is stored in CAMPO1 as an Int32.
                                        MyDR(0) = x
                                        MyDR(1) = LoadResString(228) & " " & Format(x, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next
                                Else
                                    'act
                                    For x = 1 To 99
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = x
                                        MyDR(1) = LoadResString(228) & " " & Format(x, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next
                                End If
                                EditRepository.DataSource = MyDT
                                EditRepository.PopulateColumns()
                                EditRepository.Columns(0).Visible = False
                                .RepositoryItem = EditRepository
                                .Ordine = 2
                                myPRPArr.Add(MyProp)
                            End With
                        End If
                    End If
                ElseIf I.ItemID = 26 Then
                    ' IsAudio starts False on each call. Item 20 keeps False, item 26 is always
                    ' audio and gets no MULTICHANNEL or A_PF row, and item 41 takes the value from
                    ' MULTICHANNEL. The value then decides the ranges of the source and amplifier
                    ' lists.
                    IsAudio = True    ' diffusione audio 
                End If


                'Sorgenti
                For Idx = 1 To 4
                    MyProp = Nothing
                    ' Sources 1 to 4 each form category string 53 plus the index, with CatOrdine
                    ' 70, holding a name row (Ordine 1) and an ID row (Ordine 2). A missing key
                    ' drops only that one row.
                    MyProp = I.MyProperties.Item("SORG_" & CStr(Idx) & "_DESCRI")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            .Category = LoadResString(53) & " " & CStr(Idx)
                            .CatOrdine = 70
                            .Text = LoadResString(19)
                            ' Source and amplifier names use help 356 and 358 and allow 20
                            ' characters, like the item name.
                            .Help = LoadResString(356)
                            .Visible = True
                            RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                            RIT.MaxLength = 20
                            .RepositoryItem = RIT
                            .Ordine = 1
                        End With
                        X = ValidateDescri(MyProp.Value)
                        If X = True Then
                            MyProp.InError = 0
                        Else
                            MyProp.InError = 1
                        End If
                        myPRPArr.Add(MyProp)
                    End If

                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("SORG_" & CStr(Idx) & "_ID")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            .Category = LoadResString(53) & " " & CStr(Idx)
                            .CatOrdine = 70
                            .Text = LoadResString(500)
                            .Help = LoadResString(495)
                            .Visible = True
                            MyDT = MyDT.Clone
                            EditRepository = ChkItem.Clone
                            'Tabella sorgenti
                            If IsAudio Then
                                ' Audio mode lists sources 1 to 4, the other mode 1 to 9. Labels
                                ' are string 494, a space and the unpadded number, so 7 shows as
                                ' string 494 followed by " 7".
                                For X = 1 To 4
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = X
                                    MyDR(1) = LoadResString(494) & " " & X
                                    MyDT.Rows.Add(MyDR)
                                Next
                            Else
                                For X = 1 To 9
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = X
                                    MyDR(1) = LoadResString(494) & " " & X
                                    MyDT.Rows.Add(MyDR)
                                Next
                            End If

                            EditRepository.DataSource = MyDT
                            EditRepository.PopulateColumns()
                            EditRepository.Columns(0).Visible = False
                            .RepositoryItem = EditRepository
                            .Ordine = 2
                            myPRPArr.Add(MyProp)
                        End With
                    End If
                Next Idx

                'Amplificazione e/o zone derivate
                For Idx = 1 To 6
                    MyProp = Nothing
                    ' Amplifiers 1 to 6 use category string 58 plus the index with CatOrdine 80,
                    ' after the sources' 70; each again has a name row and an ID row.
                    MyProp = I.MyProperties.Item("AMPL_" & CStr(Idx) & "_DESCRI")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            .Category = LoadResString(58) & " " & CStr(Idx)
                            .CatOrdine = 80
                            .Text = LoadResString(19)
                            .Help = LoadResString(358)
                            .Visible = True

                            RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                            RIT.MaxLength = 20
                            .RepositoryItem = RIT
                            .Ordine = 1
                            X = ValidateDescri(MyProp.Value)
                            If X = True Then
                                MyProp.InError = 0
                            Else
                                MyProp.InError = 1
                            End If
                            myPRPArr.Add(MyProp)
                        End With
                    End If
                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("AMPL_" & CStr(Idx) & "_ID")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            .Category = LoadResString(58) & " " & CStr(Idx)
                            .CatOrdine = 80
                            ' The ID caption 36 is also used for CONF_A_PF of items 13 and 14, and
                            ' item 13 offers the same value scheme as this list's non-audio form.
                            .Text = LoadResString(36)
                            .Help = LoadResString(359)
                            .Visible = True
                            MyDT = MyDT.Clone
                            EditRepository = ChkItem.Clone
                            ' The two list shapes keep their value ranges apart. In audio mode the
                            ' first group stores 101 to 108 and the second stores 10 to 89. In the
                            ' other mode, 1000 is a separate first entry, the first group stores
                            ' 100 to 109 and the second stores 0 to 99. For example, the entry
                            ' with string 60 and " 3" stores 103, while "03" stores 3.
                            If IsAudio Then
                                'amplificaxione audio
                                For X = 1 To 8
                                    MyDR = MyDT.NewRow()
                                    ' X + 100 moves this group above the 0 to 99 range of the next
                                    ' loop, so the two kinds of entry never share a stored value.
                                    MyDR(0) = X + 100
                                    MyDR(1) = LoadResString(60) & " " & X
                                    MyDT.Rows.Add(MyDR)
                                Next
                                ' This second audio group repeats the 10 to 89 range offered for
                                ' A_PF in audio mode, labelled with string 61 and two digits.
                                For X = 10 To 89
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = X
                                    MyDR(1) = LoadResString(61) & " " & Format(X, "00")
                                    MyDT.Rows.Add(MyDR)
                                Next
                            Else

                                'Zone derivate
                                MyDR = MyDT.NewRow()
                                ' 1000 lies outside both 0 to 99 and 100 to 109, so this entry
                                ' cannot collide with any numbered choice.
                                MyDR(0) = 1000
                                ' The non-audio list holds 1 + 10 + 100 = 111 entries: 1000, then
                                ' 100 to 109, then 0 to 99.
                                MyDR(1) = LoadResString(59)
                                MyDT.Rows.Add(MyDR)
                                For X = 0 To 9
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = X + 100
                                    MyDR(1) = LoadResString(60) & " " & X
                                    MyDT.Rows.Add(MyDR)
                                Next

                                For X = 0 To 99
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = X
                                    MyDR(1) = LoadResString(61) & " " & Format(X, "00")
                                    MyDT.Rows.Add(MyDR)
                                Next


                            End If


                            EditRepository.DataSource = MyDT
                            EditRepository.PopulateColumns()
                            EditRepository.Columns(0).Visible = False
                            .RepositoryItem = EditRepository
                            .Ordine = 2
                            myPRPArr.Add(MyProp)
                        End With
                    End If
                Next Idx
            ' Item 21 shows its name and up to ten derived zones, each with a name row and an ID
            ' row. Only its own add and delete buttons may become visible.
            Case 21
                'Zona Derivata

                If bReadOnly = True Then
                    cmdAddzonat.Visible = False
                    cmdDeleteItem.Visible = False
                Else
                    cmdAddzonat.Visible = True
                    cmdDeleteItem.Visible = True
                End If
                cmdAddampl.Visible = False
                cmdAddsorgente.Visible = False
                cmdAddCentraleT.Visible = False

                MyProp = Nothing
                MyProp = I.MyProperties.Item("DESCRI")
                With MyProp
                    .Category = LoadResString(18)
                    .CatOrdine = 26
                    .Text = LoadResString(19)
                    .Help = LoadResString(360)
                    .Visible = True
                    RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                    ' For item 21 the device name allows 22 characters, while its derived-zone
                    ' names below allow 20.
                    RIT.MaxLength = 22
                    .RepositoryItem = RIT
                    .Ordine = 1
                    colCategory.GroupIndex = 1
                End With
                X = ValidateDescri(MyProp.Value)
                If X = True Then
                    MyProp.InError = 0
                Else
                    MyProp.InError = 1
                End If
                myPRPArr.Add(MyProp)

                ' Up to ten derived zones, with name and ID rows added only when the property
                ' exists.
                For Idx = 1 To 10
                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("ZONAT_" & CStr(Idx) & "_DESCRI")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            ' Single-digit indexes get two spaces and 10 gets one, so both
                            ' categories have the same length. Compared as text, "… 9" with two
                            ' spaces then comes before "… 10" instead of after "… 1".
                            If Idx < 10 Then
                                .Category = LoadResString(63) & "  " & CStr(Idx)
                            Else
                                .Category = LoadResString(63) & " " & CStr(Idx)
                            End If

                            ' Derived zones use CatOrdine 90. Each index shares one category
                            ' string between its name and ID rows.
                            .CatOrdine = 90
                            .Text = LoadResString(19)
                            .Help = LoadResString(361)
                            .Visible = True
                            RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                            RIT.MaxLength = 20
                            .RepositoryItem = RIT
                            .Ordine = 1
                        End With
                        X = ValidateDescri(MyProp.Value)
                        If X = True Then
                            MyProp.InError = 0
                        Else
                            MyProp.InError = 1
                        End If
                        myPRPArr.Add(MyProp)
                    End If

                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("ZONAT_" & CStr(Idx) & "_ID")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            If Idx < 10 Then
                                .Category = LoadResString(63) & "  " & CStr(Idx)
                            Else
                                .Category = LoadResString(63) & " " & CStr(Idx)
                            End If
                            .CatOrdine = 90
                            ' The ID row's caption is string 63, the same text that starts its
                            ' category.
                            .Text = LoadResString(63)
                            .Help = LoadResString(362)
                            .Visible = True

                            MyDT = MyDT.Clone
                            EditRepository = ChkItem.Clone

                            ' Value 0 with string 238 is offered ahead of the derived zone numbers
                            ' 01 to 99. The central T list at 748 has no such entry and starts at
                            ' 1.
                            MyDR = MyDT.NewRow()
                            MyDR(0) = 0
                            MyDR(1) = LoadResString(238)
                            MyDT.Rows.Add(MyDR)

                            'Zone derivate
                            For X = 1 To 99
                                MyDR = MyDT.NewRow()
                                MyDR(0) = X
                                MyDR(1) = Format(X, "00")
                                MyDT.Rows.Add(MyDR)
                            Next
                            EditRepository.DataSource = MyDT
                            EditRepository.PopulateColumns()
                            EditRepository.Columns(0).Visible = False
                            .RepositoryItem = EditRepository
                            .Ordine = 2
                            myPRPArr.Add(MyProp)
                        End With
                    End If
                Next Idx

            ' Item 50 shows its name, then up to ten units. Each unit holds a name row, an ID row
            ' and up to three zone rows whose button carries the key of the zone's _ABIL property.
            Case 50
                'Zona Derivata Centrale T

                If bReadOnly = True Then
                    cmdAddCentraleT.Visible = False
                    cmdDeleteItem.Visible = False
                Else
                    cmdAddCentraleT.Visible = True
                    cmdDeleteItem.Visible = True
                End If
                cmdAddampl.Visible = False
                cmdAddsorgente.Visible = False
                cmdAddzonat.Visible = False

                MyProp = Nothing
                MyProp = I.MyProperties.Item("DESCRI")
                With MyProp
                    .Category = LoadResString(18)
                    .CatOrdine = 26
                    .Text = LoadResString(19)
                    .Help = LoadResString(612)
                    .Visible = True
                    RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                    ' With language AR the name is limited to 18 characters; otherwise 22 for the
                    ' device name and 20 for the unit and zone names.
                    If UCase(glMyPRJ.LANG_ID) = "AR" Then
                        RIT.MaxLength = 18
                    Else
                        RIT.MaxLength = 22
                    End If
                    .RepositoryItem = RIT
                    .Ordine = 1
                    colCategory.GroupIndex = 1
                End With
                X = ValidateDescri(MyProp.Value)
                If X = True Then
                    MyProp.InError = 0
                Else
                    MyProp.InError = 1
                End If
                myPRPArr.Add(MyProp)

                ' Up to ten units. Each unit contributes a name row, an ID row (1 to 99) and up to
                ' three zone rows.
                For Idx = 1 To 10
                    MyProp = Nothing
                    ' Unit rows are looked up by keys built from the index, for example
                    ' CENTRALET_3_DESCRI for unit 3. A missing key leaves only that row out.
                    MyProp = I.MyProperties.Item("CENTRALET_" & CStr(Idx) & "_DESCRI")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            ' The same padding rule as the derived zones applies. It is repeated
                            ' for the ID and zone rows below so that all rows of one unit share
                            ' exactly the same category string and group together.
                            If Idx < 10 Then
                                .Category = LoadResString(621) & "  " & CStr(Idx)
                            Else
                                .Category = LoadResString(621) & " " & CStr(Idx)
                            End If

                            ' All rows of a unit share CatOrdine 100, which places them after the
                            ' item name's 26.
                            .CatOrdine = 100
                            .Text = LoadResString(19)
                            .Help = LoadResString(617)
                            .Visible = True
                            RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                            If UCase(glMyPRJ.LANG_ID) = "AR" Then
                                RIT.MaxLength = 18
                            Else
                                RIT.MaxLength = 20
                            End If
                            .RepositoryItem = RIT
                            .Ordine = 1
                        End With
                        X = ValidateDescri(MyProp.Value)
                        If X = True Then
                            MyProp.InError = 0
                        Else
                            MyProp.InError = 1
                        End If
                        myPRPArr.Add(MyProp)
                    End If

                    MyProp = Nothing
                    MyProp = I.MyProperties.Item("CENTRALET_" & CStr(Idx) & "_ID")
                    If Not MyProp Is Nothing Then
                        With MyProp
                            If Idx < 10 Then
                                .Category = LoadResString(621) & "  " & CStr(Idx)
                            Else
                                .Category = LoadResString(621) & " " & CStr(Idx)
                            End If
                            .CatOrdine = 100
                            .Text = LoadResString(63)
                            .Help = LoadResString(618)
                            .Visible = True

                            MyDT = MyDT.Clone
                            EditRepository = ChkItem.Clone

                            'Zone derivate
                            For X = 1 To 99
                                MyDR = MyDT.NewRow()
                                MyDR(0) = X
                                MyDR(1) = Format(X, "00")
                                MyDT.Rows.Add(MyDR)
                            Next
                            EditRepository.DataSource = MyDT
                            EditRepository.PopulateColumns()
                            EditRepository.Columns(0).Visible = False
                            .RepositoryItem = EditRepository
                            .Ordine = 2
                            myPRPArr.Add(MyProp)
                        End With
                    End If

                    ' Each unit has up to three zones. Any zone whose _DESCRI property is missing
                    ' is skipped entirely.
                    For Idx2 As Integer = 1 To 3


                        MyProp = Nothing
                        ' Zone rows exist only for zone keys present on the item. A unit with no
                        ' zone keys shows just its name and ID rows.
                        MyProp = I.MyProperties.Item("CENTRALET_" & CStr(Idx) & "_ZONE_" & CStr(Idx2) & "_DESCRI")
                        If Not MyProp Is Nothing Then
                            With MyProp
                                If Idx < 10 Then
                                    .Category = LoadResString(621) & "  " & CStr(Idx)
                                Else
                                    .Category = LoadResString(621) & " " & CStr(Idx)
                                End If

                                .CatOrdine = 100

                                NoAbil = False


                                ' Both lookups are cleared first so that, with errors skipped, a
                                ' missing key gives Nothing rather than the previous zone's
                                ' property.
                                PrpAbil = Nothing
                                Prp = Nothing
                                ' NoAbil is reset for every zone, so one zone's _ABIL value never
                                ' carries over to the next.
                                NoAbil = False
                                ' The zone ID, formatted to two digits, replaces %1 in string 620.
                                ' An ID of 7 gives "07". When the _ID property is absent, Text is
                                ' not set here and keeps its previous value.
                                PrpAbil = I.MyProperties.Item("CENTRALET_" & CStr(Idx) & "_ZONE_" & CStr(Idx2) & "_ID")
                                If Not PrpAbil Is Nothing Then
                                    .Text = Replace(LoadResString(620), "%1", Format(PrpAbil.Value, "00"))
                                End If


                                ' NoAbil becomes True only when the _ABIL property exists and its
                                ' value is non-zero. A missing _ABIL leaves it False.
                                Prp = I.MyProperties.Item("CENTRALET_" & CStr(Idx) & "_ZONE_" & CStr(Idx2) & "_ABIL")
                                If Not Prp Is Nothing Then
                                    ' Any non-zero _ABIL value sets NoAbil, not only 1.
                                    If Prp.Value <> 0 Then
                                        NoAbil = True
                                    End If
                                End If

                                ' Only the third zone sets Help. Zones 1 and 2 keep whatever Help
                                ' their property already had.
                                If Idx2 = 3 Then
                                    .Help = LoadResString(619)
                                End If

                                .Visible = True
                                RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

                                Dim RBE As RepositoryItemButtonEdit
                                Dim MyButt As EditorButton

                                ' The zone name gets a button editor instead of the text editor
                                ' just put in RIT. The zone's text stays editable beside one
                                ' button.
                                RBE = New RepositoryItemButtonEdit
                                MyButt = New EditorButton
                                With MyButt
                                    ' The button caption is the key of this zone's _ABIL property,
                                    ' for example CENTRALET_3_ZONE_2_ABIL for unit 3, zone 2.
                                    .Caption = "CENTRALET_" & CStr(Idx) & "_ZONE_" & CStr(Idx2) & "_ABIL"
                                    ' The button is 12 wide. Its caption names this zone's _ABIL
                                    ' key, so a handler can tell which zone was pressed from the
                                    ' pressed button's caption.
                                    .Width = 12
                                End With
                                ' A new repository and handler are made for every zone on every
                                ' load. Each zone's button therefore raises CentraleTButtonClick
                                ' through its own repository.
                                AddHandler RBE.ButtonClick, New DevExpress.XtraEditors.Controls.ButtonPressedEventHandler(AddressOf CentraleTButtonClick)
                                ' Clearing first removes any default button the new repository
                                ' starts with, so the single button added below is the only one
                                ' shown.
                                RBE.Buttons.Clear()

                                ' A False NoAbil shows a Plus button and a True one shows a Delete
                                ' button. ret is True and is never changed here, so the inner test
                                ' is the same as NoAbil = True.
                                If NoAbil = False Then
                                    MyButt.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Plus
                                Else
                                    If NoAbil = ret Then
                                        MyButt.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete
                                    End If
                                End If
                                ' IsLeft puts the button at the left edge of the editor, before
                                ' the text.
                                MyButt.IsLeft = True
                                RBE.Buttons.Add(MyButt)


                                If UCase(glMyPRJ.LANG_ID) = "AR" Then
                                    ' Zone names follow the same limit as the unit names: 20
                                    ' characters, or 18 when the project language is AR.
                                    RBE.MaxLength = 18
                                Else
                                    RBE.MaxLength = 20
                                End If
                                .RepositoryItem = RBE
                                ' Ordine 3, 4 and 5 place the three zones after the unit's name
                                ' (1) and ID (2) within the same category.
                                .Ordine = 2 + Idx2

                                ' The name is checked only when NoAbil is True. Otherwise InError
                                ' is 2, whatever text the field holds, which is kept separate from
                                ' the 0 (valid) and 1 (invalid) used elsewhere.
                                If NoAbil = True Then
                                    X = ValidateDescri(MyProp.Value)
                                    If X = True Then
                                        MyProp.InError = 0
                                    Else
                                        MyProp.InError = 1
                                    End If
                                Else
                                    MyProp.InError = 2     ' 2 se non è abilitata
                                End If

                            End With


                            ' The row is added whatever its enabled state. The ABIL state shows
                            ' only through the button kind and InError.
                            myPRPArr.Add(MyProp)
                        End If

                    Next Idx2


                Next Idx

            ' All other item types walk every property and keep only the keys matched below, and
            ' only for the item IDs each key lists. Anything else is never added to myPRPArr and
            ' so never appears. Keys are compared in upper case, so their case does not matter.
            Case Else ' Switch Audio / Switch Multimediali/ allarme generale/ Modulo ingresso / attuatore generale / …
                For Each MyProp In I.MyProperties
                    ' A new repository is created for every property, and the matched branches
                    ' then replace it with a clone of ChkItem.
                    Dim EditRepositoryC As RepositoryItemLookUpEdit
                    EditRepositoryC = New RepositoryItemLookUpEdit

                    Select Case UCase(MyProp.KEY)
                        ' FUNZIONE is shown for items 1, 2, 3, 16 and 25 as a two-entry list of
                        ' values 0 and 1, in category string 13 with CatOrdine 10 and Ordine 0.
                        ' Each ID uses its own caption and labels, except 25, which reuses labels
                        ' 22 and 23 of item 2.
                        Case "FUNZIONE"
                            Select Case I.ItemID
                                Case 1 ' Zone di centrale
                                    MyProp.Category = LoadResString(13)
                                    MyProp.CatOrdine = 10
                                    MyProp.Text = LoadResString(14)
                                    MyProp.Help = LoadResString(239)
                                    MyProp.Visible = True

                                    ' Each FUNZIONE case replaces the fresh editor made above with
                                    ' a clone of the template before filling a new table.
                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 0
                                    MyDR(1) = LoadResString(15)
                                    MyDT.Rows.Add(MyDR)
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 1
                                    MyDR(1) = LoadResString(16)
                                    MyDT.Rows.Add(MyDR)
                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 0
                                    myPRPArr.Add(MyProp)
                                Case 2 ' Switch multimediale
                                    MyProp.Category = LoadResString(13)
                                    MyProp.CatOrdine = 10
                                    MyProp.Text = LoadResString(21)
                                    MyProp.Help = LoadResString(242)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 0
                                    MyDR(1) = LoadResString(22)
                                    MyDT.Rows.Add(MyDR)
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 1
                                    MyDR(1) = LoadResString(23)
                                    MyDT.Rows.Add(MyDR)

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 0
                                    myPRPArr.Add(MyProp)
                                ' Item 3 uses caption 26, help 245 and labels 27 and 28. Item 16
                                ' below uses 44, 322, 45 and 46.
                                Case 3 ' Switch audio - 
                                    MyProp.Category = LoadResString(13)
                                    MyProp.CatOrdine = 10
                                    MyProp.Text = LoadResString(26)
                                    MyProp.Help = LoadResString(245)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 0
                                    MyDR(1) = LoadResString(27)
                                    MyDT.Rows.Add(MyDR)
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 1
                                    MyDR(1) = LoadResString(28)
                                    MyDT.Rows.Add(MyDR)

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 0
                                    myPRPArr.Add(MyProp)
                                Case 16 'Gruppo segnalazioni
                                    MyProp.Category = LoadResString(13)
                                    MyProp.CatOrdine = 10
                                    MyProp.Text = LoadResString(44)
                                    MyProp.Help = LoadResString(322)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 0
                                    MyDR(1) = LoadResString(45)
                                    MyDT.Rows.Add(MyDR)
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 1
                                    MyDR(1) = LoadResString(46)
                                    MyDT.Rows.Add(MyDR)

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 0
                                    myPRPArr.Add(MyProp)
                                Case 25 'Centrale multimediale

                                    MyProp.Category = LoadResString(13)
                                    MyProp.CatOrdine = 10
                                    MyProp.Text = LoadResString(64)
                                    ' Item 25 gets an empty help text; its caption is string 64.
                                    MyProp.Help = ""
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 0
                                    MyDR(1) = LoadResString(22)
                                    MyDT.Rows.Add(MyDR)
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 1
                                    MyDR(1) = LoadResString(23)
                                    MyDT.Rows.Add(MyDR)

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 0
                                    myPRPArr.Add(MyProp)
                            End Select

                        Case "DESCRI"
                            Select Case I.ItemID
                                ' These IDs allow 20 characters for the name. An ID in neither
                                ' list, such as 4, gets no name row even when it has a DESCRI
                                ' property.
                                Case 1, 2, 3, 5, 6, 13, 15, 16, 17, 18, 22, 23, 24, 25, 27, 38, 39, 40, 42, 43, 51, 52 'Zona di centrale / Switch multimediale/switch audio / switch controllo servizi/Allarme generale/ Modulo ingresso / Modulo ausiliari
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(19)
                                    MyProp.Help = LoadResString(595)
                                    MyProp.Visible = True
                                    RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                                    RIT.MaxLength = 20
                                    MyProp.RepositoryItem = RIT
                                    MyProp.Ordine = 1
                                    X = ValidateDescri(MyProp.Value)
                                    If X = True Then
                                        MyProp.InError = 0
                                    Else
                                        MyProp.InError = 1
                                    End If
                                    myPRPArr.Add(MyProp)
                                ' Items 10, 11, 12 and 14 build the same name row, apart from the
                                ' shorter limit set below.
                                Case 10, 11, 12, 14  'Dispositivo a LED / Dispositivo a LCD / Centrale termica / Attuatore generale / 
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(19)
                                    MyProp.Help = LoadResString(595)
                                    MyProp.Visible = True
                                    RIT = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                                    ' Items 10, 11, 12 and 14 allow only 14 characters for the
                                    ' name; the other listed IDs allow 20.
                                    RIT.MaxLength = 14
                                    MyProp.RepositoryItem = RIT
                                    MyProp.Ordine = 1
                                    X = ValidateDescri(MyProp.Value)
                                    If X = True Then
                                        MyProp.InError = 0
                                    Else
                                        MyProp.InError = 1
                                    End If
                                    myPRPArr.Add(MyProp)
                            End Select

                        ' ADDD_PI differs per item. Item 1 gets 255 plus 0 to 99, 101 entries in
                        ' all. Item 14 gets 0 to 99 in its own category string 39. Item 25 gets 0
                        ' to 95.
                        Case "ADDD_PI"
                            Select Case I.ItemID
                                Case 1 'Zone di centrale
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(20)
                                    MyProp.Help = LoadResString(241)
                                    MyProp.Visible = True

                                    MyDT = MyDT.Clone
                                    EditRepositoryC = ChkItem.Clone
                                    MyDR = MyDT.NewRow()
                                    ' 255 lies outside the 0 to 99 range listed next, so this
                                    ' choice stays distinct from every numbered address.
                                    MyDR(0) = 255
                                    MyDR(1) = LoadResString(59) 'Nessuno
                                    MyDT.Rows.Add(MyDR)

                                    ' Idx, which counts the indexed groups in other branches, is
                                    ' reused here as the list counter. Labels are padded to two
                                    ' digits.
                                    For Idx = 0 To 99
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 2
                                    myPRPArr.Add(MyProp)
                                Case 14 ' attuatore generale
                                    MyProp.Category = LoadResString(39)
                                    ' Item 14's address row sits in category string 39 with
                                    ' CatOrdine 25 and Ordine 20. Its other settings are in
                                    ' category string 41.
                                    MyProp.CatOrdine = 25
                                    MyProp.Text = LoadResString(40)
                                    MyProp.Help = LoadResString(266)
                                    MyProp.Visible = True
                                    MyDT = MyDT.Clone
                                    EditRepositoryC = ChkItem.Clone
                                    For Idx = 0 To 99
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 20
                                    myPRPArr.Add(MyProp)
                                Case 25 ' Centrale multimediale
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(237)
                                    MyProp.Help = LoadResString(327)
                                    MyProp.Visible = True
                                    MyDT = MyDT.Clone
                                    EditRepositoryC = ChkItem.Clone
                                    ' 0 to 95 gives 96 addresses here and in the other 0 to 95
                                    ' lists, unlike the 0 to 99 lists used for other keys.
                                    For Idx = 0 To 95
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 2
                                    myPRPArr.Add(MyProp)

                            End Select
                        ' ADDD_PE appears only for items 2 and 3, both as addresses 0 to 95 with
                        ' caption 25. They differ only in help, 244 against 247.
                        Case "ADDD_PE"
                            Select Case I.ItemID
                                Case 2 'Switch multimediale
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(25)
                                    MyProp.Help = LoadResString(244)
                                    MyProp.Visible = True
                                    MyDT = MyDT.Clone
                                    EditRepositoryC = ChkItem.Clone
                                    For Idx = 0 To 95
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 2
                                    myPRPArr.Add(MyProp)
                                Case 3 'Switch audio
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(25)
                                    MyProp.Help = LoadResString(247)
                                    MyProp.Visible = True
                                    MyDT = MyDT.Clone
                                    EditRepositoryC = ChkItem.Clone
                                    For Idx = 0 To 95
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 2
                                    myPRPArr.Add(MyProp)
                            End Select
                        Case "LIVELLO"
                            Select Case I.ItemID
                                ' Items 5, 6, 51 and 52 put LIVELLO in category string 18 with
                                ' CatOrdine 20. Item 14 puts it in category string 41 with
                                ' CatOrdine 30. Both use caption 30, help 254 and Ordine 20.
                                Case 5, 6, 51, 52
                                    'Switch controllo servizi / Allarme generale / 
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(30)
                                    MyProp.Help = LoadResString(254)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 3
                                    ' Only levels 3 and 4 are offered. INTERFACCIA is shown only
                                    ' for level 4.
                                    MyDR(1) = "L3"
                                    MyDT.Rows.Add(MyDR)
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 4
                                    MyDR(1) = "L4"
                                    MyDT.Rows.Add(MyDR)

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 20
                                    myPRPArr.Add(MyProp)
                                ' Category string 41 with CatOrdine 30 gathers item 14's LIVELLO,
                                ' INTERFACCIA, CONF_A_PF and NUMERO_SCENARIO rows.
                                Case 14
                                    'Attuatore generale
                                    MyProp.Category = LoadResString(41)
                                    MyProp.CatOrdine = 30
                                    MyProp.Text = LoadResString(30)
                                    MyProp.Help = LoadResString(254)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 3
                                    MyDR(1) = "L3"
                                    MyDT.Rows.Add(MyDR)
                                    MyDR = MyDT.NewRow()
                                    MyDR(0) = 4
                                    MyDR(1) = "L4"
                                    MyDT.Rows.Add(MyDR)

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 20
                                    myPRPArr.Add(MyProp)
                            End Select
                        Case "INTERFACCIA"

                            Select Case I.ItemID
                                Case 5, 6, 51, 52 'Switch controllo servizi / Allarme generale / 
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(31)
                                    MyProp.Help = LoadResString(255)
                                    ' INTERFACCIA is shown only while LIVELLO is 4 at load time.
                                    ' The row is still added with Visible False, and the filter at
                                    ' the end hides it, so a change to LIVELLO shows it only after
                                    ' a reload.
                                    If I.MyProperties.Item("LIVELLO").Value = 4 Then
                                        MyProp.Visible = True
                                    Else
                                        MyProp.Visible = False
                                    End If
                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone

                                    ' The interface list offers 0 to 99 with two-digit labels and
                                    ' gets Ordine 30, after LIVELLO's 20.
                                    For Idx = 0 To 99
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 30
                                    myPRPArr.Add(MyProp)
                                Case 14
                                    'Attuatore generale
                                    MyProp.Category = LoadResString(41)
                                    MyProp.CatOrdine = 30
                                    MyProp.Text = LoadResString(31)
                                    MyProp.Help = LoadResString(255)
                                    ' This is the same rule as for items 5, 6, 51 and 52: visible
                                    ' only when LIVELLO is 4 at load time.
                                    If I.MyProperties.Item("LIVELLO").Value = 4 Then
                                        MyProp.Visible = True
                                    Else
                                        MyProp.Visible = False
                                    End If
                                    EditRepositoryC = ChkItem.Clone
                                    MyDT = MyDT.Clone
                                    For Idx = 0 To 99
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next
                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 30
                                    myPRPArr.Add(MyProp)
                            End Select
                        ' Both spellings of the key are accepted and treated the same way.
                        Case "CONF_A_PF", "CONF_A-PF"
                            Select Case I.ItemID
                                ' Only these four items get the list without multiples of ten;
                                ' items 13 and 14 use other ranges below.
                                Case 5, 6, 51, 52 'Switch controllo servizi / Allarme generale
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(32)
                                    MyProp.Help = LoadResString(256)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    ' popolo la tabella
                                    For Idx = 0 To 99
                                        ' Multiples of ten (0, 10, 20 … 90) are left out, so the
                                        ' list holds 90 entries: 01 to 09, 11 to 19, up to 91 to
                                        ' 99.
                                        If Idx Mod 10 = 0 Then
                                            'salto
                                        Else
                                            MyDR = MyDT.NewRow()
                                            MyDR(0) = Idx
                                            MyDR(1) = Format(Idx, "00")
                                            MyDT.Rows.Add(MyDR)
                                        End If

                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 10
                                    myPRPArr.Add(MyProp)
                                Case 13
                                    ' a.Pf. Agisce su
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    ' Item 13 uses caption 36 and help 264 with Ordine 10, and its
                                    ' list holds 111 entries.
                                    MyProp.Text = LoadResString(36)
                                    MyProp.Help = LoadResString(264)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone

                                    MyDT = MyDT.Clone
                                    MyDR = MyDT.NewRow()
                                    ' This list uses the same value scheme as the amplifier list
                                    ' of items 20/26/41 in non-audio mode: 1000 first, then 100 to
                                    ' 109, then 0 to 99.
                                    MyDR(0) = 1000
                                    MyDR(1) = LoadResString(59)
                                    MyDT.Rows.Add(MyDR)

                                    For Idx = 0 To 9
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx + 100
                                        MyDR(1) = LoadResString(60) & " " & Idx
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    For Idx = 0 To 99
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 10
                                    myPRPArr.Add(MyProp)
                                Case 14
                                    'Attuatore generale
                                    MyProp.Category = LoadResString(41)
                                    MyProp.CatOrdine = 30
                                    MyProp.Text = LoadResString(36)
                                    MyProp.Help = LoadResString(269)
                                    MyProp.Visible = True
                                    EditRepositoryC = ChkItem.Clone
                                    MyDT = MyDT.Clone
                                    ' Item 14 offers every value 0 to 99, multiples of ten
                                    ' included, unlike items 5, 6, 51 and 52.
                                    For Idx = 0 To 99
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = Idx
                                        MyDR(1) = Format(Idx, "00")
                                        MyDT.Rows.Add(MyDR)
                                    Next
                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 10
                                    myPRPArr.Add(MyProp)
                            End Select
                        ' NUMERO_SCENARIO appears for items 5, 6, 51, 52 and 14. For the first
                        ' four, Help is set in the inner Select, so each ID range comes with its
                        ' own text.
                        Case "NUMERO_SCENARIO"
                            Select Case I.ItemID
                                Case 5, 6, 51, 52
                                    'Switch controllo servizi / Allarme generale / 
                                    MyProp.Category = LoadResString(18)
                                    MyProp.CatOrdine = 20
                                    MyProp.Text = LoadResString(33)
                                    MyProp.Visible = True

                                    EditRepositoryC = ChkItem.Clone
                                    MyDT = MyDT.Clone
                                    ' Both variables are Integer. The range depends on the item: 5
                                    ' gives 1 to 16, 51 and 52 give 0 to 31 (32 entries), and 6,
                                    ' the only other ID reaching this point, gives 1 to 4.
                                    Dim StartIdx, EndIdx As Integer
                                    Select Case I.ItemID
                                        Case 5
                                            MyProp.Help = LoadResString(257)
                                            StartIdx = 1
                                            EndIdx = 16
                                        Case 51, 52
                                            MyProp.Help = LoadResString(625)
                                            StartIdx = 0
                                            EndIdx = 31
                                        Case Else
                                            MyProp.Help = LoadResString(252)
                                            StartIdx = 1
                                            EndIdx = 4
                                    End Select


                                    For X = StartIdx To EndIdx
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = X
                                        ' Display and value are the same number. It is stored as
                                        ' text in the String column CAMPO2.
                                        MyDR(1) = X
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 40
                                    myPRPArr.Add(MyProp)

                                Case 14
                                    'Attuatore generale
                                    MyProp.Category = LoadResString(41)
                                    MyProp.CatOrdine = 30

                                    MyProp.Text = LoadResString(33)
                                    MyProp.Help = LoadResString(257)
                                    MyProp.Visible = True
                                    EditRepositoryC = ChkItem.Clone
                                    MyDT = MyDT.Clone
                                    ' Item 14 matches item 5: scenarios 1 to 16 with help 257, but
                                    ' in category string 41.
                                    For X = 1 To 16
                                        MyDR = MyDT.NewRow()
                                        MyDR(0) = X
                                        MyDR(1) = X
                                        MyDT.Rows.Add(MyDR)
                                    Next

                                    EditRepositoryC.DataSource = MyDT
                                    EditRepositoryC.PopulateColumns()
                                    EditRepositoryC.Columns(0).Visible = False
                                    MyProp.RepositoryItem = EditRepositoryC
                                    MyProp.Ordine = 40
                                    myPRPArr.Add(MyProp)
                            End Select
                        ' ADDD_PI_TX, ADDD_PI_RX, RUBRICA, CENTRALINO, ADDRESS and MODE have no
                        ' item ID test. Any item that reaches Case Else with one of these keys
                        ' gets the row.
                        Case "ADDD_PI_TX"
                            MyProp.Category = LoadResString(18)
                            MyProp.CatOrdine = 20
                            MyProp.Text = LoadResString(34)
                            MyProp.Help = LoadResString(259)
                            MyProp.Visible = True
                            EditRepositoryC = ChkItem.Clone

                            MyDT = MyDT.Clone
                            For X = 0 To 99
                                MyDR = MyDT.NewRow()
                                MyDR(0) = X
                                MyDR(1) = Format(X, "00")
                                MyDT.Rows.Add(MyDR)
                            Next

                            EditRepositoryC.DataSource = MyDT
                            EditRepositoryC.PopulateColumns()
                            EditRepositoryC.Columns(0).Visible = False
                            MyProp.RepositoryItem = EditRepositoryC
                            MyProp.Ordine = 20
                            myPRPArr.Add(MyProp)
                        Case "ADDD_PI_RX"
                            MyProp.Category = LoadResString(18)
                            MyProp.CatOrdine = 20
                            ' The receive address uses the same 0 to 99 list as the transmit one,
                            ' but with Ordine 30, so it follows TX's 20.
                            MyProp.Text = LoadResString(35)
                            MyProp.Help = LoadResString(260)
                            MyProp.Visible = True
                            EditRepositoryC = ChkItem.Clone
                            MyDT = MyDT.Clone
                            For X = 0 To 99
                                MyDR = MyDT.NewRow()
                                MyDR(0) = X
                                MyDR(1) = Format(X, "00")
                                MyDT.Rows.Add(MyDR)
                            Next

                            EditRepositoryC.DataSource = MyDT
                            EditRepositoryC.PopulateColumns()
                            EditRepositoryC.Columns(0).Visible = False
                            MyProp.RepositoryItem = EditRepositoryC
                            MyProp.Ordine = 30
                            myPRPArr.Add(MyProp)
                        Case "RUBRICA"
                            MyProp.Category = LoadResString(18)
                            MyProp.CatOrdine = 20
                            MyProp.Text = LoadResString(42)
                            MyProp.Help = LoadResString(321)
                            MyProp.Visible = True
                            EditRepositoryC = ChkItem.Clone
                            MyDT = MyDT.Clone
                            ' Forty-seven entries, 0 to 46, each shown as string 43 followed by
                            ' the unpadded number.
                            For X = 0 To 46
                                MyDR = MyDT.NewRow()
                                MyDR(0) = X
                                MyDR(1) = LoadResString(43) & " " & X
                                MyDT.Rows.Add(MyDR)
                            Next
                            EditRepositoryC.DataSource = MyDT
                            EditRepositoryC.PopulateColumns()
                            EditRepositoryC.Columns(0).Visible = False
                            MyProp.RepositoryItem = EditRepositoryC
                            MyProp.Ordine = 10
                            myPRPArr.Add(MyProp)
                        Case "CENTRALINO"
                            ' CENTRALINO reuses RUBRICA's caption 42 and help 321 but has its own
                            ' category string 47 with CatOrdine 40. It lists 0 to 95 with
                            ' two-digit labels.
                            MyProp.Category = LoadResString(47)
                            MyProp.CatOrdine = 40
                            MyProp.Text = LoadResString(42)
                            MyProp.Help = LoadResString(321)
                            MyProp.Visible = True
                            EditRepositoryC = ChkItem.Clone
                            MyDT = MyDT.Clone
                            For X = 0 To 95
                                MyDR = MyDT.NewRow()
                                MyDR(0) = X
                                MyDR(1) = Format(X, "00")
                                MyDT.Rows.Add(MyDR)
                            Next
                            EditRepositoryC.DataSource = MyDT
                            EditRepositoryC.PopulateColumns()
                            EditRepositoryC.Columns(0).Visible = False
                            MyProp.RepositoryItem = EditRepositoryC
                            MyProp.Ordine = 10
                            myPRPArr.Add(MyProp)
                        Case "ADDRESS"
                            MyProp.Category = LoadResString(18)
                            MyProp.CatOrdine = 20
                            MyProp.Text = LoadResString(563)
                            MyProp.Help = LoadResString(564)
                            MyProp.Visible = True
                            EditRepositoryC = ChkItem.Clone
                            MyDT = MyDT.Clone
                            ' The address list offers 1 to 4; each label is the number itself.
                            For X = 1 To 4
                                MyDR = MyDT.NewRow()
                                MyDR(0) = X
                                MyDR(1) = X
                                MyDT.Rows.Add(MyDR)
                            Next
                            EditRepositoryC.DataSource = MyDT
                            EditRepositoryC.PopulateColumns()
                            EditRepositoryC.Columns(0).Visible = False
                            MyProp.RepositoryItem = EditRepositoryC
                            MyProp.Ordine = 10
                            myPRPArr.Add(MyProp)
                        ' MODE is a two-entry list, 0 showing string 702 and 1 showing string 703,
                        ' with Ordine 9.
                        Case "MODE"
                            MyProp.Category = LoadResString(18)
                            MyProp.CatOrdine = 20
                            MyProp.Text = LoadResString(700)
                            MyProp.Help = LoadResString(701)
                            MyProp.Visible = True


                            EditRepositoryC = ChkItem.Clone
                            MyDT = MyDT.Clone
                            MyDR = MyDT.NewRow()
                            MyDR(0) = 0
                            MyDR(1) = LoadResString(702)
                            MyDT.Rows.Add(MyDR)
                            MyDR = MyDT.NewRow()
                            MyDR(0) = 1
                            MyDR(1) = LoadResString(703)
                            MyDT.Rows.Add(MyDR)

                            EditRepositoryC.DataSource = MyDT
                            EditRepositoryC.PopulateColumns()
                            EditRepositoryC.Columns(0).Visible = False
                            MyProp.RepositoryItem = EditRepositoryC
                            MyProp.Ordine = 9
                            myPRPArr.Add(MyProp)

                    End Select
                Next MyProp
        End Select

        ' Setting the data source to Nothing first makes the grid drop the previous list before it
        ' binds the newly built one.
        PRPIN.DataSource = Nothing
        ' myPRPArr is not declared in this method, so the bound list outlives the call until the
        ' next call replaces it.
        PRPIN.DataSource = myPRPArr

        ' Only rows with Visible = True are displayed. Properties added with Visible False, such
        ' as INTERFACCIA, stay in myPRPArr but are hidden by this filter.
        Filter = DevExpress.Data.Filtering.CriteriaOperator.Parse("Visible = true")
        GridView.ActiveFilterCriteria = Filter

    End Sub

End Class
