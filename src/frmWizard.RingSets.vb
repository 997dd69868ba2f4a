' Handles the wizard's ring project actions: saving, opening and starting a ring project file
' (*.jtr), editing the ring event column in the totals grid, choosing the COM port, sending the
' rings and converting a sound file. Save and open show a file dialog, show frmWait while
' SavePrjRing or LoadPrjRing runs, and set glMyRings.Saved on success. The tmpRingsPrj folder
' under glPathCOMMON_APPDATA is shared working space: opening or starting a project empties it,
' and the sound converter uses it as its temp path and as the parent of a per-run theme folder.
' ACTION_SOUNDCONVERTER calls CreateThemeParser first so that _baseFolder and the plugin theme
' parser exist before the converter is shown.
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.IO
Imports System.Security
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility

Imports BTicino.GUI.Template.v2
Imports TiAxoluteDisplay.ModGen
Imports Bticino.SoundConverter

Partial Friend Class frmWizard
	Inherits System.Windows.Forms.Form


    Private Sub cmdSavePrjRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSavePrjRing.Click
        ACTSavePrjRings()
    End Sub
    Private Sub cmdOpenPrjRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenPrjRing.Click
        ' Offers to save unsaved rings. tmpRingsPrj is emptied only once a file is chosen, so
        ' cancelling keeps the current rings' files.
        ACTNewPrjRing(False)
        ACTOpenPrjRings()
        LoadPropRings()
    End Sub

    Private Sub cmdNewPrjRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewPrjRing.Click
        ' The unsaved check inside ACTNewPrjRing looks at the old collection, so it must run
        ' before glMyRings is replaced by an empty Rings.
        ACTNewPrjRing()
        glMyRings = New Rings
        LoadPropRings()
    End Sub
    Private Sub ACTSavePrjRings()
        ' A Boolean True stored in this Integer becomes -1, which still equals True in the test
        ' further down, so the success branch works either way.
        Dim res As Integer
        Dim Messaggio As String = ""
        With dlg1Save
            .Title = My.Resources.ITEM_10016
            .FileName = ""
            .Filter = My.Resources.ITEM_10017 & " (*.jtr)|*.jtr"
            .ValidateNames = True
            .OverwritePrompt = True
            .InitialDirectory = glPathDOCUMENTS
            .ShowDialog()
            ' FileName was cleared before the dialog, so a cancelled dialog leaves it empty and
            ' nothing is saved.
            If .FileName <> "" Then
                ' From here a runtime error moves on to the next statement, so frmWait is still
                ' closed; if SavePrjRing raises an error, res stays 0 and the failure message is
                ' shown.
                On Error Resume Next
                ' DoEvents lets pending paints finish so the wait form appears before the blocking
                ' save.
                System.Windows.Forms.Application.DoEvents()
                frmWait.lblOpe.Text = LoadResString(81)
                SetRight2Left(frmWait)
                ' Shown with no modal style and owned by this form, so execution carries on into
                ' the save while it is visible.
                Compatibility.VB6.ShowForm(frmWait, , Me)
                System.Windows.Forms.Application.DoEvents()
                res = SavePrjRing(.FileName, Messaggio)
                System.Windows.Forms.Application.DoEvents()
                'Chiud la Form di attesa
                frmWait.Close()
                If res = True Then
                    glMyRings.Saved = True
                Else
                    ' The message shows whatever text Messaggio holds after SavePrjRing returns,
                    ' under the generic failure text.
                    MsgBox(LoadResString(82) & vbCr & Messaggio, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, LoadResString(10))
                End If
            End If
        End With
    End Sub

    Private Sub ACTOpenPrjRings()
        Dim res, count As Integer
        Dim Messaggio As String = ""
        Dim files() As String
        ' Errors anywhere in the routine are skipped rather than raised, so a failing step leaves
        ' the later ones to run.
        On Error Resume Next
        With dlg1Open
            .Title = LoadResString(230)

            .InitialDirectory = glPathDOCUMENTS
            .FileName = ""
            .Filter = LoadResString(231) & " (*.jtr)|*.jtr"
            .CheckFileExists = True
            .ShowReadOnly = False
            .ShowDialog()
            If .FileName <> "" Then
                System.Windows.Forms.Application.DoEvents()
                frmWait.lblOpe.Text = LoadResString(232)
                SetRight2Left(frmWait)
                Compatibility.VB6.ShowForm(frmWait, , Me)
                System.Windows.Forms.Application.DoEvents()
                ' svuoto la cartella tmpRingsPrj
                files = Directory.GetFiles(glPathCOMMON_APPDATA & "\tmpRingsPrj")
                ' For an empty folder GetFiles returns an empty array, UBound is -1 and the loop
                ' does not run.
                For count = LBound(files) To UBound(files)
                    File.Delete(files(count))
                Next
                res = LoadPrjRing(.FileName, Messaggio)

                'Chiud la Form di attesa
                frmWait.Close()
                System.Windows.Forms.Application.DoEvents()
                If res = True Then
                    glMyRings.Saved = True
                Else
                    MsgBox(LoadResString(78) & vbCr & Messaggio, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, LoadResString(10))
                    ' The folder has already been emptied, so on failure the rings are reset to an
                    ' empty collection instead of keeping ones whose files are gone.
                    glMyRings = New Rings
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' EmptyFolder is False only from the open path, so cancelling the open dialog keeps the
    ''' current rings' files.
    ''' </summary>
    Private Sub ACTNewPrjRing(Optional ByVal EmptyFolder As Boolean = True)
        Dim resp As Integer
        Dim i As Integer
        Dim files() As String
        ' The prompt appears only when there are rings and they are unsaved; answering No, or
        ' cancelling the save dialog, still lets the folder be emptied below.
        If Not glMyRings.Saved And glMyRings.Count > 0 Then
            resp = MsgBox(My.Resources.ITEM_10020, MsgBoxStyle.Question + MsgBoxStyle.YesNo, LoadResString(10))
            If resp = MsgBoxResult.Yes Then ACTSavePrjRings()
        End If
        ' The folder is checked first here, so a missing folder skips the cleanup.
        If Directory.Exists(glPathCOMMON_APPDATA & "\tmpRingsPrj") And EmptyFolder Then
            files = Directory.GetFiles(glPathCOMMON_APPDATA & "\tmpRingsPrj")
            For i = LBound(files) To UBound(files)
                File.Delete(files(i))
            Next
        End If

    End Sub
    Private Sub cmdSaveRingsTot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveRingsTot.Click
        ACTSavePrjRings()
    End Sub
    ''' <summary>
    ''' Builds a fresh lookup editor whenever the grid asks for the ring event column's editor;
    ''' other columns keep their default editor.
    ''' </summary>
    Private Sub grdViewRingsTot_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles grdViewRingsTot.CustomRowCellEdit
        Dim i As Integer
        Dim drNew As DataRow
        Dim dtNew As New DataTable
        Dim dc As New DataColumn
        Dim myCol As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Dim fnt As Font
        On Error Resume Next
        Select Case UCase(e.Column.Name)
            Case "COLRINGEVENTTOT"
                myCol.ValueMember = "CAMPO1"
                myCol.DisplayMember = "CAMPO2"
                myCol.ShowHeader = False
                myCol.ShowFooter = False
                myCol.ShowLines = False
                fnt = myCol.AppearanceDropDown.Font
                ' A new Font is built because the size can only be set at construction; name and
                ' style are kept and the size becomes 10.
                fnt = New Font(fnt.Name, 10, fnt.Style)
                myCol.AppearanceDropDown.Font = fnt
                ' With nine entries and five visible rows, the drop-down scrolls.
                myCol.DropDownRows = 5
                dc = dtNew.Columns.Add
                dc.ColumnName = "CAMPO1"
                dc.DataType = GetType(Integer)
                dc = dtNew.Columns.Add
                dc.ColumnName = "CAMPO2"
                Select Case UCase(e.Column.Name)
                    Case "COLRINGEVENTTOT"
                        ' Nine rows, values -1 to 7; the integer in CAMPO1 is what the cell
                        ' stores, and the resource text in CAMPO2 is what the user sees.
                        For i = -1 To 7
                            drNew = dtNew.NewRow
                            drNew(0) = i
                            Select Case i
                                Case -1
                                    drNew(1) = My.Resources.ITEM_10009
                                Case 0
                                    drNew(1) = My.Resources.ITEM_10027
                                Case 1
                                    drNew(1) = My.Resources.ITEM_10002
                                Case 2
                                    drNew(1) = My.Resources.ITEM_10003
                                Case 3
                                    drNew(1) = My.Resources.ITEM_10004
                                Case 4
                                    drNew(1) = My.Resources.ITEM_10005
                                Case 5
                                    drNew(1) = My.Resources.ITEM_10006
                                Case 6
                                    drNew(1) = My.Resources.ITEM_10007
                                Case 7
                                    drNew(1) = My.Resources.ITEM_10008
                            End Select
                            dtNew.Rows.Add(drNew)
                        Next
                End Select
                myCol.DataSource = dtNew
                myCol.PopulateColumns()
                ' The first column is CAMPO1, hidden so only the text shows in the list.
                myCol.Columns(0).Visible = False
                e.RepositoryItem = myCol
        End Select
    End Sub

    Private Sub cmbCOMRings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCOMRings.Click, cmbCOMRings.SelectedIndexChanged
        ' Runs on both Click and SelectedIndexChanged, so glComPort follows the selection whether
        ' it changes by mouse or keyboard.
        glComPort = Compatibility.VB6.GetItemData(cmbCOMRings, cmbCOMRings.SelectedIndex)
    End Sub

    Private Sub cmdSendRings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendRings.Click
        Dim resp As Integer
        resp = MsgBox(My.Resources.ITEM_10026, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, LoadResString(10))
        If resp = MsgBoxResult.Yes Then
            ' The Tag and the enabled timer tell frmWait which job to run once shown; style 1
            ' shows it modally, so this handler waits until it closes.
            frmWait.Tag = "ACTDOWNRING"
            frmWait.Timer1.Enabled = True
            SetRight2Left(frmWait)
            Compatibility.VB6.ShowForm(frmWait, 1, Me)
        End If
    End Sub

    Private Sub CreateThemeParser()
        Dim name As String
        Dim myGuid As System.Guid
        ' A new GUID per call gives each parser its own subfolder of tmpRingsPrj, with its log
        ' folder inside it.
        myGuid = System.Guid.NewGuid
        name = myGuid.ToString
        _baseFolder = System.IO.Path.Combine(glPathCOMMON_APPDATA & "\tmpRingsPrj", name)
        Dim themeFileName As String = My.Application.Info.DirectoryPath & "\theme.zip"
        _themeParser = BTicino.GUI.Template.v2.BTThemeParser.CreateInstance(name, _baseFolder, themeFileName, "", System.IO.Path.Combine(_baseFolder, "log"), 0, LogComponentLevels.None)
        ' Stored on the plugin manager's shared property so plugins such as the sound converter
        ' use this parser.
        BTicino.GUI.Plugins.Common.PluginManagerBase.ThemeParser = _themeParser
    End Sub

    ''' <summary>
    ''' FileOut is ByRef and receives the converted file's path; the result is True only when a path
    ''' was set and that file exists.
    ''' </summary>
    Private Function ACTION_SOUNDCONVERTER(ByRef FileOut As String) As Boolean
        Try
            CreateThemeParser()
            _soundConverter = New Conversion()
            _soundConverter.LogLevel = 0
            _soundConverter.TextID = glTextID
            _soundConverter.TempPath = glPathCOMMON_APPDATA & "\tmpRingsPrj"
            _soundConverter.InitialLang = My.Application.UICulture.Name

            Dim xmlparameter As String = MakeXML2Send()
            _soundConverter.SetXmlData(xmlparameter)

            _soundConverter.Show()
            Dim risp As BTicino.GUI.Plugins.Common.Response = _soundConverter.GetResponse()
            If risp = BTicino.GUI.Plugins.Common.Response.Ok Then
                If Not _soundConverter Is Nothing Then
                    Dim valori As System.Collections.ArrayList = _soundConverter.GetValues()
                    If valori.Count > 0 Then
                        ' Each value overwrites FileOut, so with several values the last one wins.
                        For Each valore As String In valori
                            FileOut = valore
                        Next
                    End If
                End If
            End If
            ' The per-run theme folder is deleted once the converter has closed, whatever the
            ' response; an exception skips this step.
            BTicino.Core.Utils.BTUtil.SafeDeleteDirectory(_baseFolder)
            ' Because FileOut is not cleared first, a non-empty value passed in by the caller is
            ' checked here when the converter returns nothing.
            If FileOut = "" Then
                Return False
            Else
                If System.IO.File.Exists(FileOut) = True Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns fixed XML giving the converter its accepted input formats and length limits and the
    ''' output format (22050 Hz, 8 bit, mono, wav extension); nothing in it depends on the current
    ''' rings.
    ''' </summary>
    Private Function MakeXML2Send() As String
        Dim xml As String = ""

        xml &= "<?xml version=""1.0"" encoding=""utf-8"" ?>" + vbCrLf
        xml &= "<ringtones>" + vbCrLf
        xml &= "<software_name>" + My.Application.Info.AssemblyName + "</software_name>" + vbCrLf
        xml &= "<brand>" + "BT" + "</brand>" + vbCrLf
        xml &= "<conversion>" + vbCrLf
        xml &= "<input>" + vbCrLf
        xml &= "<format>mp3</format>" + vbCrLf
        xml &= "<format>wav</format>" + vbCrLf
        xml &= "<format>pcm</format>" + vbCrLf
        xml &= "<lenght_min>" + "1000" + "</lenght_min>" + vbCrLf
        xml &= "<lenght_max>" + "0" + "</lenght_max>" + vbCrLf
        xml &= "</input>" + vbCrLf
        xml &= "<output>" + vbCrLf
        xml &= "<lenght>" + "5500" + "</lenght>" + vbCrLf
        xml &= "<format>" + "pcm" + "</format>" + vbCrLf
        xml &= "<extension>" + "wav" + "</extension>" + vbCrLf
        xml &= "<HZ>" + "22050" + "</HZ>" + vbCrLf
        xml &= "<bit>" + "8" + "</bit>" + vbCrLf
        xml &= "<channel>" + "mono" + "</channel>" + vbCrLf
        xml &= "<conversion>" + "1" + "</conversion>" + vbCrLf
        xml &= "</output>" + vbCrLf
        xml &= "</conversion>" + vbCrLf
        xml &= "</ringtones>" + vbCrLf
        Return xml
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Moves the focused row of grdViewRing down by two rows.
        grdViewRing.MoveBy(2)
    End Sub
End Class
