Partial Class frmWizard
    Inherits System.Windows.Forms.Form

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        Me.colInError = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFileName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOrdine = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pctDisplay = New System.Windows.Forms.Panel
        Me._pctItem_0 = New System.Windows.Forms.Panel
        Me._lblItem_0 = New System.Windows.Forms.Label
        Me._pctItem_1 = New System.Windows.Forms.Panel
        Me._lblItem_1 = New System.Windows.Forms.Label
        Me._pctItem_2 = New System.Windows.Forms.Panel
        Me._lblItem_2 = New System.Windows.Forms.Label
        Me._pctItem_3 = New System.Windows.Forms.Panel
        Me._lblItem_3 = New System.Windows.Forms.Label
        Me._pctItem_4 = New System.Windows.Forms.Panel
        Me._lblItem_4 = New System.Windows.Forms.Label
        Me._pctItem_5 = New System.Windows.Forms.Panel
        Me._lblItem_5 = New System.Windows.Forms.Label
        Me.pctSel = New System.Windows.Forms.Panel
        Me.lblSel = New System.Windows.Forms.Label
        Me.lblDisplay = New System.Windows.Forms.Label
        Me._imgItem_0 = New System.Windows.Forms.PictureBox
        Me._imgItem_1 = New System.Windows.Forms.PictureBox
        Me._imgItem_2 = New System.Windows.Forms.PictureBox
        Me._imgItem_3 = New System.Windows.Forms.PictureBox
        Me._imgItem_4 = New System.Windows.Forms.PictureBox
        Me._imgItem_5 = New System.Windows.Forms.PictureBox
        Me.shpSel = New System.Windows.Forms.Label
        Me.Shape1 = New System.Windows.Forms.Label
        Me.Picture3 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.lblDescriStep = New System.Windows.Forms.Label
        Me.lblPag = New System.Windows.Forms.Label
        Me.Line7 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.dlg1Open = New System.Windows.Forms.OpenFileDialog
        Me.dlg1Save = New System.Windows.Forms.SaveFileDialog
        Me._fraStep_3 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.PRPConfSYS = New DevExpress.XtraGrid.GridControl
        Me.MyPropertyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridViewPRPSys = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCategorySYS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTextSYS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colValueSYS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOrdineSYS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVisibleSYS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCatOrdineSYS = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemTimeEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Me.RepositoryItemMRUEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemPictureEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.RepositoryItemRadioGroup1 = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
        Me.RepositoryItemHyperLinkEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
        Me.RepositoryItemMemoExEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.RepositoryItemColorEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.RepositoryItemTrackBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
        Me._imgStep_3 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._lblStep_2 = New System.Windows.Forms.Label
        Me.picNav = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.cmdInfo = New System.Windows.Forms.Button
        Me._cmdNav_4 = New System.Windows.Forms.Button
        Me._cmdNav_3 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me._cmdNav_2 = New System.Windows.Forms.Button
        Me.cmdSavePRJ = New System.Windows.Forms.Button
        Me._cmdNav_1 = New System.Windows.Forms.Button
        Me.cmbBinFile = New System.Windows.Forms.ComboBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.lblDebug = New System.Windows.Forms.Label
        Me._Line1_1 = New System.Windows.Forms.Label
        Me._Line1_0 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me._fraStep_2 = New System.Windows.Forms.Panel
        Me.Picture1 = New System.Windows.Forms.Panel
        Me._pctItemMSG_0 = New System.Windows.Forms.Panel
        Me._lblItemMSG_0 = New System.Windows.Forms.Label
        Me._pctItemMSG_1 = New System.Windows.Forms.Panel
        Me._lblItemMSG_1 = New System.Windows.Forms.Label
        Me._pctItemMSG_2 = New System.Windows.Forms.Panel
        Me._lblItemMSG_2 = New System.Windows.Forms.Label
        Me._pctItemMSG_3 = New System.Windows.Forms.Panel
        Me._lblItemMSG_3 = New System.Windows.Forms.Label
        Me._pctItemMSG_4 = New System.Windows.Forms.Panel
        Me._lblItemMSG_4 = New System.Windows.Forms.Label
        Me._pctItemMSG_5 = New System.Windows.Forms.Panel
        Me._lblItemMSG_5 = New System.Windows.Forms.Label
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._imgStep_2 = New System.Windows.Forms.PictureBox
        Me._lblStep_7 = New System.Windows.Forms.Label
        Me._fraStep_1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label8 = New System.Windows.Forms.Label
        Me.PRPItem = New DevExpress.XtraGrid.GridControl
        Me.ItemAvailableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gridViewPRPITEM = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colClassItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIDItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colEnumItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTypeItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colImm_displayItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColLabel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colImageItemBIN = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repositoryItemPictureEdit = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblHelpPage = New System.Windows.Forms.Label
        Me.ToolPage = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.lblHelpTop = New System.Windows.Forms.Label
        Me.PRPProp = New DevExpress.XtraGrid.GridControl
        Me.gridViewProp = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCategory = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colText = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colValue = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVisible = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCatOrdine = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.repositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.repositoryItemSpinEdit = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.repositoryItemTimeEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.repositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.repositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Me.repositoryItemMRUEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
        Me.repositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.repositoryItemMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.repositoryItemRadioGroup = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
        Me.repositoryItemHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.repositoryItemPopupContainerEdit = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
        Me.repositoryItemImageEdit = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
        Me.repositoryItemMemoExEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.repositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.repositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.repositoryItemCalcEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.repositoryItemColorEdit = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.repositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.repositoryItemTrackBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
        Me.toolDisplay = New System.Windows.Forms.ToolStrip
        Me.toolDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolcmbSkin = New System.Windows.Forms.ToolStripComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdAddzonat = New System.Windows.Forms.ToolStripButton
        Me.cmdAddsorgente = New System.Windows.Forms.ToolStripButton
        Me.cmdAddampl = New System.Windows.Forms.ToolStripButton
        Me.cmdAddCentraleT = New System.Windows.Forms.ToolStripButton
        Me.cmdDeleteItem = New System.Windows.Forms.ToolStripButton
        Me._lblStep_1 = New System.Windows.Forms.Label
        Me.MyPropertiesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me._fraStep_4 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Command4 = New System.Windows.Forms.Button
        Me._imgStep_4 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me._lblStep_0 = New System.Windows.Forms.Label
        Me.Tw = New System.Windows.Forms.TreeView
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbCom = New System.Windows.Forms.ComboBox
        Me._fraStep_0 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.Command6 = New System.Windows.Forms.Button
        Me._imgStepFissa_0 = New System.Windows.Forms.PictureBox
        Me.cmdRing = New System.Windows.Forms.Button
        Me.cmdUPL = New System.Windows.Forms.Button
        Me.cmdFRW = New System.Windows.Forms.Button
        Me.cmdNew = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbCom2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblPack = New System.Windows.Forms.Label
        Me.Line1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.cmdNav = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraStep = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me._fraStep_5 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.cmdNewPrjRing = New System.Windows.Forms.ToolStripButton
        Me.cmdOpenPrjRing = New System.Windows.Forms.ToolStripButton
        Me.cmdSavePrjRing = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdAddRing = New System.Windows.Forms.ToolStripButton
        Me.cmdDelRing = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPlay = New System.Windows.Forms.ToolStripButton
        Me.cmdStop = New System.Windows.Forms.ToolStripButton
        Me.grdRing = New DevExpress.XtraGrid.GridControl
        Me.grdViewRing = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colNumber = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRingEvent = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBrowse = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPlay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemSpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemTimeEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemImageComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Me.RepositoryItemMRUEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemPictureEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.RepositoryItemMemoEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.RepositoryItemRadioGroup2 = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
        Me.RepositoryItemHyperLinkEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.RepositoryItemPopupContainerEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
        Me.RepositoryItemImageEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
        Me.RepositoryItemMemoExEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.RepositoryItemProgressBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.RepositoryItemColorEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.RepositoryItemTrackBar3 = New DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
        Me._fraStep_6 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.grdRingsTot = New DevExpress.XtraGrid.GridControl
        Me.grdViewRingsTot = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colNumberTot = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDescriptionTot = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRingEventTot = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemSpinEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemTimeEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.RepositoryItemComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemImageComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Me.RepositoryItemMRUEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemPictureEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.RepositoryItemMemoEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.RepositoryItemRadioGroup3 = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
        Me.RepositoryItemHyperLinkEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.RepositoryItemPopupContainerEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
        Me.RepositoryItemImageEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
        Me.RepositoryItemMemoExEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.RepositoryItemProgressBar3 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.RepositoryItemDateEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemCalcEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
        Me.RepositoryItemColorEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemLookUpEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.RepositoryItemTrackBar4 = New DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
        Me.cmdSendRings = New System.Windows.Forms.Button
        Me.cmbCOMRings = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmdSaveRingsTot = New System.Windows.Forms.Button
        Me.cmdBackRing = New System.Windows.Forms.Button
        Me.imgItem = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStep = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStepFissa = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblItem = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblItemMSG = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblStep = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.pctItem = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.pctItemMSG = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.tmrGoUPGRADE = New System.Windows.Forms.Timer(Me.components)
        Me.RingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.WaveExCtrl1 = New TAPIEx.WaveExNet.WaveExControl
        Me.pctDisplay.SuspendLayout()
        Me._pctItem_0.SuspendLayout()
        Me._pctItem_1.SuspendLayout()
        Me._pctItem_2.SuspendLayout()
        Me._pctItem_3.SuspendLayout()
        Me._pctItem_4.SuspendLayout()
        Me._pctItem_5.SuspendLayout()
        Me.pctSel.SuspendLayout()
        CType(Me._imgItem_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgItem_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgItem_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgItem_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgItem_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgItem_5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me._fraStep_3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.PRPConfSYS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyPropertyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPRPSys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMRUEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRadioGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemColorEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStep_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picNav.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me._fraStep_2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me._pctItemMSG_0.SuspendLayout()
        Me._pctItemMSG_1.SuspendLayout()
        Me._pctItemMSG_2.SuspendLayout()
        Me._pctItemMSG_3.SuspendLayout()
        Me._pctItemMSG_4.SuspendLayout()
        Me._pctItemMSG_5.SuspendLayout()
        Me.Picture2.SuspendLayout()
        CType(Me._imgStep_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraStep_1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PRPItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemAvailableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewPRPITEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemPictureEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolPage.SuspendLayout()
        CType(Me.PRPProp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewProp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemSpinEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemImageComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemMRUEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemRadioGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemPopupContainerEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemImageEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemMemoExEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemCalcEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemColorEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemTrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolDisplay.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.MyPropertiesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraStep_4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me._imgStep_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraStep_0.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me._imgStepFissa_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdNav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraStep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraStep_5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.grdRing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewRing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMRUEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRadioGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemColorEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraStep_6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.grdRingsTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewRingsTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMRUEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRadioGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemColorEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStepFissa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItemMSG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctItemMSG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colInError
        '
        resources.ApplyResources(Me.colInError, "colInError")
        Me.colInError.FieldName = "InError"
        Me.colInError.Name = "colInError"
        '
        'colFileName
        '
        resources.ApplyResources(Me.colFileName, "colFileName")
        Me.colFileName.FieldName = "FileName"
        Me.colFileName.Name = "colFileName"
        '
        'colOrdine
        '
        resources.ApplyResources(Me.colOrdine, "colOrdine")
        Me.colOrdine.FieldName = "Ordine"
        Me.colOrdine.Name = "colOrdine"
        Me.colOrdine.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        '
        'pctDisplay
        '
        Me.pctDisplay.BackColor = System.Drawing.SystemColors.Control
        Me.pctDisplay.Controls.Add(Me._pctItem_0)
        Me.pctDisplay.Controls.Add(Me._pctItem_1)
        Me.pctDisplay.Controls.Add(Me._pctItem_2)
        Me.pctDisplay.Controls.Add(Me._pctItem_3)
        Me.pctDisplay.Controls.Add(Me._pctItem_4)
        Me.pctDisplay.Controls.Add(Me._pctItem_5)
        Me.pctDisplay.Controls.Add(Me.pctSel)
        Me.pctDisplay.Controls.Add(Me.lblDisplay)
        Me.pctDisplay.Controls.Add(Me._imgItem_0)
        Me.pctDisplay.Controls.Add(Me._imgItem_1)
        Me.pctDisplay.Controls.Add(Me._imgItem_2)
        Me.pctDisplay.Controls.Add(Me._imgItem_3)
        Me.pctDisplay.Controls.Add(Me._imgItem_4)
        Me.pctDisplay.Controls.Add(Me._imgItem_5)
        Me.pctDisplay.Controls.Add(Me.shpSel)
        Me.pctDisplay.Controls.Add(Me.Shape1)
        Me.pctDisplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.pctDisplay, "pctDisplay")
        Me.pctDisplay.Name = "pctDisplay"
        Me.TableLayoutPanel1.SetRowSpan(Me.pctDisplay, 2)
        Me.pctDisplay.TabStop = True
        '
        '_pctItem_0
        '
        Me._pctItem_0.AllowDrop = True
        Me._pctItem_0.BackColor = System.Drawing.Color.Blue
        Me._pctItem_0.Controls.Add(Me._lblItem_0)
        Me._pctItem_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pctItem_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pctItem.SetIndex(Me._pctItem_0, CType(0, Short))
        resources.ApplyResources(Me._pctItem_0, "_pctItem_0")
        Me._pctItem_0.Name = "_pctItem_0"
        Me._pctItem_0.TabStop = True
        '
        '_lblItem_0
        '
        resources.ApplyResources(Me._lblItem_0, "_lblItem_0")
        Me._lblItem_0.BackColor = System.Drawing.Color.Transparent
        Me._lblItem_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblItem_0.ForeColor = System.Drawing.Color.White
        Me.lblItem.SetIndex(Me._lblItem_0, CType(0, Short))
        Me._lblItem_0.Name = "_lblItem_0"
        '
        '_pctItem_1
        '
        Me._pctItem_1.AllowDrop = True
        Me._pctItem_1.BackColor = System.Drawing.Color.Blue
        Me._pctItem_1.Controls.Add(Me._lblItem_1)
        Me._pctItem_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pctItem_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pctItem.SetIndex(Me._pctItem_1, CType(1, Short))
        resources.ApplyResources(Me._pctItem_1, "_pctItem_1")
        Me._pctItem_1.Name = "_pctItem_1"
        Me._pctItem_1.TabStop = True
        '
        '_lblItem_1
        '
        resources.ApplyResources(Me._lblItem_1, "_lblItem_1")
        Me._lblItem_1.BackColor = System.Drawing.Color.Transparent
        Me._lblItem_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblItem_1.ForeColor = System.Drawing.Color.White
        Me.lblItem.SetIndex(Me._lblItem_1, CType(1, Short))
        Me._lblItem_1.Name = "_lblItem_1"
        '
        '_pctItem_2
        '
        Me._pctItem_2.AllowDrop = True
        Me._pctItem_2.BackColor = System.Drawing.Color.Blue
        Me._pctItem_2.Controls.Add(Me._lblItem_2)
        Me._pctItem_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pctItem_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pctItem.SetIndex(Me._pctItem_2, CType(2, Short))
        resources.ApplyResources(Me._pctItem_2, "_pctItem_2")
        Me._pctItem_2.Name = "_pctItem_2"
        Me._pctItem_2.TabStop = True
        '
        '_lblItem_2
        '
        resources.ApplyResources(Me._lblItem_2, "_lblItem_2")
        Me._lblItem_2.BackColor = System.Drawing.Color.Transparent
        Me._lblItem_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblItem_2.ForeColor = System.Drawing.Color.White
        Me.lblItem.SetIndex(Me._lblItem_2, CType(2, Short))
        Me._lblItem_2.Name = "_lblItem_2"
        '
        '_pctItem_3
        '
        Me._pctItem_3.AllowDrop = True
        Me._pctItem_3.BackColor = System.Drawing.Color.Blue
        Me._pctItem_3.Controls.Add(Me._lblItem_3)
        Me._pctItem_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._pctItem_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pctItem.SetIndex(Me._pctItem_3, CType(3, Short))
        resources.ApplyResources(Me._pctItem_3, "_pctItem_3")
        Me._pctItem_3.Name = "_pctItem_3"
        Me._pctItem_3.TabStop = True
        '
        '_lblItem_3
        '
        resources.ApplyResources(Me._lblItem_3, "_lblItem_3")
        Me._lblItem_3.BackColor = System.Drawing.Color.Transparent
        Me._lblItem_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblItem_3.ForeColor = System.Drawing.Color.White
        Me.lblItem.SetIndex(Me._lblItem_3, CType(3, Short))
        Me._lblItem_3.Name = "_lblItem_3"
        '
        '_pctItem_4
        '
        Me._pctItem_4.AllowDrop = True
        Me._pctItem_4.BackColor = System.Drawing.Color.Blue
        Me._pctItem_4.Controls.Add(Me._lblItem_4)
        Me._pctItem_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._pctItem_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pctItem.SetIndex(Me._pctItem_4, CType(4, Short))
        resources.ApplyResources(Me._pctItem_4, "_pctItem_4")
        Me._pctItem_4.Name = "_pctItem_4"
        Me._pctItem_4.TabStop = True
        '
        '_lblItem_4
        '
        resources.ApplyResources(Me._lblItem_4, "_lblItem_4")
        Me._lblItem_4.BackColor = System.Drawing.Color.Transparent
        Me._lblItem_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblItem_4.ForeColor = System.Drawing.Color.White
        Me.lblItem.SetIndex(Me._lblItem_4, CType(4, Short))
        Me._lblItem_4.Name = "_lblItem_4"
        '
        '_pctItem_5
        '
        Me._pctItem_5.AllowDrop = True
        Me._pctItem_5.BackColor = System.Drawing.Color.Blue
        Me._pctItem_5.Controls.Add(Me._lblItem_5)
        Me._pctItem_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._pctItem_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pctItem.SetIndex(Me._pctItem_5, CType(5, Short))
        resources.ApplyResources(Me._pctItem_5, "_pctItem_5")
        Me._pctItem_5.Name = "_pctItem_5"
        Me._pctItem_5.TabStop = True
        '
        '_lblItem_5
        '
        resources.ApplyResources(Me._lblItem_5, "_lblItem_5")
        Me._lblItem_5.BackColor = System.Drawing.Color.Transparent
        Me._lblItem_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblItem_5.ForeColor = System.Drawing.Color.White
        Me.lblItem.SetIndex(Me._lblItem_5, CType(5, Short))
        Me._lblItem_5.Name = "_lblItem_5"
        '
        'pctSel
        '
        Me.pctSel.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.pctSel.Controls.Add(Me.lblSel)
        Me.pctSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctSel.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.pctSel, "pctSel")
        Me.pctSel.Name = "pctSel"
        Me.pctSel.TabStop = True
        '
        'lblSel
        '
        Me.lblSel.BackColor = System.Drawing.Color.Transparent
        Me.lblSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSel.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblSel, "lblSel")
        Me.lblSel.Name = "lblSel"
        '
        'lblDisplay
        '
        resources.ApplyResources(Me.lblDisplay, "lblDisplay")
        Me.lblDisplay.BackColor = System.Drawing.Color.Transparent
        Me.lblDisplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplay.Name = "lblDisplay"
        '
        '_imgItem_0
        '
        Me._imgItem_0.BackColor = System.Drawing.Color.Transparent
        Me._imgItem_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgItem.SetIndex(Me._imgItem_0, CType(0, Short))
        resources.ApplyResources(Me._imgItem_0, "_imgItem_0")
        Me._imgItem_0.Name = "_imgItem_0"
        Me._imgItem_0.TabStop = False
        '
        '_imgItem_1
        '
        Me._imgItem_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgItem.SetIndex(Me._imgItem_1, CType(1, Short))
        resources.ApplyResources(Me._imgItem_1, "_imgItem_1")
        Me._imgItem_1.Name = "_imgItem_1"
        Me._imgItem_1.TabStop = False
        '
        '_imgItem_2
        '
        Me._imgItem_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgItem.SetIndex(Me._imgItem_2, CType(2, Short))
        resources.ApplyResources(Me._imgItem_2, "_imgItem_2")
        Me._imgItem_2.Name = "_imgItem_2"
        Me._imgItem_2.TabStop = False
        '
        '_imgItem_3
        '
        Me._imgItem_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgItem.SetIndex(Me._imgItem_3, CType(3, Short))
        resources.ApplyResources(Me._imgItem_3, "_imgItem_3")
        Me._imgItem_3.Name = "_imgItem_3"
        Me._imgItem_3.TabStop = False
        '
        '_imgItem_4
        '
        Me._imgItem_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgItem.SetIndex(Me._imgItem_4, CType(4, Short))
        resources.ApplyResources(Me._imgItem_4, "_imgItem_4")
        Me._imgItem_4.Name = "_imgItem_4"
        Me._imgItem_4.TabStop = False
        '
        '_imgItem_5
        '
        Me._imgItem_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgItem.SetIndex(Me._imgItem_5, CType(5, Short))
        resources.ApplyResources(Me._imgItem_5, "_imgItem_5")
        Me._imgItem_5.Name = "_imgItem_5"
        Me._imgItem_5.TabStop = False
        '
        'shpSel
        '
        Me.shpSel.BackColor = System.Drawing.Color.Red
        Me.shpSel.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.shpSel, "shpSel")
        Me.shpSel.Name = "shpSel"
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Shape1, "Shape1")
        Me.Shape1.Name = "Shape1"
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.Picture3.Controls.Add(Me.TableLayoutPanel4)
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Picture3, "Picture3")
        Me.Picture3.Name = "Picture3"
        Me.Picture3.TabStop = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackgroundImage = My.Resources.Resources.banner
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblDescriStep, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPag, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Line7, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblDescriStep
        '
        resources.ApplyResources(Me.lblDescriStep, "lblDescriStep")
        Me.lblDescriStep.BackColor = System.Drawing.Color.Transparent
        Me.lblDescriStep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescriStep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDescriStep.Name = "lblDescriStep"
        '
        'lblPag
        '
        resources.ApplyResources(Me.lblPag, "lblPag")
        Me.lblPag.BackColor = System.Drawing.Color.Transparent
        Me.lblPag.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPag.Name = "lblPag"
        '
        'Line7
        '
        Me.Line7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TableLayoutPanel4.SetColumnSpan(Me.Line7, 3)
        resources.ApplyResources(Me.Line7, "Line7")
        Me.Line7.Name = "Line7"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        '_fraStep_3
        '
        Me._fraStep_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._fraStep_3.Controls.Add(Me.TableLayoutPanel5)
        Me._fraStep_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._fraStep_3, "_fraStep_3")
        Me._fraStep_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStep.SetIndex(Me._fraStep_3, CType(3, Short))
        Me._fraStep_3.Name = "_fraStep_3"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.PRPConfSYS, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me._imgStep_3, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label13, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me._lblStep_2, 2, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'PRPConfSYS
        '
        Me.PRPConfSYS.DataSource = Me.MyPropertyBindingSource
        resources.ApplyResources(Me.PRPConfSYS, "PRPConfSYS")
        '
        '
        '
        Me.PRPConfSYS.EmbeddedNavigator.Name = "PRPConfSysNav"
        Me.PRPConfSYS.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.PRPConfSYS.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PRPConfSYS.MainView = Me.GridViewPRPSys
        Me.PRPConfSYS.Name = "PRPConfSYS"
        Me.PRPConfSYS.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemButtonEdit1, Me.RepositoryItemSpinEdit1, Me.RepositoryItemTimeEdit1, Me.RepositoryItemComboBox1, Me.RepositoryItemImageComboBox1, Me.RepositoryItemMRUEdit1, Me.RepositoryItemCheckEdit1, Me.RepositoryItemPictureEdit2, Me.RepositoryItemMemoEdit1, Me.RepositoryItemRadioGroup1, Me.RepositoryItemHyperLinkEdit1, Me.RepositoryItemPopupContainerEdit1, Me.RepositoryItemImageEdit1, Me.RepositoryItemMemoExEdit1, Me.RepositoryItemProgressBar1, Me.RepositoryItemDateEdit1, Me.RepositoryItemCalcEdit1, Me.RepositoryItemColorEdit1, Me.RepositoryItemLookUpEdit1, Me.RepositoryItemTrackBar2})
        Me.PRPConfSYS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPRPSys})
        '
        'MyPropertyBindingSource
        '
        Me.MyPropertyBindingSource.DataSource = GetType(MyProperty)
        '
        'GridViewPRPSys
        '
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridViewPRPSys.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPRPSys.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewPRPSys.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewPRPSys.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPRPSys.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPRPSys.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupFooter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewPRPSys.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.GroupFooter.Options.UseFont = True
        Me.GridViewPRPSys.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupRow.BackColor2 = System.Drawing.Color.White
        Me.GridViewPRPSys.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPRPSys.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewPRPSys.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewPRPSys.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.GroupRow.Options.UseTextOptions = True
        Me.GridViewPRPSys.Appearance.GroupRow.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridViewPRPSys.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPRPSys.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPRPSys.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPRPSys.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPRPSys.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewPRPSys.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPRPSys.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewPRPSys.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewPRPSys.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewPRPSys.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewPRPSys.Appearance.HorzLine.Options.UseBackColor = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
