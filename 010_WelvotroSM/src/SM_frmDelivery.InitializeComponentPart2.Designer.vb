Partial Class SM_frmDelivery
    Inherits Welvotro.Libs.JS_Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmDelivery))
        Me.grbInherits.Name = "grbInherits"
        Me.grbInherits.Size = New System.Drawing.Size(193, 148)
        Me.grbInherits.TabIndex = 0
        Me.grbInherits.Text = "Thừa hưởng dữ liệu"
        Me.grbInherits.Value = CType(0, Byte)
        Me.txtSOID.EditValue = ""
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(10, 48)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOID.Properties.Appearance.Options.UseFont = True
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 1
        Me.txtISID.EditValue = ""
        Me.txtISID.EnterMoveNextControl = True
        Me.txtISID.IsASCII = False
        Me.txtISID.IsCanEdit = False
        Me.txtISID.Location = New System.Drawing.Point(10, 88)
        Me.txtISID.Name = "txtISID"
        Me.txtISID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtISID.Properties.Appearance.Options.UseFont = True
        Me.txtISID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtISID.Size = New System.Drawing.Size(150, 20)
        Me.txtISID.TabIndex = 4
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl43.Appearance.Options.UseFont = True
        Me.LabelControl43.Location = New System.Drawing.Point(10, 70)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl43.TabIndex = 3
        Me.LabelControl43.Text = "Yêu cầu xuất kho:"
        Me.btnISID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnISID.Appearance.Options.UseFont = True
        Me.btnISID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnISID.ImageOptions.Image = My.Resources.Resources.pagenext_16x16
        Me.btnISID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnISID.IsCanEdit = False
        Me.btnISID.Location = New System.Drawing.Point(163, 88)
        Me.btnISID.MenuStrip = Nothing
        Me.btnISID.Name = "btnISID"
        Me.btnISID.Size = New System.Drawing.Size(20, 20)
        Me.btnISID.TabIndex = 5
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Location = New System.Drawing.Point(10, 30)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl23.TabIndex = 0
        Me.LabelControl23.Text = "Đơn hàng:"
        Me.btnSOID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSOID.Appearance.Options.UseFont = True
        Me.btnSOID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSOID.ImageOptions.Image = CType(resources.GetObject("btnSOID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSOID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSOID.IsCanEdit = False
        Me.btnSOID.Location = New System.Drawing.Point(163, 48)
        Me.btnSOID.MenuStrip = Nothing
        Me.btnSOID.Name = "btnSOID"
        Me.btnSOID.Size = New System.Drawing.Size(20, 20)
        Me.btnSOID.TabIndex = 2
        Me.pageItem.Controls.Add(Me.flpBarcode)
        Me.pageItem.Controls.Add(Me.dgcItem)
        Me.pageItem.Controls.Add(Me.JS_PanelControl1)
        Me.pageItem.Margin = New System.Windows.Forms.Padding(0)
        Me.pageItem.Name = "pageItem"
        Me.pageItem.Padding = New System.Windows.Forms.Padding(1)
        Me.pageItem.Size = New System.Drawing.Size(1346, 426)
        Me.pageItem.Tag = "Items"
        Me.pageItem.Text = "4.Mặt hàng"
        Me.pageItem.Tooltip = "Ctrl+4"
        Me.flpBarcode.Controls.Add(Me.BarScan1)
        Me.flpBarcode.Location = New System.Drawing.Point(168, 62)
        Me.flpBarcode.Name = "flpBarcode"
        Me.flpBarcode.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Manual
        Me.flpBarcode.OwnerControl = Me.pageGeneral
        Me.flpBarcode.Size = New System.Drawing.Size(342, 150)
        Me.flpBarcode.TabIndex = 2
        Me.BarScan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BarScan1.EnableEntry = True
        Me.BarScan1.EnableItem = True
        Me.BarScan1.Location = New System.Drawing.Point(0, 0)
        Me.BarScan1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BarScan1.Name = "BarScan1"
        Me.BarScan1.Size = New System.Drawing.Size(342, 150)
        Me.BarScan1.TabIndex = 0
        Me.pageGeneral.AutoScroll = True
        Me.pageGeneral.Controls.Add(Me.cldEntryTime)
        Me.pageGeneral.Controls.Add(Me.slkProjID)
        Me.pageGeneral.Controls.Add(Me.slkCostID)
        Me.pageGeneral.Controls.Add(Me.slkJobID)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.slkDeliverID)
        Me.pageGeneral.Controls.Add(Me.slkStaffID)
        Me.pageGeneral.Controls.Add(Me.slkDebtObjID)
        Me.pageGeneral.Controls.Add(Me.slkObjectID)
        Me.pageGeneral.Controls.Add(Me.LabelControl44)
        Me.pageGeneral.Controls.Add(Me.cmbiData)
        Me.pageGeneral.Controls.Add(Me.txtiDataName)
        Me.pageGeneral.Controls.Add(Me.lbliData)
        Me.pageGeneral.Controls.Add(Me.chkiHadSV)
        Me.pageGeneral.Controls.Add(Me.chkIsNoneVat)
        Me.pageGeneral.Controls.Add(Me.LabelControl40)
        Me.pageGeneral.Controls.Add(Me.LabelControl39)
        Me.pageGeneral.Controls.Add(Me.LabelControl38)
        Me.pageGeneral.Controls.Add(Me.cmbVatAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl37)
        Me.pageGeneral.Controls.Add(Me.cmbDebtAcctID)
        Me.pageGeneral.Controls.Add(Me.LabelControl36)
        Me.pageGeneral.Controls.Add(Me.cldDebtDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl12)
        Me.pageGeneral.Controls.Add(Me.txtDebtObjName)
        Me.pageGeneral.Controls.Add(Me.LabelControl21)
        Me.pageGeneral.Controls.Add(Me.btnRate)
        Me.pageGeneral.Controls.Add(Me.txtObjectName)
        Me.pageGeneral.Controls.Add(Me.nudOrglRate)
        Me.pageGeneral.Controls.Add(Me.cmbOrglID)
        Me.pageGeneral.Controls.Add(Me.LabelControl6)
        Me.pageGeneral.Controls.Add(Me.cmbPaymentID)
        Me.pageGeneral.Controls.Add(Me.LabelControl10)
        Me.pageGeneral.Controls.Add(Me.LabelControl5)
        Me.pageGeneral.Controls.Add(Me.txtiAppName)
        Me.pageGeneral.Controls.Add(Me.btnAutoID)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.cldDocumentDate)
        Me.pageGeneral.Controls.Add(Me.LabelControl9)
        Me.pageGeneral.Controls.Add(Me.txtiClosedName)
        Me.pageGeneral.Controls.Add(Me.cmbiClosed)
        Me.pageGeneral.Controls.Add(Me.LabelControl8)
        Me.pageGeneral.Controls.Add(Me.LabelControl7)
        Me.pageGeneral.Controls.Add(Me.cmbiApp)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.LabelControl4)
        Me.pageGeneral.Controls.Add(Me.LabelControl2)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtDocumentID)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1346, 159)
        Me.pageGeneral.Tag = "General info"
        Me.pageGeneral.Text = "1.Thông tin chung"
        Me.pageGeneral.Tooltip = "Ctrl+1"
        Me.cldEntryTime.EditValue = New Date(2019, 11, 28, 0, 0, 0, 0)
        Me.cldEntryTime.EnterMoveNextControl = True
        Me.cldEntryTime.IsCanEdit = True
        Me.cldEntryTime.Location = New System.Drawing.Point(412, 12)
        Me.cldEntryTime.Name = "cldEntryTime"
        Me.cldEntryTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldEntryTime.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.cldEntryTime.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldEntryTime.Properties.EditFormat.FormatString = "HH:mm"
        Me.cldEntryTime.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cldEntryTime.Properties.Mask.EditMask = "HH:mm"
        Me.cldEntryTime.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldEntryTime.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.cldEntryTime.Size = New System.Drawing.Size(65, 20)
        Me.cldEntryTime.TabIndex = 5
        Me.cldEntryTime.ToolTip = "Thời điểm nhập kho"
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(703, 81)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(85, 20)
        Me.slkProjID.TabIndex = 31
        Me.dgvProjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvProjID.Name = "dgvProjID"
        Me.dgvProjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvProjID.OptionsView.ShowGroupPanel = False
        Me.slkCostID.EnterMoveNextControl = True
        Me.slkCostID.IsCanEdit = True
        Me.slkCostID.IsMenuHide = False
        Me.slkCostID.Location = New System.Drawing.Point(703, 127)
        Me.slkCostID.Name = "slkCostID"
        Me.slkCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkCostID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkCostID.Properties.NullText = ""
        Me.slkCostID.Properties.PopupView = Me.dgvCostID
        Me.slkCostID.Size = New System.Drawing.Size(85, 20)
        Me.slkCostID.TabIndex = 35
        Me.dgvCostID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvCostID.Name = "dgvCostID"
        Me.dgvCostID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvCostID.OptionsView.ShowGroupPanel = False
        Me.slkJobID.EnterMoveNextControl = True
        Me.slkJobID.IsCanEdit = True
        Me.slkJobID.IsMenuHide = False
        Me.slkJobID.Location = New System.Drawing.Point(703, 104)
        Me.slkJobID.Name = "slkJobID"
        Me.slkJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkJobID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkJobID.Properties.NullText = ""
        Me.slkJobID.Properties.PopupView = Me.dgvJobID
        Me.slkJobID.Size = New System.Drawing.Size(85, 20)
        Me.slkJobID.TabIndex = 33
        Me.dgvJobID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvJobID.Name = "dgvJobID"
        Me.dgvJobID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvJobID.OptionsView.ShowGroupPanel = False
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(422, 104)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo2.Properties.Appearance.Options.UseFont = True
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(188, 43)
        Me.txtMemo2.TabIndex = 24
        Me.txtMemo2.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(103, 104)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemo1.Properties.Appearance.Options.UseFont = True
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(313, 43)
        Me.txtMemo1.TabIndex = 23
        Me.txtMemo1.ToolTip = "Nhấn giữ Ctrl+Enter để xuống dòng."
        Me.slkDeliverID.EnterMoveNextControl = True
        Me.slkDeliverID.IsCanEdit = True
        Me.slkDeliverID.IsMenuHide = False
        Me.slkDeliverID.Location = New System.Drawing.Point(316, 81)
        Me.slkDeliverID.Name = "slkDeliverID"
        Me.slkDeliverID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDeliverID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDeliverID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDeliverID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkDeliverID.Properties.NullText = ""
        Me.slkDeliverID.Properties.PopupView = Me.dgvDeliverID
        Me.slkDeliverID.Size = New System.Drawing.Size(100, 20)
        Me.slkDeliverID.TabIndex = 19
        Me.dgvDeliverID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDeliverID.Name = "dgvDeliverID"
        Me.dgvDeliverID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDeliverID.OptionsView.ShowGroupPanel = False
        Me.slkStaffID.EnterMoveNextControl = True
        Me.slkStaffID.IsCanEdit = True
        Me.slkStaffID.IsMenuHide = False
        Me.slkStaffID.Location = New System.Drawing.Point(103, 81)
        Me.slkStaffID.Name = "slkStaffID"
        Me.slkStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkStaffID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkStaffID.Properties.NullText = ""
        Me.slkStaffID.Properties.PopupView = Me.dgvStaffID
        Me.slkStaffID.Size = New System.Drawing.Size(120, 20)
        Me.slkStaffID.TabIndex = 17
        Me.dgvStaffID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvStaffID.Name = "dgvStaffID"
        Me.dgvStaffID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvStaffID.OptionsView.ShowGroupPanel = False
        Me.slkDebtObjID.EnterMoveNextControl = True
        Me.slkDebtObjID.IsCanEdit = True
        Me.slkDebtObjID.IsMenuHide = False
        Me.slkDebtObjID.Location = New System.Drawing.Point(103, 58)
        Me.slkDebtObjID.Name = "slkDebtObjID"
        Me.slkDebtObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDebtObjID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkDebtObjID.Properties.NullText = ""
        Me.slkDebtObjID.Properties.PopupView = Me.dgvDebtObjID
        Me.slkDebtObjID.Size = New System.Drawing.Size(120, 20)
        Me.slkDebtObjID.TabIndex = 14
        Me.dgvDebtObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDebtObjID.Name = "dgvDebtObjID"
        Me.dgvDebtObjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDebtObjID.OptionsView.ShowGroupPanel = False
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(103, 35)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkObjectID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Size = New System.Drawing.Size(120, 20)
        Me.slkObjectID.TabIndex = 11
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        Me.LabelControl44.Location = New System.Drawing.Point(232, 84)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl44.TabIndex = 18
        Me.LabelControl44.Text = "Nhân viên GH:"
        Me.cmbiData.EditValue = ""
        Me.cmbiData.Enabled = False
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(892, 12)
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 37
        Me.cmbiData.ToolTip = "Nhấn chuột phải để gọi menu"
        Me.txtiDataName.EditValue = ""
        Me.txtiDataName.Enabled = False
        Me.txtiDataName.EnterMoveNextControl = True
        Me.txtiDataName.IsASCII = False
        Me.txtiDataName.IsCanEdit = False
        Me.txtiDataName.Location = New System.Drawing.Point(944, 12)
        Me.txtiDataName.Name = "txtiDataName"
        Me.txtiDataName.Properties.MaxLength = 200
        Me.txtiDataName.Size = New System.Drawing.Size(120, 20)
        Me.txtiDataName.TabIndex = 38
        Me.lbliData.Location = New System.Drawing.Point(796, 15)
        Me.lbliData.Name = "lbliData"
        Me.lbliData.Size = New System.Drawing.Size(65, 14)
        Me.lbliData.TabIndex = 36
        Me.lbliData.Text = "Lớp dữ liệu:"
        Me.chkiHadSV.Enabled = False
        Me.chkiHadSV.EnterMoveNextControl = True
        Me.chkiHadSV.IsCanEdit = False
        Me.chkiHadSV.Location = New System.Drawing.Point(796, 127)
        Me.chkiHadSV.Name = "chkiHadSV"
        Me.chkiHadSV.Properties.AutoHeight = False
        Me.chkiHadSV.Properties.AutoWidth = True
        Me.chkiHadSV.Properties.Caption = "Đã có hóa đơn"
        Me.chkiHadSV.Size = New System.Drawing.Size(103, 20)
        Me.chkiHadSV.TabIndex = 49
        Me.chkiHadSV.Value = 0
        Me.chkIsNoneVat.EnterMoveNextControl = True
        Me.chkIsNoneVat.IsCanEdit = True
        Me.chkIsNoneVat.Location = New System.Drawing.Point(796, 104)
        Me.chkIsNoneVat.Name = "chkIsNoneVat"
        Me.chkIsNoneVat.Properties.AutoHeight = False
        Me.chkIsNoneVat.Properties.AutoWidth = True
        Me.chkIsNoneVat.Properties.Caption = "Xuất hóa đơn sau"
        Me.chkIsNoneVat.Size = New System.Drawing.Size(119, 20)
        Me.chkIsNoneVat.TabIndex = 48
        Me.chkIsNoneVat.Value = 0
        Me.LabelControl40.Location = New System.Drawing.Point(620, 84)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl40.TabIndex = 30
        Me.LabelControl40.Text = "Dựa án:"
        Me.LabelControl39.Location = New System.Drawing.Point(620, 130)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl39.TabIndex = 34
        Me.LabelControl39.Text = "Mục phí:"
        Me.LabelControl38.Location = New System.Drawing.Point(620, 107)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl38.TabIndex = 32
        Me.LabelControl38.Text = "TTCP:"
        Me.cmbVatAcctID.EditValue = ""
        Me.cmbVatAcctID.EnterMoveNextControl = True
        Me.cmbVatAcctID.IsCanEdit = True
        Me.cmbVatAcctID.IsMenuHide = False
        Me.cmbVatAcctID.Location = New System.Drawing.Point(703, 58)
        Me.cmbVatAcctID.Name = "cmbVatAcctID"
        Me.cmbVatAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbVatAcctID.Properties.MaxLength = 5
        Me.cmbVatAcctID.Properties.NullText = ""
        Me.cmbVatAcctID.Size = New System.Drawing.Size(85, 20)
        Me.cmbVatAcctID.TabIndex = 29
        Me.cmbVatAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        Me.LabelControl37.Location = New System.Drawing.Point(620, 61)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl37.TabIndex = 28
        Me.LabelControl37.Text = "T.K thuế Vat:"
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = True
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(703, 35)
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 5
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(85, 20)
        Me.cmbDebtAcctID.TabIndex = 27
        Me.cmbDebtAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        Me.LabelControl36.Location = New System.Drawing.Point(620, 38)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl36.TabIndex = 26
        Me.LabelControl36.Text = "T.khoản c.nợ:"
        Me.cldDebtDate.EditValue = New Date(2016, 7, 4, 0, 0, 0, 0)
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = True
        Me.cldDebtDate.Location = New System.Drawing.Point(548, 12)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDebtDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDebtDate.TabIndex = 7
        Me.LabelControl12.Location = New System.Drawing.Point(483, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl12.TabIndex = 6
        Me.LabelControl12.Text = "Ngày c.nợ:"
        Me.txtDebtObjName.EditValue = ""
        Me.txtDebtObjName.Enabled = False
        Me.txtDebtObjName.EnterMoveNextControl = True
        Me.txtDebtObjName.IsASCII = False
        Me.txtDebtObjName.IsCanEdit = False
        Me.txtDebtObjName.Location = New System.Drawing.Point(226, 58)
        Me.txtDebtObjName.Name = "txtDebtObjName"
        Me.txtDebtObjName.Properties.MaxLength = 250
        Me.txtDebtObjName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDebtObjName.Size = New System.Drawing.Size(384, 20)
        Me.txtDebtObjName.TabIndex = 15
        Me.txtDebtObjName.TabStop = False
        Me.LabelControl21.Location = New System.Drawing.Point(14, 61)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl21.TabIndex = 13
        Me.LabelControl21.Text = "Khách hàng hđ:"
        Me.btnRate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRate.ImageOptions.Image = CType(resources.GetObject("btnRate.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRate.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRate.IsCanEdit = False
        Me.btnRate.Location = New System.Drawing.Point(1044, 79)
        Me.btnRate.MenuStrip = Nothing
        Me.btnRate.Name = "btnRate"
        Me.btnRate.Size = New System.Drawing.Size(20, 20)
        Me.btnRate.TabIndex = 47
        Me.btnRate.TabStop = False
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(226, 35)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 250
        Me.txtObjectName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtObjectName.Size = New System.Drawing.Size(384, 20)
        Me.txtObjectName.TabIndex = 12
        Me.txtObjectName.TabStop = False
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Enabled = False
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N0"
        Me.nudOrglRate.IsCanEdit = False
        Me.nudOrglRate.Location = New System.Drawing.Point(944, 81)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N0"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.ShowCloseButton = True
        Me.nudOrglRate.Size = New System.Drawing.Size(97, 20)
        Me.nudOrglRate.TabIndex = 47
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.Enabled = False
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(892, 81)
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(50, 20)
        Me.cmbOrglID.TabIndex = 46
        Me.cmbOrglID.ToolTip = "Nhấn chuột phải để gọi menu"
        Me.LabelControl6.Location = New System.Drawing.Point(796, 84)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl6.TabIndex = 45
        Me.LabelControl6.Text = "Mã nguyên tệ:"
        Me.cmbPaymentID.EditValue = ""
        Me.cmbPaymentID.EnterMoveNextControl = True
        Me.cmbPaymentID.IsCanEdit = True
        Me.cmbPaymentID.IsMenuHide = False
        Me.cmbPaymentID.Location = New System.Drawing.Point(510, 81)
        Me.cmbPaymentID.Name = "cmbPaymentID"
        Me.cmbPaymentID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPaymentID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaymentID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbPaymentID.Properties.MaxLength = 20
        Me.cmbPaymentID.Properties.NullText = ""
        Me.cmbPaymentID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPaymentID.TabIndex = 21
        Me.cmbPaymentID.ToolTip = "Nhấn chuột phải để gọi menu"
    End Sub

End Class
