Partial Class frmWizard
    Inherits System.Windows.Forms.Form

    Public WithEvents PRPItem As DevExpress.XtraGrid.GridControl
    Public WithEvents gridViewPRPITEM As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents repositoryItemPictureEdit As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents ItemAvailableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colClassItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIDItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEnumItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTypeItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colImm_displayItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colColLabel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colImageItemBIN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents cmdInfo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolPage As System.Windows.Forms.ToolStrip
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblHelpTop As System.Windows.Forms.Label
    Public WithEvents lblHelpPage As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents MyPropertiesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MyPropertyBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents PRPProp As DevExpress.XtraGrid.GridControl
    Private WithEvents gridViewProp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCategory As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colValue As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents repositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents repositoryItemButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Private WithEvents repositoryItemSpinEdit As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Private WithEvents repositoryItemTimeEdit As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Private WithEvents repositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents repositoryItemImageComboBox As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents repositoryItemMRUEdit As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Private WithEvents repositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private WithEvents repositoryItemMemoEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Private WithEvents repositoryItemRadioGroup As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Private WithEvents repositoryItemHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Private WithEvents repositoryItemPopupContainerEdit As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Private WithEvents repositoryItemImageEdit As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Private WithEvents repositoryItemMemoExEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Private WithEvents repositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Private WithEvents repositoryItemDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private WithEvents repositoryItemCalcEdit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Private WithEvents repositoryItemColorEdit As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Private WithEvents repositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private WithEvents repositoryItemTrackBar1 As DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
    Friend WithEvents colOrdine As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVisible As DevExpress.XtraGrid.Columns.GridColumn


    Friend WithEvents colCatOrdine As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents toolDisplay As System.Windows.Forms.ToolStrip
    Friend WithEvents toolDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolcmbSkin As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAddzonat As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAddsorgente As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAddampl As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDeleteItem As System.Windows.Forms.ToolStripButton
    Private WithEvents PRPConfSYS As DevExpress.XtraGrid.GridControl
End Class
