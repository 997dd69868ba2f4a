' Backs several pages of a wizard form: a grid of system properties whose edits are written into
' glMyPRJ, six message labels drawn over an item's preview, and a list of rings, each with a
' number, an event and a wav file. Rings live in glMyRings, and each reload copies them into
' myPRPRing, the list bound to the grid. Their wav files are copied into tmpRingsPrj under GUID
' names, and InitPrjRing empties that folder when the ring list is reset. Preview playback is
' driven by LockAll4Play, which sets Wait4Play, and by WaitForWAV, which WaveExCtrl1_OnPlayDone
' sets to end the wait loops after PlayStop.
Imports TiAxoluteDisplay.ModGen
Imports System.IO
Imports Microsoft.VisualBasic
Imports TiAxoluteDisplay.modDatabase
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports TiAxoluteDisplay.ClsTrace
Imports BTicino.Core
Imports BTicino.RDAClass
Imports DevExpress.XtraEditors
Imports TiAxoluteDisplay.LingueManagement
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts each edit into the focused MyProperty row and, for the keys listed, into the matching
    ''' glMyPRJ field through CInt or CBool. The row comes from the late-bound
    ''' sender.focusedRowHandle. Under On Error Resume Next, a value that cannot be converted just
    ''' skips that assignment.
    ''' </summary>
    Private Sub GridViewPRPSys_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewPRPSys.CellValueChanging

        Dim myRow As MyProperty

        On Error Resume Next

        myRow = TryCast(GridViewPRPSys.GetRow(sender.focusedRowHandle), MyProperty)

        If Not (myRow Is Nothing) Then
            Dim fPrp As MyProperty
            Dim FiltraGriglia As Boolean

            ' The row's Value is set before the Select, so the bound object holds the edit even
            ' for keys with no glMyPRJ field.
            myRow.Value = e.Value

            Select Case myRow.KEY
                Case "ADD_PI"
                    glMyPRJ.ADD_PI = CInt(myRow.Value)
                Case "ADD_PE"
                    glMyPRJ.ADD_PE = CInt(myRow.Value)
                Case "PI_SEC"
                    glMyPRJ.PI_SEC = CBool(myRow.Value)
                Case "PI_AMPL"
                    glMyPRJ.PI_AMPL = CBool(myRow.Value)

                    'Imposta la visibilità del file .PRF relativo al vivavoce
                    For Each fPrp In myPRPArrSYS
                        ' Only the first A_PF entry in myPRPArrSYS is updated; the loop stops once
                        ' it is found.
                        If fPrp.KEY = "A_PF" Then
                            fPrp.Visible = CBool(myRow.Value)
                            Exit For
                        End If
                    Next
                    ' A property's Visible flag has just changed, so the grid filter must run
                    ' again below.
                    FiltraGriglia = True
                Case "A_PF"
                    glMyPRJ.A_PF = CInt(myRow.Value)
                Case "ABIL_CERCAPERSONE"  'nel BT800 questa proprietà sostituisce le due proprietà "ADD_PI" e "ADD_PE"
                    glMyPRJ.ABIL_CERCAPERSONE = CInt(myRow.Value)
                    FiltraGriglia = True  'forzo la riesecuzione del filtro che nasconde le proprietà "ADD_PI" e "ADD_PE" e per presentare quella nuova
                Case "MODO_CERCAPERSONE"  'nel BT800
                    glMyPRJ.MODO_CERCAPERSONE = CInt(myRow.Value)
                Case "MASTERCLOCK"
                    glMyPRJ.MASTERCLOCK = CBool(myRow.Value)
                Case Else
                    myRow.Value = e.Value
            End Select

            ' The off-then-on pair is what makes the grid apply the active filter again against
            ' the updated Visible flags.
            If FiltraGriglia Then
                'Riesecuzione del filtro x aggiornare la visibilità delle proprietà generali dell'impianto di sistema
                GridViewPRPSys.ActiveFilterEnabled = False
                GridViewPRPSys.ActiveFilterEnabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives the CatOrdine groups their captions from localized resources: 10 uses string 202 and
    ''' 20 uses string 225. Any other value keeps the grid's default caption. The handler leaves
    ''' early when there is no group info or the group is on another column.
    ''' </summary>
    Private Sub GridViewPRPSys_CustomDrawGroupRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs) Handles GridViewPRPSys.CustomDrawGroupRow

        Dim myInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridGroupRowInfo

        myInfo = e.Info
        If myInfo Is Nothing Then Exit Sub
        If myInfo.Column.FieldName <> "CatOrdine" Then Exit Sub

        Select Case myInfo.EditValue
            Case 10
                myInfo.GroupText = LoadResString(202)
            Case 20
                myInfo.GroupText = LoadResString(225)
        End Select

    End Sub

    ''' <summary>
    ''' Each cell in colValueSYS uses the editor held by its own MyProperty, so one column can mix
    ''' editor types. Other columns, and rows without a MyProperty, keep the default editor.
    ''' </summary>
    Private Sub GridViewPRPSys_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewPRPSys.CustomRowCellEdit
        Dim myProp As MyProperty

        If e.Column Is colValueSYS Then
            myProp = TryCast(GridViewPRPSys.GetRow(e.RowHandle), MyProperty)
            If Not (myProp Is Nothing) Then
                e.RepositoryItem = myProp.RepositoryItem
            End If
        End If
    End Sub

    ''' <summary>
    ''' The key is split on "_" and must have at least four parts: page key, item key, an unused
    ''' third part and the message number. For example, "P1_I3_X_2" updates MESSAGGIO_2 of item I3
    ''' on page P1 and redraws label index 1. Keys with fewer parts are ignored.
    ''' </summary>
    Private Sub PRPMsg_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Object)

        Dim myKeys() As String
        Dim myMSG As MyProperty
        Dim myItem As Item
        Dim myPagina As Pagina

        On Error Resume Next

        myKeys = Split(CStr(eventArgs.Item.Key), "_")

        If UBound(myKeys) >= 3 Then
            'Se sono qui, siamo in presenza di un messaggio
            myPagina = glMyPRJ.Pagine.Item(myKeys(0))
            If Not (myPagina Is Nothing) Then
                myItem = myPagina.Items.Item(myKeys(1))
                If Not (myItem Is Nothing) Then
                    ' Cleared before the lookup so the Nothing check below only passes when the
                    ' lookup actually returned a property.
                    myMSG = Nothing
                    myMSG = myItem.MyProperties("MESSAGGIO_" & myKeys(3))
                    If Not (myMSG Is Nothing) Then
                        myMSG.Value = eventArgs.Item.Value

                        'Visualizza la label testuale sull'item
                        lblItemMSG.Item(Val(myKeys(3)) - 1).Text = CStr(myMSG.Value)
                        ' Centers the label in its picture box as (box size - label size) \ 2,
                        ' worked out in twips and converted back to pixels. For a 40 px box and a
                        ' 16 px label this gives about 12 px; \ truncates odd remainders. The next
                        ' line does the same horizontally.
                        lblItemMSG.Item(Val(myKeys(3)) - 1).Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(pctItemMSG.Item(Val(myKeys(3)) - 1).Height) - VB6.PixelsToTwipsY(lblItemMSG.Item(Val(CStr(CDbl(myKeys(3)) - 1))).Height)) \ 2)
                        lblItemMSG.Item(Val(myKeys(3)) - 1).Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(pctItemMSG.Item(Val(myKeys(3)) - 1).Width) - VB6.PixelsToTwipsX(lblItemMSG.Item(Val(CStr(CDbl(myKeys(3)) - 1))).Width)) \ 2)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs only the page and item parts of the key, two or more. For each message 1 to 6, the
    ''' label is shown and centered if the item has MESSAGGIO_i, and hidden otherwise. An item with
    ''' only MESSAGGIO_1 and MESSAGGIO_2 shows labels 0 and 1 and hides labels 2 to 5.
    ''' </summary>
    Private Sub PRPMsg_ItemClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Object)

        Dim myKeys() As String
        Dim myMSG As MyProperty
        Dim myItem As Item
        Dim myPagina As Pagina
        Dim i As Integer

        On Error Resume Next

        'Visualizza la label testuale sull'item
        myKeys = Split(CStr(eventArgs.Item.Key), "_")

        If UBound(myKeys) >= 1 Then
            'Se sono qui, sono state selezionate le proprietà di un item,
            'verificare così se il messaggio deve essere visualizzato o meno.
            myPagina = glMyPRJ.Pagine.Item(myKeys(0))
            If Not (myPagina Is Nothing) Then
                myItem = myPagina.Items.Item(myKeys(1))
                If Not (myItem Is Nothing) Then
                    For i = 1 To 6
                        ' Reset on each pass so a property found on an earlier pass cannot make a
                        ' missing message look present.
                        myMSG = Nothing
                        myMSG = myItem.MyProperties("MESSAGGIO_" & i)
                        If Not (myMSG Is Nothing) Then
                            lblItemMSG.Item(i - 1).Text = CStr(myMSG.Value)
                            lblItemMSG.Item(i - 1).Visible = True
                            lblItemMSG.Item(i - 1).Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(pctItemMSG.Item(i - 1).Height) - VB6.PixelsToTwipsY(lblItemMSG.Item(i - 1).Height)) \ 2)
                            lblItemMSG.Item(i - 1).Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(pctItemMSG.Item(i - 1).Width) - VB6.PixelsToTwipsX(lblItemMSG.Item(i - 1).Width)) \ 2)
                        Else
                            lblItemMSG.Item(i - 1).Visible = False
                        End If
                    Next
                End If
            End If
        End If
    End Sub


    Private Sub PRPMsg_PageChange(ByVal eventSender As System.Object, ByVal eventArgs As System.Object)
    End Sub

    ''' <summary>
    ''' The body is empty, so it always returns the Boolean default, False.
    ''' </summary>
    Public Function LoadMessagistica() As Boolean
    End Function

#Region "Proprietà Ring"
    ''' <summary>
    ''' Starts an empty glMyRings and makes sure tmpRingsPrj exists and is empty, so the folder
    ''' holds only files copied in after this call. Under On Error Resume Next, a file that cannot
    ''' be deleted is skipped and the loop goes on.
    ''' </summary>
    Private Sub InitPrjRing()

        On Error Resume Next

        glMyRings = New Rings
        If Not Directory.Exists(glPathCOMMON_APPDATA & "\tmpRingsPrj") Then
            Directory.CreateDirectory(glPathCOMMON_APPDATA & "\tmpRingsPrj")
        Else
            Dim myFiles() As String
            Dim i As Integer
            myFiles = Directory.GetFiles(glPathCOMMON_APPDATA & "\tmpRingsPrj")
            For i = LBound(myFiles) To UBound(myFiles)
                File.Delete(myFiles(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies glMyRings into a new myPRPRing in collection order and binds it to grdRing. Clearing
    ''' DataSource first makes the grid bind the new list. It also disables Play and Stop and hides
    ''' colPlay, and it drops the focus, so callers set FocusedRowHandle again after calling it.
    ''' </summary>
    Sub LoadPropRings()

        On Error Resume Next

        Dim myView As DevExpress.XtraGrid.Views.Grid.GridView
        myView = grdRing.Views.Item(0)
        myView.OptionsView.AutoCalcPreviewLineCount = True
        myView.PreviewIndent = 1
        myView.RowHeight = 20

        cmdPlay.Enabled = False
        cmdStop.Enabled = False
        colPlay.Visible = False
        grdViewRing.OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.MouseDown
        myPRPRing = New ArrayList
        Dim ring As Ring
        For Each ring In glMyRings
            myPRPRing.Add(ring)
        Next
        grdRing.DataSource = Nothing
        grdRing.DataSource = myPRPRing
    End Sub

    ''' <summary>
    ''' Works like LoadPropRings but for grdRingsTot. It replaces the shared myPRPRing, so
    ''' afterwards that field is the list bound to grdRingsTot.
    ''' </summary>
    Sub LoadPropRingsTot()

        On Error Resume Next

        Dim myView As DevExpress.XtraGrid.Views.Grid.GridView
        myView = grdRingsTot.Views.Item(0)
        myView.OptionsView.AutoCalcPreviewLineCount = True
        myView.PreviewIndent = 1
        myView.RowHeight = 18

        myPRPRing = New ArrayList
        Dim ring As Ring
        For Each ring In glMyRings
            myPRPRing.Add(ring)
        Next
        grdRingsTot.DataSource = Nothing
        grdRingsTot.DataSource = myPRPRing
    End Sub

    ''' <summary>
    ''' Gives the new ring the lowest free Number from 1 to glMaxRing. With glMaxRing 4 and existing
    ''' numbers 1, 2 and 4, myNums is True, True, False, True, so newNum is 3. The same new GUID is
    ''' both the collection key and CLSID. RingEvent starts at -1, the first entry of the event
    ''' lookup.
    ''' </summary>
    Private Sub cmdAddRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRing.Click
        Dim myNewRing As Ring
        Dim CLSIDProp As String
        Dim newNum As Integer

        On Error Resume Next

        If glMyRings Is Nothing Then glMyRings = New Rings
        ' Once glMaxRing rings exist, only an information message is shown.
        If glMyRings.Count < glMaxRing Then
            Dim I As Integer
            Dim myNums(glMaxRing - 1) As Boolean

            For Each myNewRing In glMyRings
                ' Slot Number - 1 marks that number as taken; the array covers numbers 1 to
                ' glMaxRing.
                myNums(myNewRing.Number - 1) = True
            Next
            For I = LBound(myNums) To UBound(myNums)
                If myNums(I) = False Then
                    newNum = I + 1
                    Exit For
                End If
            Next

            CLSIDProp = System.Guid.NewGuid.ToString
            myNewRing = glMyRings.Add(CLSIDProp)
            myNewRing.Description = My.Resources.ITEM_10010
            myNewRing.FileName = ""
            myNewRing.Number = newNum
            myNewRing.CLSID = CLSIDProp
            myNewRing.RingEvent = -1
            LoadPropRings()
            grdViewRing.FocusedRowHandle = myNewRing.Number - 1
        Else
            MsgBox(My.Resources.ITEM_10011, MsgBoxStyle.Information, LoadResString(10))
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused ring's wav from tmpRingsPrj, removes the ring from glMyRings by CLSID
    ''' (the key used when it was added), reloads the grid and moves the focus to the row above.
    ''' </summary>
    Private Sub cmdDelRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelRing.Click
        Dim myRowHandle As Integer
        Dim myRing As Ring

        On Error Resume Next

        myRowHandle = grdViewRing.FocusedRowHandle
        myRing = TryCast(grdViewRing.GetRow(myRowHandle), Ring)
        'Cancella il file temporaneo se esiste
        If File.Exists(glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myRing.FileName) Then
            File.Delete(glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myRing.FileName)
        End If

        'Cancella dalla collection
        glMyRings.Remove(myRing.CLSID)
        LoadPropRings()
        grdViewRing.FocusedRowHandle = myRowHandle - 1
    End Sub

    ''' <summary>
    ''' Writes edited cells back to the focused Ring. Field names are compared in upper case, so
    ''' their casing does not matter. Columns not listed here are not copied by this handler.
    ''' </summary>
    Private Sub grdViewRing_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grdViewRing.CellValueChanging

        Dim myRing As Ring

        myRing = TryCast(grdViewRing.GetRow(sender.focusedRowHandle), Ring)

        Select Case UCase(e.Column.FieldName)
            Case "DESCRIPTION"
                myRing.Description = CStr(e.Value)
            Case "NUMBER"
                myRing.Number = CInt(e.Value)
            Case "RINGEVENT"
                myRing.RingEvent = CInt(e.Value)
        End Select
    End Sub

    ''' <summary>
    ''' Builds a new editor for each cell request, chosen by column Name. COLNUMBER and COLRINGEVENT
    ''' get a lookup over a two-column table: CAMPO1 is the stored integer and CAMPO2 is the text
    ''' shown.
    ''' </summary>
    Private Sub grdViewRing_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles grdViewRing.CustomRowCellEdit
        Dim myLookUp As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Dim myTable As New DataTable
        Dim myColumn As New DataColumn
        Dim myRecord As DataRow
        Dim i As Integer
        Dim myRepositoryEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

        On Error Resume Next

        Select Case UCase(e.Column.Name)
            Case "COLNUMBER", "COLRINGEVENT"
                myLookUp.ValueMember = "CAMPO1"
                myLookUp.DisplayMember = "CAMPO2"
                myLookUp.ShowHeader = False
                myLookUp.ShowFooter = False
                myLookUp.ShowLines = False
                Dim myFont As System.Drawing.Font
                myFont = myLookUp.AppearanceDropDown.Font
                myFont = New System.Drawing.Font(myFont.Name, 10, myFont.Style)
                myLookUp.AppearanceDropDown.Font = myFont
                myLookUp.DropDownRows = 5
                'Valuemember
                myColumn = myTable.Columns.Add
                myColumn.ColumnName = "CAMPO1"
                myColumn.DataType = GetType(Integer)
                'Displaymember
                myColumn = myTable.Columns.Add
                myColumn.ColumnName = "CAMPO2"
                Select Case UCase(e.Column.Name)
                    Case "COLNUMBER"
                        ' The number lookup lists 1 to glMaxRing, and each value is shown as its
                        ' own number.
                        For i = 1 To glMaxRing
                            myRecord = myTable.NewRow
                            myRecord.Item(0) = i
                            myRecord.Item(1) = i
                            myTable.Rows.Add(myRecord)
                        Next i
                    Case "COLRINGEVENT"
                        ' The event lookup lists -1 to 7, each paired with its own resource text.
                        ' -1 is the value new rings start with.
                        For i = (-1) To 7
                            myRecord = myTable.NewRow
                            myRecord.Item(0) = i
                            Select Case i
                                Case -1
                                    myRecord.Item(1) = My.Resources.ITEM_10009
                                Case 0
                                    myRecord.Item(1) = My.Resources.ITEM_10027
                                Case 1
                                    myRecord.Item(1) = My.Resources.ITEM_10002
                                Case 2
                                    myRecord.Item(1) = My.Resources.ITEM_10003
                                Case 3
                                    myRecord.Item(1) = My.Resources.ITEM_10004
                                Case 4
                                    myRecord.Item(1) = My.Resources.ITEM_10005
                                Case 5
                                    myRecord.Item(1) = My.Resources.ITEM_10006
                                Case 6
                                    myRecord.Item(1) = My.Resources.ITEM_10007
                                Case 7
                                    myRecord.Item(1) = My.Resources.ITEM_10008
                            End Select
                            myTable.Rows.Add(myRecord)
                        Next i
                End Select

                myLookUp.DataSource = myTable
                myLookUp.PopulateColumns()
                ' After PopulateColumns, column 0 is CAMPO1, so hiding it leaves only the text
                ' visible in the drop-down.
                myLookUp.Columns.Item(0).Visible = False
                e.RepositoryItem = myLookUp
                Dim myRing As Ring
                ' Whether Play is enabled is decided here, from whether the focused ring's
                ' file is present in the temporary folder; during a preview it stays disabled.
                myRing = TryCast(grdViewRing.GetRow(grdViewRing.FocusedRowHandle), Ring)
                If Not myRing.FileName = "" And Not Wait4Play Then
                    If File.Exists(glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myRing.FileName) Then
                        cmdPlay.Enabled = True
                    Else
                        cmdPlay.Enabled = False
                    End If
                Else
                    cmdPlay.Enabled = False
                End If
            Case "COLDESCRIPTION"
                Dim myStandardEdit As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                ' The 30-character limit matches the Mid cut applied when a file is chosen in the
                ' browse handler.
                myStandardEdit.MaxLength = 30
                e.RepositoryItem = myStandardEdit
                e.Column.Width = 380
            ' A button-only editor with text entry disabled. The button's Tag holds the column
            ' name, which repositoryItemButtonEdit_ButtonClick uses to decide what to do. A
            ' handler is attached to every new editor instance.
            Case "COLBROWSE"
                myRepositoryEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
                myRepositoryEdit.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
                AddHandler myRepositoryEdit.ButtonClick, AddressOf repositoryItemButtonEdit_ButtonClick
                myRepositoryEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor

                myRepositoryEdit.Buttons.Item(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
                myRepositoryEdit.Buttons.Item(0).Image = My.Resources.open16
                myRepositoryEdit.Buttons.Item(0).Tag = UCase(e.Column.Name)

                e.RepositoryItem = myRepositoryEdit
                e.Column.Width = 26
        End Select
    End Sub

    ''' <summary>
    ''' Chooses the action from the pressed button's Tag. Browsing is ignored while Wait4Play is
    ''' set. If myFileSel does not name an existing file after ACTION_SOUNDCONVERTER runs, the ring
    ''' is left unchanged.
    ''' </summary>
    Private Sub repositoryItemButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repositoryItemButtonEdit.ButtonClick

        Dim myComm As String
        Dim myRowHandle As Integer
        Dim myRing As Ring
        Dim myFileSel As String

        Select Case e.Button.Tag
            Case "COLBROWSE"
                If Not Wait4Play Then

                    myRowHandle = grdViewRing.FocusedRowHandle
                    myRing = TryCast(grdViewRing.GetRow(myRowHandle), Ring)
                    If Not (myRing Is Nothing) Then
                        myFileSel = ""
                        ACTION_SOUNDCONVERTER(myFileSel)
                        If File.Exists(myFileSel) Then
                            If Not myRing.FileName = "" Then
                                'Deleting old wav file
                                If File.Exists(glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myRing.FileName) Then
                                    File.Delete(glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myRing.FileName)
                                End If
                            End If
                            ' Each chosen file is copied under a new GUID name, replacing the
                            ' ring's old temp file. The ring's description becomes the source file
                            ' name cut to 30 characters, so a 35-character name keeps its first
                            ' 30.
                            myComm = System.Guid.NewGuid.ToString & ".wav"
                            myComm = glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myComm
                            File.Copy(myFileSel, myComm, True)
                            myRing.FileName = Path.GetFileName(myComm)
                            myRing.Description = Mid(Path.GetFileName(myFileSel), 1, 30)
                        End If
                        ' Reloading drops the focus, so it is set back to the same row afterwards.
                        LoadPropRings()
                        grdViewRing.FocusedRowHandle = myRowHandle
                    End If
                End If

            ' Toggles preview from the button. While playing, it stops, waits for OnPlayDone and
            ' shows the play image again. Otherwise it shows the stop image and starts the ring's
            ' file.
            Case "COLPLAY"
                myRowHandle = grdViewRing.FocusedRowHandle
                myRing = TryCast(grdViewRing.GetRow(myRowHandle), Ring)
                If Not (myRing Is Nothing) Then
                    If Not myRing.FileName = "" Then
                        myComm = glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myRing.FileName
                        If File.Exists(myComm) Then
                            If WaveExCtrl1.IsPlaying Then
                                WaveExCtrl1.PlayStop()
                                WaitForWAV = False
                                ' DoEvents lets WaveExCtrl1_OnPlayDone run and set WaitForWAV. The
                                ' loop ends only after that event has fired.
                                Do
                                    My.Application.DoEvents()
                                Loop Until WaitForWAV
                                'Ripristina il buttonedit con l'immagine del play
                                e.Button.Image = My.Resources.play16
                            Else
                                'Setta l'immagine del buttonedit come stop
                                e.Button.Image = My.Resources.stop16
                                WaveExCtrl1.Play(myComm)
                                WaveExCtrl1.PlayPaused = False
                            End If
                        End If
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Locks the UI first, which sets Wait4Play and leaves Stop enabled, and then starts or stops
    ''' playback of the focused ring's file. The lock is released by cmdStop_Click or
    ''' WaveExCtrl1_OnPlayDone.
    ''' </summary>
    Private Sub cmdPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        Dim myComm As String
        Dim myRowHandle As Integer
        Dim myRing As Ring

        On Error Resume Next
        LockAll4Play(False)
        myRowHandle = grdViewRing.FocusedRowHandle
        myRing = TryCast(grdViewRing.GetRow(myRowHandle), Ring)

        If Not (myRing Is Nothing) Then
            If Not myRing.FileName = "" Then
                myComm = glPathCOMMON_APPDATA & "\tmpRingsPrj\" & myRing.FileName
                If File.Exists(myComm) Then
                    If WaveExCtrl1.IsPlaying Then
                        WaveExCtrl1.PlayStop()
                        WaitForWAV = False
                        Do
                            My.Application.DoEvents()
                        Loop Until WaitForWAV
                    Else
                        WaveExCtrl1.Play(myComm)
                        WaveExCtrl1.PlayPaused = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Action True restores normal editing and Action False is the preview state. Stop is always
    ''' the opposite of Play. Wait4Play follows the lock and is read by the cell-editor and browse
    ''' code.
    ''' </summary>
    Private Sub LockAll4Play(ByVal Action As Boolean)
        cmdStop.Enabled = Not Action
        cmdPlay.Enabled = Action
        cmdNewPrjRing.Enabled = Action
        cmdOpenPrjRing.Enabled = Action
        cmdSavePrjRing.Enabled = Action
        cmdAddRing.Enabled = Action
        cmdDelRing.Enabled = Action
        cmdNav.Item(BTN_NEXT).Enabled = Action
        cmdNav.Item(BTN_BACK).Enabled = Action
        cmdNav.Item(BTN_FINISH).Enabled = Action
        grdRing.Enabled = Action
        Wait4Play = Not Action
    End Sub

    ''' <summary>
    ''' If a file is playing, stops it and waits for OnPlayDone. Either way, the UI is unlocked
    ''' afterwards.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click

        On Error Resume Next
        If WaveExCtrl1.IsPlaying Then
            WaveExCtrl1.PlayStop()
            WaitForWAV = False
            Do
                My.Application.DoEvents()
            Loop Until WaitForWAV
        End If
        LockAll4Play(True)
    End Sub

    ''' <summary>
    ''' Ends the wait loops that follow PlayStop and unlocks the UI; the loops after PlayStop depend
    ''' on this event to finish.
    ''' </summary>
    Private Sub WaveExCtrl1_OnPlayDone(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles WaveExCtrl1.OnPlayDone
        WaitForWAV = True
        LockAll4Play(True)
    End Sub
#End Region

End Class
