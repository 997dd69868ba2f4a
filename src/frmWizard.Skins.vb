' Fills the skin selection lists by scanning each subfolder of the common application data skin
' directory for an info.txt INI file whose SKIN section carries a fixed key. For a matching folder
' it reads the bin file, name, ID and required image count, then counts the folder's GIF files,
' and lists the skin only when those values check out. ToolcmbSkin and cmbBinFile are filled in
' step, so the same index in each refers to the same skin. The entry whose ID equals glIdSkin
' becomes selected. The designer region declares further controls of the form.
Imports System.IO.File
Imports System.IO
Imports TAPIEx
Imports TAPIEx.TapiManager
Imports TAPIEx.WaveExNet
Imports TAPIEx.TAPIEnum
Partial Friend Class frmWizard
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Takes no arguments and clears both lists first, so calling it again rebuilds them rather
    ''' than appending duplicates.
    ''' </summary>
    Public Sub LoadSkinDisp()
        Dim AppSkin As String = ""
        Dim temp As String
        Dim NumFile As Integer
        Dim nCount As Integer
        Dim arr() As String
        Dim files() As String
        Dim nloop As Integer
        Dim InsertGoodRecord As Integer
        Dim lRet As Integer
        Dim extFile As String
        Dim i As Integer
        Dim AppBinFile As String
        Dim AppSkinID As Integer
        Dim AppNumFile As Integer
        Dim AppSkinName As String = ""
        'Legge i file Skin presenti nella directory
        AppBinFile = ""
        ' With this in effect, a failing statement is skipped and execution continues at the next
        ' one, so a bad folder or file does not stop the scan. A failed assignment leaves its
        ' variable holding the value from an earlier folder.
        On Error Resume Next

        ToolcmbSkin.Items.Clear()
        cmbBinFile.Items.Clear()

        ' If the skin directory is missing, both lists stay empty.
        If Directory.Exists(glPathCOMMON_APPDATA & "\skin") Then
            arr = Directory.GetDirectories(glPathCOMMON_APPDATA & "\skin")
            For nloop = LBound(arr) To UBound(arr)
                If File.Exists(arr(nloop) & "\info.txt") Then
                    ' GetPrivateProfileString writes into this 255-character buffer and returns
                    ' the number of characters copied. Left with that count drops the padding, and
                    ' a missing key yields the empty default and a count of 0.
                    temp = Space(255)
                    lRet = Len(temp)
                    nCount = GetPrivateProfileString("SKIN", "KEY", "", temp, lRet, arr(nloop) & "\info.txt")
                    AppSkin = Strings.Left(temp, nCount)
                    ' The key is compared case-insensitively with a fixed string, and folders
                    ' whose key differs are ignored entirely.
                    If UCase(AppSkin) = UCase("TiAxoluteNighterAndWhiceStation") Then
                        temp = Space(255)
                        lRet = Len(temp)
                        nCount = GetPrivateProfileString("SKIN", "binFile", "", temp, lRet, arr(nloop) & "\info.txt")
                        AppBinFile = Strings.Left(temp, nCount)
                        temp = Space(255)
                        lRet = Len(temp)
                        nCount = GetPrivateProfileString("SKIN", "name", "", temp, lRet, arr(nloop) & "\info.txt")
                        AppSkinName = Strings.Left(temp, nCount)
                        temp = Space(255)
                        lRet = Len(temp)
                        nCount = GetPrivateProfileString("SKIN", "ID", "", temp, lRet, arr(nloop) & "\info.txt")
                        ' Val reads the leading number and gives 0 for non-numeric or missing
                        ' text, so a missing ID becomes 0, which still passes the below-100 check.
                        AppSkinID = CInt(Val(Strings.Left(temp, nCount)))
                        temp = Space(255)
                        lRet = Len(temp)
                        nCount = GetPrivateProfileString("SKIN", "filenum", "", temp, lRet, arr(nloop) & "\info.txt")
                        ' A missing filenum likewise becomes 0, so any GIF count satisfies it.
                        AppNumFile = CInt(Val(Strings.Left(temp, nCount)))
                        NumFile = 0

                        ' Only files directly inside the folder are counted, and only those whose
                        ' extension is .GIF in any letter case. For example, a.gif, b.GIF and
                        ' c.png give NumFile 2.
                        files = Directory.GetFiles(arr(nloop))
                        For i = LBound(files) To UBound(files)
                            Dim thisFileInfo As New FileInfo(files(i))
                            extFile = thisFileInfo.Extension

                            If UCase(extFile) = ".GIF" Then
                                NumFile = NumFile + 1
                            End If
                        Next

                        ' Clearing the value here is what makes a named but absent bin file fail
                        ' the listing check below.
                        If Not File.Exists(arr(nloop) & "\" & AppBinFile) Then
                            AppBinFile = ""
                        End If

                        ' A skin is listed only if it has at least filenum GIF images, the name of its
                        ' folder, an ID below 100 and an existing bin file.
                        If NumFile >= AppNumFile And UCase(AppSkinName) = UCase(New FileInfo(arr(nloop)).Name) And AppSkinID < 100 And AppBinFile <> "" Then
                            ' Add returns the new item's index, which is used just below to select
                            ' it. The item displays the name and carries the ID.
                            InsertGoodRecord = ToolcmbSkin.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(AppSkinName, AppSkinID))
                            If glIdSkin = AppSkinID Then
                                ToolcmbSkin.SelectedIndex = InsertGoodRecord
                            End If
                            ' Added under the same condition and in the same order as the skin
                            ' entry, which keeps the two lists index-aligned.
                            cmbBinFile.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(AppBinFile, AppSkinID))
                        End If

                    End If
                End If
            Next nloop
        End If
    End Sub
#Region " Windows Form Designer generated code "
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents cmbCOMRings As System.Windows.Forms.ComboBox
    Public WithEvents cmdSaveRingsTot As System.Windows.Forms.Button
    Public WithEvents cmdSendRings As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared WithEvents so the form's handlers can attach to these grid and editor objects
    ''' through Handles clauses.
    ''' </summary>
    Private WithEvents grdRingsTot As DevExpress.XtraGrid.GridControl
    Private WithEvents grdViewRingsTot As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Private WithEvents RepositoryItemSpinEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Private WithEvents RepositoryItemTimeEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Private WithEvents RepositoryItemComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents RepositoryItemImageComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents RepositoryItemMRUEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Private WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents RepositoryItemPictureEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private WithEvents RepositoryItemMemoEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Private WithEvents RepositoryItemRadioGroup3 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Private WithEvents RepositoryItemHyperLinkEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Private WithEvents RepositoryItemPopupContainerEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Private WithEvents RepositoryItemImageEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Private WithEvents RepositoryItemMemoExEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Private WithEvents RepositoryItemProgressBar3 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Private WithEvents RepositoryItemDateEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Private WithEvents RepositoryItemColorEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Private WithEvents RepositoryItemLookUpEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private WithEvents RepositoryItemTrackBar4 As DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
    Public WithEvents cmdBackRing As System.Windows.Forms.Button
#End Region
End Class
