Partial Class frmWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedures are required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        Me.GridViewPRPSys.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCategorySYS, Me.colTextSYS, Me.colValueSYS, Me.colOrdineSYS, Me.colVisibleSYS, Me.colCatOrdineSYS})
        Me.GridViewPRPSys.GridControl = Me.PRPConfSYS
        Me.GridViewPRPSys.GroupRowHeight = 22
        Me.GridViewPRPSys.Name = "GridViewPRPSys"
        Me.GridViewPRPSys.OptionsCustomization.AllowFilter = False
        Me.GridViewPRPSys.OptionsCustomization.AllowGroup = False
        Me.GridViewPRPSys.OptionsCustomization.AllowSort = False
        Me.GridViewPRPSys.OptionsView.ShowGroupPanel = False
        Me.GridViewPRPSys.PreviewFieldName = "Help"
        Me.GridViewPRPSys.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colOrdineSYS, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colCategorySYS
        '
        resources.ApplyResources(Me.colCategorySYS, "colCategorySYS")
        Me.colCategorySYS.FieldName = "Category"
        Me.colCategorySYS.Name = "colCategorySYS"
        '
        'colTextSYS
        '
        resources.ApplyResources(Me.colTextSYS, "colTextSYS")
        Me.colTextSYS.FieldName = "Text"
        Me.colTextSYS.Name = "colTextSYS"
        Me.colTextSYS.OptionsColumn.AllowEdit = False
        '
        'colValueSYS
        '
        resources.ApplyResources(Me.colValueSYS, "colValueSYS")
        Me.colValueSYS.FieldName = "Value"
        Me.colValueSYS.Name = "colValueSYS"
        '
        'colOrdineSYS
        '
        resources.ApplyResources(Me.colOrdineSYS, "colOrdineSYS")
        Me.colOrdineSYS.FieldName = "Ordine"
        Me.colOrdineSYS.Name = "colOrdineSYS"
        '
        'colVisibleSYS
        '
        resources.ApplyResources(Me.colVisibleSYS, "colVisibleSYS")
        Me.colVisibleSYS.FieldName = "Visible"
        Me.colVisibleSYS.Name = "colVisibleSYS"
        '
        'colCatOrdineSYS
        '
        resources.ApplyResources(Me.colCatOrdineSYS, "colCatOrdineSYS")
        Me.colCatOrdineSYS.FieldName = "CatOrdine"
        Me.colCatOrdineSYS.GroupIndex = 0
        Me.colCatOrdineSYS.Name = "colCatOrdineSYS"
        '
        'RepositoryItemTextEdit1 ... RepositoryItemTrackBar2
        '
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        Me.RepositoryItemTimeEdit1.Name = "RepositoryItemTimeEdit1"
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        Me.RepositoryItemMRUEdit1.Name = "RepositoryItemMRUEdit1"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemPictureEdit2.Name = "RepositoryItemPictureEdit2"
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        Me.RepositoryItemRadioGroup1.Name = "RepositoryItemRadioGroup1"
        Me.RepositoryItemHyperLinkEdit1.Name = "RepositoryItemHyperLinkEdit1"
        Me.RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
        Me.RepositoryItemImageEdit1.Name = "RepositoryItemImageEdit1"
        Me.RepositoryItemMemoExEdit1.Name = "RepositoryItemMemoExEdit1"
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        Me.RepositoryItemColorEdit1.Name = "RepositoryItemColorEdit1"
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemTrackBar2.Name = "RepositoryItemTrackBar2"
        '
        '_imgStep_3
        '
        Me._imgStep_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgStep.SetIndex(Me._imgStep_3, CType(3, Short))
        resources.ApplyResources(Me._imgStep_3, "_imgStep_3")
        Me._imgStep_3.Name = "_imgStep_3"
        Me._imgStep_3.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Name = "Label13"
        '
        '_lblStep_2
        '
        resources.ApplyResources(Me._lblStep_2, "_lblStep_2")
        Me.lblStep.SetIndex(Me._lblStep_2, CType(2, Short))
        Me._lblStep_2.Name = "_lblStep_2"
        '
        'picNav
        '
        Me.picNav.Controls.Add(Me.TableLayoutPanel2)
        Me.picNav.Controls.Add(Me.cmbBinFile)
        Me.picNav.Controls.Add(Me.Command1)
        Me.picNav.Controls.Add(Me.lblDebug)
        Me.picNav.Controls.Add(Me._Line1_1)
        Me.picNav.Controls.Add(Me._Line1_0)
        resources.ApplyResources(Me.picNav, "picNav")
        Me.picNav.Name = "picNav"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.cmdInfo, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Command3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdSavePRJ, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me._cmdNav_1, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me._cmdNav_2, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me._cmdNav_3, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me._cmdNav_4, 7, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'cmdInfo
        '
        resources.ApplyResources(Me.cmdInfo, "cmdInfo")
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.UseVisualStyleBackColor = False
        '
        'Command3
        '
        resources.ApplyResources(Me.Command3, "Command3")
        Me.Command3.Name = "Command3"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'cmdSavePRJ
        '
        resources.ApplyResources(Me.cmdSavePRJ, "cmdSavePRJ")
        Me.cmdSavePRJ.Image = My.Resources.Resources.save
        Me.cmdSavePRJ.Name = "cmdSavePRJ"
        Me.cmdSavePRJ.Tag = "145"
        Me.cmdSavePRJ.UseVisualStyleBackColor = False
        '
        '_cmdNav_1 ... _cmdNav_4
        '
        resources.ApplyResources(Me._cmdNav_1, "_cmdNav_1")
        Me.cmdNav.SetIndex(Me._cmdNav_1, CType(1, Short))
        Me._cmdNav_1.Name = "_cmdNav_1"
        Me._cmdNav_1.UseVisualStyleBackColor = False
        resources.ApplyResources(Me._cmdNav_2, "_cmdNav_2")
        Me.cmdNav.SetIndex(Me._cmdNav_2, CType(2, Short))
        Me._cmdNav_2.Name = "_cmdNav_2"
        Me._cmdNav_2.Tag = "142"
        Me._cmdNav_2.UseVisualStyleBackColor = False
        resources.ApplyResources(Me._cmdNav_3, "_cmdNav_3")
        Me.cmdNav.SetIndex(Me._cmdNav_3, CType(3, Short))
        Me._cmdNav_3.Name = "_cmdNav_3"
        Me._cmdNav_3.UseVisualStyleBackColor = False
        resources.ApplyResources(Me._cmdNav_4, "_cmdNav_4")
        Me.cmdNav.SetIndex(Me._cmdNav_4, CType(4, Short))
        Me._cmdNav_4.Name = "_cmdNav_4"
        Me._cmdNav_4.UseVisualStyleBackColor = False
        '
        'cmbBinFile, Command1, lblDebug
        '
        Me.cmbBinFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbBinFile, "cmbBinFile")
        Me.cmbBinFile.Name = "cmbBinFile"
        resources.ApplyResources(Me.Command1, "Command1")
        Me.Command1.Name = "Command1"
        resources.ApplyResources(Me.lblDebug, "lblDebug")
        Me.lblDebug.Name = "lblDebug"
        '
        '_Line1_1, _Line1_0
        '
        Me._Line1_1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Line1.SetIndex(Me._Line1_1, CType(1, Short))
        resources.ApplyResources(Me._Line1_1, "_Line1_1")
        Me._Line1_1.Name = "_Line1_1"
        Me._Line1_0.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Line1.SetIndex(Me._Line1_0, CType(0, Short))
        resources.ApplyResources(Me._Line1_0, "_Line1_0")
        Me._Line1_0.Name = "_Line1_0"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        '_fraStep_2
        '
        Me._fraStep_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._fraStep_2.Controls.Add(Me.Picture1)
        Me._fraStep_2.Controls.Add(Me.Picture2)
        Me._fraStep_2.Controls.Add(Me.Label6)
        Me._fraStep_2.Controls.Add(Me.Label7)
        Me._fraStep_2.Controls.Add(Me._imgStep_2)
        Me._fraStep_2.Controls.Add(Me._lblStep_7)
        resources.ApplyResources(Me._fraStep_2, "_fraStep_2")
        Me.fraStep.SetIndex(Me._fraStep_2, CType(2, Short))
        Me._fraStep_2.Name = "_fraStep_2"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Controls.Add(Me._pctItemMSG_0)
        Me.Picture1.Controls.Add(Me._pctItemMSG_1)
        Me.Picture1.Controls.Add(Me._pctItemMSG_2)
        Me.Picture1.Controls.Add(Me._pctItemMSG_3)
        Me.Picture1.Controls.Add(Me._pctItemMSG_4)
        Me.Picture1.Controls.Add(Me._pctItemMSG_5)
        resources.ApplyResources(Me.Picture1, "Picture1")
        Me.Picture1.Name = "Picture1"
        '
        '_pctItemMSG_0 ... _pctItemMSG_5 with _lblItemMSG_0 ... _lblItemMSG_5
        '
        Me._pctItemMSG_0.Controls.Add(Me._lblItemMSG_0)
        Me.pctItemMSG.SetIndex(Me._pctItemMSG_0, CType(0, Short))
        resources.ApplyResources(Me._pctItemMSG_0, "_pctItemMSG_0")
        Me._pctItemMSG_0.Name = "_pctItemMSG_0"
        Me.lblItemMSG.SetIndex(Me._lblItemMSG_0, CType(0, Short))
        resources.ApplyResources(Me._lblItemMSG_0, "_lblItemMSG_0")
        Me._lblItemMSG_0.Name = "_lblItemMSG_0"
        Me._pctItemMSG_1.Controls.Add(Me._lblItemMSG_1)
        Me.pctItemMSG.SetIndex(Me._pctItemMSG_1, CType(1, Short))
        resources.ApplyResources(Me._pctItemMSG_1, "_pctItemMSG_1")
        Me._pctItemMSG_1.Name = "_pctItemMSG_1"
        Me.lblItemMSG.SetIndex(Me._lblItemMSG_1, CType(1, Short))
        resources.ApplyResources(Me._lblItemMSG_1, "_lblItemMSG_1")
        Me._lblItemMSG_1.Name = "_lblItemMSG_1"
        Me._pctItemMSG_2.Controls.Add(Me._lblItemMSG_2)
        Me.pctItemMSG.SetIndex(Me._pctItemMSG_2, CType(2, Short))
        resources.ApplyResources(Me._pctItemMSG_2, "_pctItemMSG_2")
        Me._pctItemMSG_2.Name = "_pctItemMSG_2"
        Me.lblItemMSG.SetIndex(Me._lblItemMSG_2, CType(2, Short))
        resources.ApplyResources(Me._lblItemMSG_2, "_lblItemMSG_2")
        Me._lblItemMSG_2.Name = "_lblItemMSG_2"
        Me._pctItemMSG_3.Controls.Add(Me._lblItemMSG_3)
        Me.pctItemMSG.SetIndex(Me._pctItemMSG_3, CType(3, Short))
        resources.ApplyResources(Me._pctItemMSG_3, "_pctItemMSG_3")
        Me._pctItemMSG_3.Name = "_pctItemMSG_3"
        Me.lblItemMSG.SetIndex(Me._lblItemMSG_3, CType(3, Short))
        resources.ApplyResources(Me._lblItemMSG_3, "_lblItemMSG_3")
        Me._lblItemMSG_3.Name = "_lblItemMSG_3"
        Me._pctItemMSG_4.Controls.Add(Me._lblItemMSG_4)
        Me.pctItemMSG.SetIndex(Me._pctItemMSG_4, CType(4, Short))
        resources.ApplyResources(Me._pctItemMSG_4, "_pctItemMSG_4")
        Me._pctItemMSG_4.Name = "_pctItemMSG_4"
        Me.lblItemMSG.SetIndex(Me._lblItemMSG_4, CType(4, Short))
        resources.ApplyResources(Me._lblItemMSG_4, "_lblItemMSG_4")
        Me._lblItemMSG_4.Name = "_lblItemMSG_4"
        Me._pctItemMSG_5.Controls.Add(Me._lblItemMSG_5)
        Me.pctItemMSG.SetIndex(Me._pctItemMSG_5, CType(5, Short))
        resources.ApplyResources(Me._pctItemMSG_5, "_pctItemMSG_5")
        Me._pctItemMSG_5.Name = "_pctItemMSG_5"
        Me.lblItemMSG.SetIndex(Me._lblItemMSG_5, CType(5, Short))
        resources.ApplyResources(Me._lblItemMSG_5, "_lblItemMSG_5")
        Me._lblItemMSG_5.Name = "_lblItemMSG_5"
        '
        'Picture2, Label5, Label6, Label7
        '
        Me.Picture2.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Picture2, "Picture2")
        Me.Picture2.Name = "Picture2"
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        '_imgStep_2
        '
        Me._imgStep_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgStep.SetIndex(Me._imgStep_2, CType(2, Short))
        resources.ApplyResources(Me._imgStep_2, "_imgStep_2")
        Me._imgStep_2.Name = "_imgStep_2"
        Me._imgStep_2.TabStop = False
        '
        '_lblStep_7
        '
        resources.ApplyResources(Me._lblStep_7, "_lblStep_7")
        Me.lblStep.SetIndex(Me._lblStep_7, CType(7, Short))
        Me._lblStep_7.Name = "_lblStep_7"
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        '
        '_fraStep_1
        '
        Me._fraStep_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._fraStep_1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me._fraStep_1, "_fraStep_1")
        Me.fraStep.SetIndex(Me._fraStep_1, CType(1, Short))
        Me._fraStep_1.Name = "_fraStep_1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me._lblStep_1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PRPItem, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHelpTop, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHelp, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.toolDisplay, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pctDisplay, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHelpPage, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolPage, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PRPProp, 2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.PRPProp, 3)
        '
        'Label8, Label2, lblHelpTop, lblHelpPage
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Name = "Label8"
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Name = "Label2"
        resources.ApplyResources(Me.lblHelpTop, "lblHelpTop")
        Me.lblHelpTop.Name = "lblHelpTop"
        resources.ApplyResources(Me.lblHelpPage, "lblHelpPage")
        Me.lblHelpPage.Name = "lblHelpPage"
        '
        'PRPItem
        '
        Me.PRPItem.DataSource = Me.ItemAvailableBindingSource
        resources.ApplyResources(Me.PRPItem, "PRPItem")
        Me.PRPItem.MainView = Me.gridViewPRPITEM
        Me.PRPItem.Name = "PRPItem"
        Me.PRPItem.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repositoryItemPictureEdit})
        Me.PRPItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewPRPITEM})
        '
        'ItemAvailableBindingSource
        '
        Me.ItemAvailableBindingSource.DataSource = GetType(ItemAvailable)
        '
        'gridViewPRPITEM
        '
        Me.gridViewPRPITEM.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClassItem, Me.colIDItem, Me.colEnumItem, Me.colTypeItem, Me.colImm_displayItem, Me.colColLabel, Me.colImageItemBIN})
        Me.gridViewPRPITEM.GridControl = Me.PRPItem
        Me.gridViewPRPITEM.Name = "gridViewPRPITEM"
        Me.gridViewPRPITEM.OptionsBehavior.Editable = False
        Me.gridViewPRPITEM.OptionsView.ShowGroupPanel = False
        Me.gridViewPRPITEM.RowHeight = 34
        '
        'colClassItem, colIDItem, colEnumItem, colTypeItem, colImm_displayItem, colColLabel, colImageItemBIN
        '
        resources.ApplyResources(Me.colClassItem, "colClassItem")
        Me.colClassItem.FieldName = "ClassItem"
        Me.colClassItem.Name = "colClassItem"
        resources.ApplyResources(Me.colIDItem, "colIDItem")
        Me.colIDItem.FieldName = "IDItem"
        Me.colIDItem.Name = "colIDItem"
        resources.ApplyResources(Me.colEnumItem, "colEnumItem")
        Me.colEnumItem.FieldName = "EnumItem"
        Me.colEnumItem.Name = "colEnumItem"
        resources.ApplyResources(Me.colTypeItem, "colTypeItem")
        Me.colTypeItem.FieldName = "TypeItem"
        Me.colTypeItem.Name = "colTypeItem"
        resources.ApplyResources(Me.colImm_displayItem, "colImm_displayItem")
        Me.colImm_displayItem.ColumnEdit = Me.repositoryItemPictureEdit
        Me.colImm_displayItem.FieldName = "ImageMenuBIN"
        Me.colImm_displayItem.Name = "colImm_displayItem"
        resources.ApplyResources(Me.colColLabel, "colColLabel")
        Me.colColLabel.FieldName = "ColLabel"
        Me.colColLabel.Name = "colColLabel"
        resources.ApplyResources(Me.colImageItemBIN, "colImageItemBIN")
        Me.colImageItemBIN.FieldName = "ImageItem"
        Me.colImageItemBIN.Name = "colImageItemBIN"
        '
        'repositoryItemPictureEdit
        '
        Me.repositoryItemPictureEdit.Name = "repositoryItemPictureEdit"
        '
        'ToolPage
        '
        resources.ApplyResources(Me.ToolPage, "ToolPage")
        Me.ToolPage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolPage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.ToolPage.Name = "ToolPage"
        Me.ToolPage.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'PRPProp
        '
        Me.PRPProp.DataSource = Me.MyPropertiesBindingSource
        resources.ApplyResources(Me.PRPProp, "PRPProp")
        Me.PRPProp.MainView = Me.gridViewProp
        Me.PRPProp.Name = "PRPProp"
        Me.PRPProp.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repositoryItemTextEdit, Me.repositoryItemButtonEdit, Me.repositoryItemSpinEdit, Me.repositoryItemTimeEdit, Me.repositoryItemComboBox, Me.repositoryItemImageComboBox, Me.repositoryItemMRUEdit, Me.repositoryItemCheckEdit, Me.RepositoryItemPictureEdit1, Me.repositoryItemMemoEdit, Me.repositoryItemRadioGroup, Me.repositoryItemHyperLinkEdit, Me.repositoryItemPopupContainerEdit, Me.repositoryItemImageEdit, Me.repositoryItemMemoExEdit, Me.repositoryItemProgressBar, Me.repositoryItemDateEdit, Me.repositoryItemCalcEdit, Me.repositoryItemColorEdit, Me.repositoryItemLookUpEdit, Me.repositoryItemTrackBar1})
        Me.PRPProp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewProp})
        '
        'gridViewProp
        '
        Me.gridViewProp.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCategory, Me.colText, Me.colValue, Me.colVisible, Me.colCatOrdine, Me.colOrdine, Me.colInError})
        Me.gridViewProp.GridControl = Me.PRPProp
        Me.gridViewProp.GroupRowHeight = 22
        Me.gridViewProp.Name = "gridViewProp"
        Me.gridViewProp.OptionsCustomization.AllowFilter = False
        Me.gridViewProp.OptionsCustomization.AllowGroup = False
        Me.gridViewProp.OptionsCustomization.AllowSort = False
        Me.gridViewProp.OptionsView.ShowGroupPanel = False
        Me.gridViewProp.PreviewFieldName = "Help"
        Me.gridViewProp.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colOrdine, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colCategory, colText, colValue, colVisible, colCatOrdine
        '
        resources.ApplyResources(Me.colCategory, "colCategory")
        Me.colCategory.FieldName = "Category"
        Me.colCategory.Name = "colCategory"
        resources.ApplyResources(Me.colText, "colText")
        Me.colText.FieldName = "Text"
        Me.colText.Name = "colText"
        Me.colText.OptionsColumn.AllowEdit = False
        resources.ApplyResources(Me.colValue, "colValue")
        Me.colValue.FieldName = "Value"
        Me.colValue.Name = "colValue"
        resources.ApplyResources(Me.colVisible, "colVisible")
        Me.colVisible.FieldName = "Visible"
        Me.colVisible.Name = "colVisible"
        resources.ApplyResources(Me.colCatOrdine, "colCatOrdine")
        Me.colCatOrdine.FieldName = "CatOrdine"
        Me.colCatOrdine.GroupIndex = 0
        Me.colCatOrdine.Name = "colCatOrdine"
        '
        'repositoryItemTextEdit ... repositoryItemRadioGroup
        '
        Me.repositoryItemTextEdit.Name = "repositoryItemTextEdit"
        Me.repositoryItemButtonEdit.Name = "repositoryItemButtonEdit"
        Me.repositoryItemSpinEdit.Name = "repositoryItemSpinEdit"
        Me.repositoryItemTimeEdit.Name = "repositoryItemTimeEdit"
        Me.repositoryItemComboBox.Name = "repositoryItemComboBox"
        Me.repositoryItemImageComboBox.Name = "repositoryItemImageComboBox"
        Me.repositoryItemMRUEdit.Name = "repositoryItemMRUEdit"
        Me.repositoryItemCheckEdit.Name = "repositoryItemCheckEdit"
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        Me.repositoryItemMemoEdit.Name = "repositoryItemMemoEdit"
        Me.repositoryItemRadioGroup.Name = "repositoryItemRadioGroup"
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        '
        'RepositoryItemImageComboBox2 ... RepositoryItemTrackBar3
        '
        Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        Me.RepositoryItemImageComboBox2.Name = "RepositoryItemImageComboBox2"
        Me.RepositoryItemMRUEdit2.Name = "RepositoryItemMRUEdit2"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemPictureEdit3.Name = "RepositoryItemPictureEdit3"
        Me.RepositoryItemMemoEdit2.Name = "RepositoryItemMemoEdit2"
        Me.RepositoryItemRadioGroup2.Name = "RepositoryItemRadioGroup2"
        Me.RepositoryItemHyperLinkEdit2.Name = "RepositoryItemHyperLinkEdit2"
        Me.RepositoryItemPopupContainerEdit2.Name = "RepositoryItemPopupContainerEdit2"
        Me.RepositoryItemImageEdit2.Name = "RepositoryItemImageEdit2"
        Me.RepositoryItemMemoExEdit2.Name = "RepositoryItemMemoExEdit2"
        Me.RepositoryItemProgressBar2.Name = "RepositoryItemProgressBar2"
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        Me.RepositoryItemColorEdit2.Name = "RepositoryItemColorEdit2"
        Me.RepositoryItemLookUpEdit2.Name = "RepositoryItemLookUpEdit2"
        Me.RepositoryItemTrackBar3.Name = "RepositoryItemTrackBar3"
        '
        '_fraStep_6
        '
        Me._fraStep_6.Controls.Add(Me.TableLayoutPanel8)
        Me.fraStep.SetIndex(Me._fraStep_6, CType(6, Short))
        resources.ApplyResources(Me._fraStep_6, "_fraStep_6")
        Me._fraStep_6.Name = "_fraStep_6"
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.grdRingsTot, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdBackRing, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdSaveRingsTot, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label15, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.cmbCOMRings, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.cmdSendRings, 1, 4)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.SetRowSpan(Me.grdRingsTot, 6)
        '
        'grdRingsTot
        '
        resources.ApplyResources(Me.grdRingsTot, "grdRingsTot")
        Me.grdRingsTot.MainView = Me.grdViewRingsTot
        Me.grdRingsTot.Name = "grdRingsTot"
        Me.grdRingsTot.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit3, Me.RepositoryItemButtonEdit3, Me.RepositoryItemSpinEdit3, Me.RepositoryItemTimeEdit3, Me.RepositoryItemComboBox3, Me.RepositoryItemImageComboBox3, Me.RepositoryItemMRUEdit3, Me.RepositoryItemCheckEdit3, Me.RepositoryItemPictureEdit4, Me.RepositoryItemMemoEdit3, Me.RepositoryItemRadioGroup3, Me.RepositoryItemHyperLinkEdit3, Me.RepositoryItemPopupContainerEdit3, Me.RepositoryItemImageEdit3, Me.RepositoryItemMemoExEdit3, Me.RepositoryItemProgressBar3, Me.RepositoryItemDateEdit3, Me.RepositoryItemCalcEdit3, Me.RepositoryItemColorEdit3, Me.RepositoryItemLookUpEdit3, Me.RepositoryItemTrackBar4})
        Me.grdRingsTot.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdViewRingsTot})
        '
        'grdViewRingsTot
        '
        Me.grdViewRingsTot.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colNumberTot, Me.colDescriptionTot, Me.colRingEventTot, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6})
        Me.grdViewRingsTot.GridControl = Me.grdRingsTot
        Me.grdViewRingsTot.Name = "grdViewRingsTot"
        Me.grdViewRingsTot.OptionsBehavior.Editable = False
        Me.grdViewRingsTot.OptionsView.ShowGroupPanel = False
        Me.grdViewRingsTot.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colNumberTot, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colNumberTot, colDescriptionTot, colRingEventTot, GridColumn4, GridColumn5, GridColumn6
        '
        resources.ApplyResources(Me.colNumberTot, "colNumberTot")
        Me.colNumberTot.FieldName = "Number"
        Me.colNumberTot.Name = "colNumberTot"
        resources.ApplyResources(Me.colDescriptionTot, "colDescriptionTot")
        Me.colDescriptionTot.FieldName = "Description"
        Me.colDescriptionTot.Name = "colDescriptionTot"
        resources.ApplyResources(Me.colRingEventTot, "colRingEventTot")
        Me.colRingEventTot.FieldName = "RingEvent"
        Me.colRingEventTot.Name = "colRingEventTot"
        resources.ApplyResources(Me.GridColumn4, "GridColumn4")
        Me.GridColumn4.FieldName = "FileName"
        Me.GridColumn4.Name = "GridColumn4"
        resources.ApplyResources(Me.GridColumn5, "GridColumn5")
        Me.GridColumn5.FieldName = "CLSID"
        Me.GridColumn5.Name = "GridColumn5"
        resources.ApplyResources(Me.GridColumn6, "GridColumn6")
        Me.GridColumn6.Name = "GridColumn6"
        '
        'RepositoryItemTextEdit3 ... RepositoryItemTrackBar4
        '
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        Me.RepositoryItemSpinEdit3.Name = "RepositoryItemSpinEdit3"
        Me.RepositoryItemTimeEdit3.Name = "RepositoryItemTimeEdit3"
        Me.RepositoryItemComboBox3.Name = "RepositoryItemComboBox3"
        Me.RepositoryItemImageComboBox3.Name = "RepositoryItemImageComboBox3"
        Me.RepositoryItemMRUEdit3.Name = "RepositoryItemMRUEdit3"
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        Me.RepositoryItemPictureEdit4.Name = "RepositoryItemPictureEdit4"
        Me.RepositoryItemMemoEdit3.Name = "RepositoryItemMemoEdit3"
        Me.RepositoryItemRadioGroup3.Name = "RepositoryItemRadioGroup3"
        Me.RepositoryItemHyperLinkEdit3.Name = "RepositoryItemHyperLinkEdit3"
        Me.RepositoryItemPopupContainerEdit3.Name = "RepositoryItemPopupContainerEdit3"
        Me.RepositoryItemImageEdit3.Name = "RepositoryItemImageEdit3"
        Me.RepositoryItemMemoExEdit3.Name = "RepositoryItemMemoExEdit3"
        Me.RepositoryItemProgressBar3.Name = "RepositoryItemProgressBar3"
        Me.RepositoryItemDateEdit3.Name = "RepositoryItemDateEdit3"
        Me.RepositoryItemCalcEdit3.Name = "RepositoryItemCalcEdit3"
        Me.RepositoryItemColorEdit3.Name = "RepositoryItemColorEdit3"
        Me.RepositoryItemLookUpEdit3.Name = "RepositoryItemLookUpEdit3"
        Me.RepositoryItemTrackBar4.Name = "RepositoryItemTrackBar4"
        '
        'cmdBackRing, cmdSaveRingsTot, Label15, cmbCOMRings, cmdSendRings
        '
        resources.ApplyResources(Me.cmdBackRing, "cmdBackRing")
        Me.cmdBackRing.Name = "cmdBackRing"
        Me.cmdBackRing.Tag = "142"
        Me.cmdBackRing.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdSaveRingsTot, "cmdSaveRingsTot")
        Me.cmdSaveRingsTot.Image = My.Resources.Resources.save
        Me.cmdSaveRingsTot.Name = "cmdSaveRingsTot"
        Me.cmdSaveRingsTot.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        Me.Label15.Tag = "144"
        Me.cmbCOMRings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCOMRings, "cmbCOMRings")
        Me.cmbCOMRings.Name = "cmbCOMRings"
        resources.ApplyResources(Me.cmdSendRings, "cmdSendRings")
        Me.cmdSendRings.Image = My.Resources.Resources.invia_la_configurazione
        Me.cmdSendRings.Name = "cmdSendRings"
        Me.cmdSendRings.UseVisualStyleBackColor = True
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        '
        'tmrGoUPGRADE
        '
        Me.tmrGoUPGRADE.Interval = 500
        '
        'RingsBindingSource
        '
        Me.RingsBindingSource.DataSource = GetType(Ring)
        '
        'WaveExCtrl1
        '
        resources.ApplyResources(Me.WaveExCtrl1, "WaveExCtrl1")
        Me.WaveExCtrl1.Name = "WaveExCtrl1"
        '
        'frmWizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me._fraStep_0)
        Me.Controls.Add(Me._fraStep_1)
        Me.Controls.Add(Me._fraStep_2)
        Me.Controls.Add(Me._fraStep_3)
        Me.Controls.Add(Me._fraStep_4)
        Me.Controls.Add(Me._fraStep_5)
        Me.Controls.Add(Me._fraStep_6)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.picNav)
        Me.Controls.Add(Me.WaveExCtrl1)
        Me.Name = "frmWizard"
        Me.pctDisplay.ResumeLayout(False)
        Me._pctItem_0.ResumeLayout(False)
        Me._pctItem_1.ResumeLayout(False)
        Me._pctItem_2.ResumeLayout(False)
        Me._pctItem_3.ResumeLayout(False)
        Me._pctItem_4.ResumeLayout(False)
        Me._pctItem_5.ResumeLayout(False)
        Me.pctSel.ResumeLayout(False)
        Me.Picture3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me._fraStep_3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.PRPConfSYS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPRPSys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picNav.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me._fraStep_2.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        Me._fraStep_1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PRPItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewPRPITEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolPage.ResumeLayout(False)
        CType(Me.PRPProp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewProp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolDisplay.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me._fraStep_4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me._fraStep_0.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me._fraStep_5.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        CType(Me.grdRing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewRing, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraStep_6.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.grdRingsTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewRingsTot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
