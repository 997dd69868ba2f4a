Partial Class frmWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition
        StyleFormatCondition1 = New DevExpress.XtraGrid.StyleFormatCondition
        '
        'repositoryItemHyperLinkEdit
        '
        Me.repositoryItemHyperLinkEdit.Name = "repositoryItemHyperLinkEdit"
        '
        'repositoryItemPopupContainerEdit
        '
        resources.ApplyResources(Me.repositoryItemPopupContainerEdit, "repositoryItemPopupContainerEdit")
        Me.repositoryItemPopupContainerEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemPopupContainerEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemPopupContainerEdit.CloseOnOuterMouseClick = False
        Me.repositoryItemPopupContainerEdit.Name = "repositoryItemPopupContainerEdit"
        '
        'repositoryItemImageEdit
        '
        resources.ApplyResources(Me.repositoryItemImageEdit, "repositoryItemImageEdit")
        Me.repositoryItemImageEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemImageEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemImageEdit.Name = "repositoryItemImageEdit"
        Me.repositoryItemImageEdit.PopupStartSize = New System.Drawing.Size(250, 300)
        '
        'repositoryItemMemoExEdit
        '
        resources.ApplyResources(Me.repositoryItemMemoExEdit, "repositoryItemMemoExEdit")
        Me.repositoryItemMemoExEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemMemoExEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemMemoExEdit.Name = "repositoryItemMemoExEdit"
        Me.repositoryItemMemoExEdit.PopupStartSize = New System.Drawing.Size(250, 150)
        '
        'repositoryItemProgressBar
        '
        Me.repositoryItemProgressBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemProgressBar.Name = "repositoryItemProgressBar"
        '
        'repositoryItemDateEdit
        '
        resources.ApplyResources(Me.repositoryItemDateEdit, "repositoryItemDateEdit")
        Me.repositoryItemDateEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemDateEdit.Name = "repositoryItemDateEdit"
        '
        'repositoryItemCalcEdit
        '
        resources.ApplyResources(Me.repositoryItemCalcEdit, "repositoryItemCalcEdit")
        Me.repositoryItemCalcEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemCalcEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemCalcEdit.Name = "repositoryItemCalcEdit"
        '
        'repositoryItemColorEdit
        '
        resources.ApplyResources(Me.repositoryItemColorEdit, "repositoryItemColorEdit")
        Me.repositoryItemColorEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemColorEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemColorEdit.Name = "repositoryItemColorEdit"
        '
        'repositoryItemLookUpEdit
        '
        resources.ApplyResources(Me.repositoryItemLookUpEdit, "repositoryItemLookUpEdit")
        Me.repositoryItemLookUpEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemLookUpEdit.DisplayMember = "clnName"
        Me.repositoryItemLookUpEdit.Name = "repositoryItemLookUpEdit"
        Me.repositoryItemLookUpEdit.PopupWidth = 290
        Me.repositoryItemLookUpEdit.ValueMember = "clnId"
        '
        'repositoryItemTrackBar1
        '
        Me.repositoryItemTrackBar1.Name = "repositoryItemTrackBar1"
        '
        'toolDisplay
        '
        resources.ApplyResources(Me.toolDisplay, "toolDisplay")
        Me.toolDisplay.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolDisplay.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolDelete, Me.ToolStripSeparator1, Me.ToolStripLabel3, Me.ToolcmbSkin})
        Me.toolDisplay.Name = "toolDisplay"
        Me.toolDisplay.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'toolDelete
        '
        Me.toolDelete.Image = My.Resources.Resources.tooldelete
        resources.ApplyResources(Me.toolDelete, "toolDelete")
        Me.toolDelete.Name = "toolDelete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'ToolcmbSkin
        '
        Me.ToolcmbSkin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolcmbSkin.Name = "ToolcmbSkin"
        resources.ApplyResources(Me.ToolcmbSkin, "ToolcmbSkin")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Name = "Label4"
        Me.Label4.Tag = "137"
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.lblHelp, "lblHelp")
        Me.lblHelp.Name = "lblHelp"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblHelp, 2)
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAddzonat, Me.cmdAddsorgente, Me.cmdAddampl, Me.cmdAddCentraleT, Me.cmdDeleteItem})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAddzonat
        '
        Me.cmdAddzonat.Image = My.Resources.Resources.newitem
        resources.ApplyResources(Me.cmdAddzonat, "cmdAddzonat")
        Me.cmdAddzonat.Name = "cmdAddzonat"
        '
        'cmdAddsorgente
        '
        Me.cmdAddsorgente.Image = My.Resources.Resources.newitem
        resources.ApplyResources(Me.cmdAddsorgente, "cmdAddsorgente")
        Me.cmdAddsorgente.Name = "cmdAddsorgente"
        '
        'cmdAddampl
        '
        Me.cmdAddampl.Image = My.Resources.Resources.newitem
        resources.ApplyResources(Me.cmdAddampl, "cmdAddampl")
        Me.cmdAddampl.Name = "cmdAddampl"
        '
        'cmdAddCentraleT
        '
        Me.cmdAddCentraleT.Image = My.Resources.Resources.newitem
        resources.ApplyResources(Me.cmdAddCentraleT, "cmdAddCentraleT")
        Me.cmdAddCentraleT.Name = "cmdAddCentraleT"
        '
        'cmdDeleteItem
        '
        Me.cmdDeleteItem.Image = My.Resources.Resources.tooldelete
        resources.ApplyResources(Me.cmdDeleteItem, "cmdDeleteItem")
        Me.cmdDeleteItem.Name = "cmdDeleteItem"
        '
        '_lblStep_1
        '
        Me._lblStep_1.BackColor = System.Drawing.Color.Transparent
        Me._lblStep_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStep_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStep.SetIndex(Me._lblStep_1, CType(1, Short))
        resources.ApplyResources(Me._lblStep_1, "_lblStep_1")
        Me._lblStep_1.Name = "_lblStep_1"
        Me._lblStep_1.Tag = "2001"
        '
        'MyPropertiesBindingSource
        '
        Me.MyPropertiesBindingSource.DataSource = GetType(TiAxoluteDisplay.MyProperties)
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ImageList2.Images.SetKeyName(0, "tipo1")
        Me.ImageList2.Images.SetKeyName(1, "tipo2")
        Me.ImageList2.Images.SetKeyName(2, "tipo3")
        Me.ImageList2.Images.SetKeyName(3, "tipo4")
        Me.ImageList2.Images.SetKeyName(4, "pagina")
        Me.ImageList2.Images.SetKeyName(5, "item")
        Me.ImageList2.Images.SetKeyName(6, "tipo5")
        '
        '_fraStep_4
        '
        Me._fraStep_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._fraStep_4.Controls.Add(Me.Label10)
        Me._fraStep_4.Controls.Add(Me.Label11)
        Me._fraStep_4.Controls.Add(Me.TableLayoutPanel6)
        Me._fraStep_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._fraStep_4, "_fraStep_4")
        Me._fraStep_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStep.SetIndex(Me._fraStep_4, CType(4, Short))
        Me._fraStep_4.Name = "_fraStep_4"
        Me._fraStep_4.Tag = "3000"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Name = "Label10"
        Me.Label10.Tag = "364"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Name = "Label11"
        Me.Label11.Tag = "364"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Command4, 5, 10)
        Me.TableLayoutPanel6.Controls.Add(Me._imgStep_4, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 5, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdSave, 2, 9)
        Me.TableLayoutPanel6.Controls.Add(Me._lblStep_0, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Tw, 5, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdBack, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.cmdDownload, 2, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 2, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbCom, 3, 7)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Command4
        '
        resources.ApplyResources(Me.Command4, "Command4")
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Name = "Command4"
        Me.Command4.Tag = "486"
        Me.Command4.UseVisualStyleBackColor = False
        '
        '_imgStep_4
        '
        Me._imgStep_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._imgStep_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStep.SetIndex(Me._imgStep_4, CType(4, Short))
        resources.ApplyResources(Me._imgStep_4, "_imgStep_4")
        Me._imgStep_4.Name = "_imgStep_4"
        Me.TableLayoutPanel6.SetRowSpan(Me._imgStep_4, 10)
        Me._imgStep_4.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Name = "Label12"
        Me.Label12.Tag = "364"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel6.SetColumnSpan(Me.cmdSave, 2)
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Image = My.Resources.Resources.salva_progetto
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Tag = "145"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        '_lblStep_0
        '
        Me._lblStep_0.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel6.SetColumnSpan(Me._lblStep_0, 5)
        Me._lblStep_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._lblStep_0, "_lblStep_0")
        Me._lblStep_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStep.SetIndex(Me._lblStep_0, CType(0, Short))
        Me._lblStep_0.Name = "_lblStep_0"
        Me.TableLayoutPanel6.SetRowSpan(Me._lblStep_0, 2)
        Me._lblStep_0.Tag = "141"
        '
        'Tw
        '
        Me.Tw.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.Tw, "Tw")
        Me.Tw.ImageList = Me.ImageList2
        Me.Tw.Name = "Tw"
        Me.TableLayoutPanel6.SetRowSpan(Me.Tw, 6)
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel6.SetColumnSpan(Me.cmdBack, 2)
        Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdBack, "cmdBack")
        Me.cmdBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Tag = "142"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel6.SetColumnSpan(Me.cmdDownload, 2)
        Me.cmdDownload.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmdDownload, "cmdDownload")
        Me.cmdDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDownload.Image = My.Resources.Resources.invia_la_configurazione
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Tag = "143"
        Me.cmdDownload.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = "144"
        '
        'cmbCom
        '
        Me.cmbCom.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCom.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmbCom, "cmbCom")
        Me.cmbCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCom.Name = "cmbCom"
        '
        '_fraStep_0
        '
        Me._fraStep_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._fraStep_0.Controls.Add(Me.TableLayoutPanel3)
        Me._fraStep_0.Controls.Add(Me.lblPack)
        Me._fraStep_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._fraStep_0, "_fraStep_0")
        Me._fraStep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStep.SetIndex(Me._fraStep_0, CType(0, Short))
        Me._fraStep_0.Name = "_fraStep_0"
        Me._fraStep_0.Tag = "1000"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.cmdOpen, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Command6, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me._imgStepFissa_0, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdRing, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdUPL, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdFRW, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdNew, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbCom2, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 2, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Image = My.Resources.Resources.apri_progetto
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Tag = "124"
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'Command6
        '
        resources.ApplyResources(Me.Command6, "Command6")
        Me.Command6.BackColor = System.Drawing.SystemColors.Control
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Name = "Command6"
        Me.Command6.Tag = "126"
        Me.Command6.UseVisualStyleBackColor = False
        '
        '_imgStepFissa_0
        '
        resources.ApplyResources(Me._imgStepFissa_0, "_imgStepFissa_0")
        Me._imgStepFissa_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStepFissa.SetIndex(Me._imgStepFissa_0, CType(0, Short))
        Me._imgStepFissa_0.Name = "_imgStepFissa_0"
        Me.TableLayoutPanel3.SetRowSpan(Me._imgStepFissa_0, 4)
        Me._imgStepFissa_0.TabStop = False
        '
        'cmdRing
        '
        resources.ApplyResources(Me.cmdRing, "cmdRing")
        Me.cmdRing.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel3.SetColumnSpan(Me.cmdRing, 3)
        Me.cmdRing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRing.Image = My.Resources.Resources.configurazione_suonerie
        Me.cmdRing.Name = "cmdRing"
        Me.cmdRing.UseVisualStyleBackColor = False
        '
        'cmdUPL
        '
        resources.ApplyResources(Me.cmdUPL, "cmdUPL")
        Me.cmdUPL.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel3.SetColumnSpan(Me.cmdUPL, 3)
        Me.cmdUPL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUPL.Image = My.Resources.Resources.ricevi_la_configurazione
        Me.cmdUPL.Name = "cmdUPL"
        Me.cmdUPL.Tag = "132"
        Me.cmdUPL.UseVisualStyleBackColor = False
        '
        'cmdFRW
        '
        resources.ApplyResources(Me.cmdFRW, "cmdFRW")
        Me.cmdFRW.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel3.SetColumnSpan(Me.cmdFRW, 3)
        Me.cmdFRW.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFRW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFRW.Image = My.Resources.Resources.frwupdate
        Me.cmdFRW.Name = "cmdFRW"
        Me.cmdFRW.Tag = "133"
        Me.cmdFRW.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        resources.ApplyResources(Me.cmdNew, "cmdNew")
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Image = My.Resources.Resources.nuovo_progetto
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Tag = "125"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        Me.Label9.Tag = "134"
        '
        'cmbCom2
        '
        Me.cmbCom2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCom2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmbCom2, "cmbCom2")
        Me.cmbCom2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCom2.Name = "cmbCom2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        Me.Label3.Tag = "144"
        '
        'lblPack
        '
        resources.ApplyResources(Me.lblPack, "lblPack")
        Me.lblPack.BackColor = System.Drawing.SystemColors.Control
        Me.lblPack.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPack.ForeColor = System.Drawing.Color.Blue
        Me.lblPack.Name = "lblPack"
        '
        '_fraStep_5
        '
        Me._fraStep_5.Controls.Add(Me.Button1)
        Me._fraStep_5.Controls.Add(Me.TableLayoutPanel7)
        Me.fraStep.SetIndex(Me._fraStep_5, CType(5, Short))
        resources.ApplyResources(Me._fraStep_5, "_fraStep_5")
        Me._fraStep_5.Name = "_fraStep_5"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ToolStrip2, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.grdRing, 1, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNewPrjRing, Me.cmdOpenPrjRing, Me.cmdSavePrjRing, Me.ToolStripSeparator2, Me.cmdAddRing, Me.cmdDelRing, Me.ToolStripSeparator3, Me.cmdPlay, Me.cmdStop})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'cmdNewPrjRing
        '
        Me.cmdNewPrjRing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdNewPrjRing.Image = My.Resources.Resources.newring
        resources.ApplyResources(Me.cmdNewPrjRing, "cmdNewPrjRing")
        Me.cmdNewPrjRing.Name = "cmdNewPrjRing"
        '
        'cmdOpenPrjRing
        '
        Me.cmdOpenPrjRing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdOpenPrjRing.Image = My.Resources.Resources.open24
        resources.ApplyResources(Me.cmdOpenPrjRing, "cmdOpenPrjRing")
        Me.cmdOpenPrjRing.Name = "cmdOpenPrjRing"
        '
        'cmdSavePrjRing
        '
        Me.cmdSavePrjRing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdSavePrjRing.Image = My.Resources.Resources.save
        resources.ApplyResources(Me.cmdSavePrjRing, "cmdSavePrjRing")
        Me.cmdSavePrjRing.Name = "cmdSavePrjRing"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'cmdAddRing
        '
        Me.cmdAddRing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdAddRing.Image = My.Resources.Resources.add_ring
        resources.ApplyResources(Me.cmdAddRing, "cmdAddRing")
        Me.cmdAddRing.Name = "cmdAddRing"
        '
        'cmdDelRing
        '
        Me.cmdDelRing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdDelRing.Image = My.Resources.Resources.del_ring
        resources.ApplyResources(Me.cmdDelRing, "cmdDelRing")
        Me.cmdDelRing.Name = "cmdDelRing"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'cmdPlay
        '
        Me.cmdPlay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.cmdPlay, "cmdPlay")
        Me.cmdPlay.Image = My.Resources.Resources.play16
        Me.cmdPlay.Name = "cmdPlay"
        '
        'cmdStop
        '
        Me.cmdStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.cmdStop, "cmdStop")
        Me.cmdStop.Image = My.Resources.Resources.stop16
        Me.cmdStop.Name = "cmdStop"
        '
        'grdRing
        '
        resources.ApplyResources(Me.grdRing, "grdRing")
        Me.grdRing.EmbeddedNavigator.Name = "PRPConfSysNav"
        Me.grdRing.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.grdRing.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grdRing.MainView = Me.grdViewRing
        Me.grdRing.Name = "grdRing"
        Me.grdRing.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemSpinEdit2, Me.RepositoryItemTimeEdit2, Me.RepositoryItemComboBox2, Me.RepositoryItemImageComboBox2, Me.RepositoryItemMRUEdit2, Me.RepositoryItemCheckEdit2, Me.RepositoryItemPictureEdit3, Me.RepositoryItemMemoEdit2, Me.RepositoryItemRadioGroup2, Me.RepositoryItemHyperLinkEdit2, Me.RepositoryItemPopupContainerEdit2, Me.RepositoryItemImageEdit2, Me.RepositoryItemMemoExEdit2, Me.RepositoryItemProgressBar2, Me.RepositoryItemDateEdit2, Me.RepositoryItemCalcEdit2, Me.RepositoryItemColorEdit2, Me.RepositoryItemLookUpEdit2, Me.RepositoryItemTrackBar3})
        Me.TableLayoutPanel7.SetRowSpan(Me.grdRing, 2)
        Me.grdRing.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdViewRing})
        '
        'grdViewRing
        '
        Me.grdViewRing.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grdViewRing.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grdViewRing.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.grdViewRing.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.grdViewRing.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.Empty.Options.UseBackColor = True
        Me.grdViewRing.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.EvenRow.Options.UseBackColor = True
        Me.grdViewRing.Appearance.EvenRow.Options.UseForeColor = True
        Me.grdViewRing.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grdViewRing.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grdViewRing.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.grdViewRing.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.grdViewRing.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grdViewRing.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.FilterPanel.Options.UseBackColor = True
        Me.grdViewRing.Appearance.FilterPanel.Options.UseForeColor = True
        Me.grdViewRing.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.grdViewRing.Appearance.FixedLine.Options.UseBackColor = True
        Me.grdViewRing.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grdViewRing.Appearance.FocusedCell.Options.UseForeColor = True
        Me.grdViewRing.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.grdViewRing.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdViewRing.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdViewRing.Appearance.FocusedRow.Options.UseFont = True
        Me.grdViewRing.Appearance.FocusedRow.Options.UseForeColor = True
        Me.grdViewRing.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grdViewRing.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grdViewRing.Appearance.FooterPanel.Options.UseBackColor = True
        Me.grdViewRing.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.FooterPanel.Options.UseForeColor = True
        Me.grdViewRing.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grdViewRing.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grdViewRing.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.GroupButton.Options.UseBackColor = True
        Me.grdViewRing.Appearance.GroupButton.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.GroupButton.Options.UseForeColor = True
        Me.grdViewRing.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grdViewRing.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grdViewRing.Appearance.GroupFooter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdViewRing.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.GroupFooter.Options.UseBackColor = True
        Me.grdViewRing.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.GroupFooter.Options.UseFont = True
        Me.grdViewRing.Appearance.GroupFooter.Options.UseForeColor = True
        Me.grdViewRing.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grdViewRing.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.GroupPanel.Options.UseBackColor = True
        Me.grdViewRing.Appearance.GroupPanel.Options.UseForeColor = True
        Me.grdViewRing.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grdViewRing.Appearance.GroupRow.BackColor2 = System.Drawing.Color.White
        Me.grdViewRing.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grdViewRing.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.grdViewRing.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.GroupRow.Options.UseBackColor = True
        Me.grdViewRing.Appearance.GroupRow.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.GroupRow.Options.UseFont = True
        Me.grdViewRing.Appearance.GroupRow.Options.UseForeColor = True
        Me.grdViewRing.Appearance.GroupRow.Options.UseTextOptions = True
        Me.grdViewRing.Appearance.GroupRow.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grdViewRing.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grdViewRing.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.grdViewRing.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdViewRing.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grdViewRing.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grdViewRing.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.grdViewRing.Appearance.HeaderPanel.Options.UseFont = True
        Me.grdViewRing.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.grdViewRing.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.grdViewRing.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.grdViewRing.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.grdViewRing.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.grdViewRing.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.grdViewRing.Appearance.HorzLine.Options.UseBackColor = True
        Me.grdViewRing.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.OddRow.Options.UseBackColor = True
        Me.grdViewRing.Appearance.OddRow.Options.UseForeColor = True
        Me.grdViewRing.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grdViewRing.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.grdViewRing.Appearance.Preview.Options.UseBackColor = True
        Me.grdViewRing.Appearance.Preview.Options.UseForeColor = True
        Me.grdViewRing.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdViewRing.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.grdViewRing.Appearance.Row.Options.UseBackColor = True
        Me.grdViewRing.Appearance.Row.Options.UseFont = True
        Me.grdViewRing.Appearance.Row.Options.UseForeColor = True
        Me.grdViewRing.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.RowSeparator.Options.UseBackColor = True
        Me.grdViewRing.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.grdViewRing.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.grdViewRing.Appearance.SelectedRow.Options.UseBackColor = True
        Me.grdViewRing.Appearance.SelectedRow.Options.UseForeColor = True
        Me.grdViewRing.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.grdViewRing.Appearance.VertLine.Options.UseBackColor = True
        Me.grdViewRing.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colNumber, Me.colRingEvent, Me.colDescription, Me.colFileName, Me.colBrowse, Me.colPlay})
        StyleFormatCondition1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        StyleFormatCondition1.Appearance.ForeColor = System.Drawing.Color.Red
        StyleFormatCondition1.Appearance.Options.UseFont = True
        StyleFormatCondition1.Appearance.Options.UseForeColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colFileName
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Tag = "<Null>"
        StyleFormatCondition1.Value1 = ""
        Me.grdViewRing.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.grdViewRing.GridControl = Me.grdRing
        resources.ApplyResources(Me.grdViewRing, "grdViewRing")
        Me.grdViewRing.GroupRowHeight = 24
        Me.grdViewRing.Name = "grdViewRing"
        Me.grdViewRing.OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.MouseDown
        Me.grdViewRing.OptionsCustomization.AllowColumnMoving = False
        Me.grdViewRing.OptionsCustomization.AllowColumnResizing = False
        Me.grdViewRing.OptionsCustomization.AllowFilter = False
        Me.grdViewRing.OptionsCustomization.AllowGroup = False
        Me.grdViewRing.OptionsCustomization.AllowSort = False
        Me.grdViewRing.OptionsFilter.AllowFilterEditor = False
        Me.grdViewRing.OptionsFilter.AllowMRUFilterList = False
        Me.grdViewRing.OptionsMenu.EnableColumnMenu = False
        Me.grdViewRing.OptionsMenu.EnableFooterMenu = False
        Me.grdViewRing.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdViewRing.OptionsPrint.AutoWidth = False
        Me.grdViewRing.OptionsView.ColumnAutoWidth = False
        Me.grdViewRing.OptionsView.GroupDrawMode = DevExpress.XtraGrid.Views.Grid.GroupDrawMode.Standard
        Me.grdViewRing.OptionsView.RowAutoHeight = True
        Me.grdViewRing.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grdViewRing.OptionsView.ShowGroupPanel = False
        Me.grdViewRing.PaintStyleName = "Office2003"
        Me.grdViewRing.PreviewFieldName = "Help"
        Me.grdViewRing.RowHeight = 24
        Me.grdViewRing.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.grdViewRing.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colNumber, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colNumber
        '
        resources.ApplyResources(Me.colNumber, "colNumber")
        Me.colNumber.FieldName = "Number"
        Me.colNumber.Name = "colNumber"
        Me.colNumber.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        '
        'colRingEvent
        '
        resources.ApplyResources(Me.colRingEvent, "colRingEvent")
        Me.colRingEvent.FieldName = "RingEvent"
        Me.colRingEvent.Name = "colRingEvent"
        '
        'colDescription
        '
        resources.ApplyResources(Me.colDescription, "colDescription")
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        '
        'colBrowse
        '
        Me.colBrowse.FieldName = "colBrowse"
        Me.colBrowse.Name = "colBrowse"
        resources.ApplyResources(Me.colBrowse, "colBrowse")
        '
        'colPlay
        '
        Me.colPlay.Name = "colPlay"
        resources.ApplyResources(Me.colPlay, "colPlay")
        '
        'RepositoryItemTextEdit2
        '
        resources.ApplyResources(Me.RepositoryItemTextEdit2, "RepositoryItemTextEdit2")
        Me.RepositoryItemTextEdit2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'RepositoryItemButtonEdit2
        '
        resources.ApplyResources(Me.RepositoryItemButtonEdit2, "RepositoryItemButtonEdit2")
        Me.RepositoryItemButtonEdit2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        '
        'RepositoryItemSpinEdit2
        '
        resources.ApplyResources(Me.RepositoryItemSpinEdit2, "RepositoryItemSpinEdit2")
        Me.RepositoryItemSpinEdit2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemSpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit2.Name = "RepositoryItemSpinEdit2"
        '
        'RepositoryItemTimeEdit2
        '
        resources.ApplyResources(Me.RepositoryItemTimeEdit2, "RepositoryItemTimeEdit2")
        Me.RepositoryItemTimeEdit2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemTimeEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemTimeEdit2.Name = "RepositoryItemTimeEdit2"
        '
        'RepositoryItemComboBox2
        '
        resources.ApplyResources(Me.RepositoryItemComboBox2, "RepositoryItemComboBox2")
        Me.RepositoryItemComboBox2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    End Sub

End Class
