Imports Welvotro.Libs
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.CL
Imports Welvotro.EV
Partial Public Class SM_frmDelivery
    Inherits JS_Form


#Region "Designer"
    <DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmDelivery))
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LabelControl10.Location = New System.Drawing.Point(422, 84)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 20
        Me.LabelControl10.Text = "Đ.khoản t.toán:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(14, 84)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 16
        Me.LabelControl5.Text = "Nhân viên BH:"
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(944, 35)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(120, 20)
        Me.txtiAppName.TabIndex = 41
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(226, 12)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = True
        Me.txtMRowID.Location = New System.Drawing.Point(14, 129)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 20
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 25
        Me.txtMRowID.TabStop = False
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2016, 6, 27, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(316, 12)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDocumentDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(252, 15)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl9.TabIndex = 3
        Me.LabelControl9.Text = "Ngày c.từ:"
        '
        'txtiClosedName
        '
        Me.txtiClosedName.EditValue = ""
        Me.txtiClosedName.Enabled = False
        Me.txtiClosedName.EnterMoveNextControl = True
        Me.txtiClosedName.IsASCII = False
        Me.txtiClosedName.IsCanEdit = False
        Me.txtiClosedName.Location = New System.Drawing.Point(944, 58)
        Me.txtiClosedName.Name = "txtiClosedName"
        Me.txtiClosedName.Properties.MaxLength = 200
        Me.txtiClosedName.Size = New System.Drawing.Size(120, 20)
        Me.txtiClosedName.TabIndex = 44
        '
        'cmbiClosed
        '
        Me.cmbiClosed.EditValue = ""
        Me.cmbiClosed.Enabled = False
        Me.cmbiClosed.EnterMoveNextControl = True
        Me.cmbiClosed.IsCanEdit = False
        Me.cmbiClosed.IsMenuHide = False
        Me.cmbiClosed.Location = New System.Drawing.Point(892, 58)
        Me.cmbiClosed.Name = "cmbiClosed"
        Me.cmbiClosed.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiClosed.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiClosed.Properties.NullText = ""
        Me.cmbiClosed.Size = New System.Drawing.Size(50, 20)
        Me.cmbiClosed.TabIndex = 43
        Me.cmbiClosed.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(796, 38)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl8.TabIndex = 39
        Me.LabelControl8.Text = "T.trạng x.duyệt:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(796, 61)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 42
        Me.LabelControl7.Text = "Trạng thái c.từ:"
        '
        'cmbiApp
        '
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.Enabled = False
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(892, 35)
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 40
        Me.cmbiApp.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(703, 12)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(85, 20)
        Me.cmbBranchID.TabIndex = 9
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(659, 15)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 108)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 22
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Khách hàng gd:"
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(103, 12)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(120, 20)
        Me.txtDocumentID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 15)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(1, 1)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(1344, 394)
        Me.dgcItem.TabIndex = 0
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.Name = "dgvItem"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.nudFactor1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl48)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl47)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl46)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl45)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(1, 395)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1344, 30)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudFactor
        '
        Me.nudFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor.Enabled = False
        Me.nudFactor.EnterMoveNextControl = True
        Me.nudFactor.FormatString = "N4"
        Me.nudFactor.IsCanEdit = False
        Me.nudFactor.Location = New System.Drawing.Point(754, 5)
        Me.nudFactor.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.Name = "nudFactor"
        Me.nudFactor.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor.Properties.Appearance.Options.UseFont = True
        Me.nudFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.EditFormat.FormatString = "N4"
        Me.nudFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.ReadOnly = True
        Me.nudFactor.Properties.ShowCloseButton = True
        Me.nudFactor.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor.TabIndex = 11
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(682, 8)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Hệ số 1->0:"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(1076, 5)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 20)
        Me.btnCalc.TabIndex = 14
        Me.btnCalc.TabStop = False
        Me.btnCalc.ToolTip = "Tính lại số lượng 2, 3 theo số lượng 1."
        '
        'nudFactor1
        '
        Me.nudFactor1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor1.Enabled = False
        Me.nudFactor1.EnterMoveNextControl = True
        Me.nudFactor1.FormatString = "N4"
        Me.nudFactor1.IsCanEdit = False
        Me.nudFactor1.Location = New System.Drawing.Point(950, 5)
        Me.nudFactor1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor1.Name = "nudFactor1"
        Me.nudFactor1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFactor1.Properties.Appearance.Options.UseFont = True
        Me.nudFactor1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor1.Properties.DisplayFormat.FormatString = "N4"
        Me.nudFactor1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.EditFormat.FormatString = "N4"
        Me.nudFactor1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor1.Properties.ReadOnly = True
        Me.nudFactor1.Properties.ShowCloseButton = True
        Me.nudFactor1.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor1.TabIndex = 13
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(878, 8)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label2.TabIndex = 12
        Me.JS_Label2.Text = "Hệ số 1->2:"
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.Enabled = False
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = True
        Me.txtUMID3.Location = New System.Drawing.Point(619, 5)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.MaxLength = 200
        Me.txtUMID3.Properties.ReadOnly = True
        Me.txtUMID3.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID3.TabIndex = 9
        Me.txtUMID3.TabStop = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(574, 8)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label1.TabIndex = 8
        Me.JS_Label1.Text = "ĐVT 3:"
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.Enabled = False
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = True
        Me.txtUMID2.Location = New System.Drawing.Point(508, 5)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.MaxLength = 200
        Me.txtUMID2.Properties.ReadOnly = True
        Me.txtUMID2.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID2.TabIndex = 7
        Me.txtUMID2.TabStop = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(463, 8)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl48.TabIndex = 6
        Me.LabelControl48.Text = "ĐVT 2:"
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = True
        Me.txtUMID1.Location = New System.Drawing.Point(397, 5)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.MaxLength = 200
        Me.txtUMID1.Properties.ReadOnly = True
        Me.txtUMID1.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID1.TabIndex = 5
        Me.txtUMID1.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(352, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl47.TabIndex = 4
        Me.LabelControl47.Text = "ĐVT 1:"
        '
        'txtUMID
        '
        Me.txtUMID.EditValue = ""
        Me.txtUMID.Enabled = False
        Me.txtUMID.EnterMoveNextControl = True
        Me.txtUMID.IsASCII = False
        Me.txtUMID.IsCanEdit = True
        Me.txtUMID.Location = New System.Drawing.Point(286, 5)
        Me.txtUMID.Name = "txtUMID"
        Me.txtUMID.Properties.MaxLength = 200
        Me.txtUMID.Properties.ReadOnly = True
        Me.txtUMID.Size = New System.Drawing.Size(60, 20)
        Me.txtUMID.TabIndex = 3
        Me.txtUMID.TabStop = False
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(228, 8)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl46.TabIndex = 2
        Me.LabelControl46.Text = "ĐVT bán:"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = True
        Me.txtItemID.Location = New System.Drawing.Point(74, 5)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.MaxLength = 200
        Me.txtItemID.Properties.ReadOnly = True
        Me.txtItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtItemID.TabIndex = 1
        Me.txtItemID.TabStop = False
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(13, 8)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl45.TabIndex = 0
        Me.LabelControl45.Text = "Mặt hàng:"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(655, 183)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(395, 155)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabEntry)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1350, 639)
        Me.pageDoc.Tag = "Document"
        Me.pageDoc.Text = "Chứng từ"
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions3.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions3, SerializableAppearanceObject3, "", "Ultilites", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 186)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageItem
        Me.tabDetail.Size = New System.Drawing.Size(1348, 452)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageItem, Me.pageAcct, Me.pageCom})
        '
        'pageAcct
        '
        Me.pageAcct.Controls.Add(Me.dgcAcct)
        Me.pageAcct.Name = "pageAcct"
        Me.pageAcct.Size = New System.Drawing.Size(1346, 426)
        Me.pageAcct.Tag = "Account"
        Me.pageAcct.Text = "5.Hạch toán"
        Me.pageAcct.Tooltip = "Ctrl+5"
        '
        'dgcAcct
        '
        Me.dgcAcct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcAcct.Location = New System.Drawing.Point(0, 0)
        Me.dgcAcct.MainView = Me.dgvAcct
        Me.dgcAcct.Name = "dgcAcct"
        Me.dgcAcct.Size = New System.Drawing.Size(1346, 426)
        Me.dgcAcct.TabIndex = 1
        Me.dgcAcct.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvAcct})
        '
        'dgvAcct
        '
        Me.dgvAcct.GridControl = Me.dgcAcct
        Me.dgvAcct.Name = "dgvAcct"
        '
        'pageCom
        '
        Me.pageCom.Controls.Add(Me.dgcCom)
        Me.pageCom.Name = "pageCom"
        Me.pageCom.Size = New System.Drawing.Size(1346, 426)
        Me.pageCom.Tag = "Commission"
        Me.pageCom.Text = "6.Chi phí bán hàng"
        Me.pageCom.Tooltip = "Hoa hồng bán hàng "
        '
        'dgcCom
        '
        Me.dgcCom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcCom.Location = New System.Drawing.Point(0, 0)
        Me.dgcCom.MainView = Me.dgvCom
        Me.dgcCom.Name = "dgcCom"
        Me.dgcCom.Size = New System.Drawing.Size(1346, 426)
        Me.dgcCom.TabIndex = 2
        Me.dgcCom.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvCom})
        '
        'dgvCom
        '
        Me.dgvCom.GridControl = Me.dgcCom
        Me.dgvCom.Name = "dgvCom"
        '
        'tabEntry
        '
        Me.tabEntry.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions4.Image = My.Resources.Resources.createfromselection_16x16
        EditorButtonImageOptions5.Image = My.Resources.Resources.refresh_16x16
        EditorButtonImageOptions1.Image = My.Resources.Resources.editcomment_16x16
        Me.tabEntry.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Đọc mã vạch", -1, True, True, EditorButtonImageOptions2, SerializableAppearanceObject4, "Quét mã vạch đóng gói", "BC", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions4, SerializableAppearanceObject5, "Quét mã định danh (F11)", "SB", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions5, SerializableAppearanceObject6, "Tải lại danh mục hàng", "Reload", Nothing), New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "Gửi tin SMS", "SMS", Nothing)})
        Me.tabEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEntry.Location = New System.Drawing.Point(1, 1)
        Me.tabEntry.Margin = New System.Windows.Forms.Padding(0)
        Me.tabEntry.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.Name = "tabEntry"
        Me.tabEntry.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[False]
        Me.tabEntry.SelectedTabPage = Me.pageGeneral
        Me.tabEntry.Size = New System.Drawing.Size(1348, 185)
        Me.tabEntry.TabIndex = 0
        Me.tabEntry.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral, Me.pageInv, Me.pageDev})
        '
        'pageInv
        '
        Me.pageInv.Controls.Add(Me.JS_Label8)
        Me.pageInv.Controls.Add(Me.txtInvForm)
        Me.pageInv.Controls.Add(Me.btnBank)
        Me.pageInv.Controls.Add(Me.btnInvNo)
        Me.pageInv.Controls.Add(Me.cmbCostAcctID)
        Me.pageInv.Controls.Add(Me.chkIsVatCost)
        Me.pageInv.Controls.Add(Me.JS_GroupControl2)
        Me.pageInv.Controls.Add(Me.txtInvRemark)
        Me.pageInv.Controls.Add(Me.LabelControl29)
        Me.pageInv.Controls.Add(Me.txtInvMode)
        Me.pageInv.Controls.Add(Me.LabelControl28)
        Me.pageInv.Controls.Add(Me.txtInvBuyer)
        Me.pageInv.Controls.Add(Me.LabelControl27)
        Me.pageInv.Controls.Add(Me.txtInvCode)
        Me.pageInv.Controls.Add(Me.LabelControl26)
        Me.pageInv.Controls.Add(Me.txtInvAddr)
        Me.pageInv.Controls.Add(Me.LabelControl25)
        Me.pageInv.Controls.Add(Me.txtInvName)
        Me.pageInv.Controls.Add(Me.LabelControl24)
        Me.pageInv.Controls.Add(Me.cldInvDate)
        Me.pageInv.Controls.Add(Me.LabelControl20)
        Me.pageInv.Controls.Add(Me.txtInvNo)
        Me.pageInv.Controls.Add(Me.LabelControl19)
        Me.pageInv.Controls.Add(Me.txtInvSeri)
        Me.pageInv.Controls.Add(Me.LabelControl18)
        Me.pageInv.Controls.Add(Me.txtInvIDNo)
        Me.pageInv.Name = "pageInv"
        Me.pageInv.Size = New System.Drawing.Size(1346, 159)
        Me.pageInv.Tag = "Invoice info"
        Me.pageInv.Text = "2.Thông tin hóa đơn"
        Me.pageInv.Tooltip = "Ctrl+2"
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(247, 82)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(72, 14)
        Me.JS_Label8.TabIndex = 14
        Me.JS_Label8.Text = "Số căn cước:"
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = False
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(121, 10)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtInvForm.Properties.MaxLength = 15
        Me.txtInvForm.Size = New System.Drawing.Size(91, 20)
        Me.txtInvForm.TabIndex = 1
        '
        'btnBank
        '
        Me.btnBank.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBank.ImageOptions.Image = CType(resources.GetObject("btnBank.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBank.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnBank.IsCanEdit = False
        Me.btnBank.Location = New System.Drawing.Point(663, 79)
        Me.btnBank.MenuStrip = Nothing
        Me.btnBank.Name = "btnBank"
        Me.btnBank.Size = New System.Drawing.Size(20, 20)
        Me.btnBank.TabIndex = 18
        Me.btnBank.ToolTip = "Chọn Số tài khoản ngân hàng của khách"
        '
        'btnInvNo
        '
        Me.btnInvNo.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnInvNo.ImageOptions.Image = CType(resources.GetObject("btnInvNo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInvNo.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnInvNo.IsCanEdit = False
        Me.btnInvNo.Location = New System.Drawing.Point(473, 10)
        Me.btnInvNo.MenuStrip = Nothing
        Me.btnInvNo.Name = "btnInvNo"
        Me.btnInvNo.Size = New System.Drawing.Size(20, 20)
        Me.btnInvNo.TabIndex = 5
        Me.btnInvNo.TabStop = False
        '
        'cmbCostAcctID
        '
        Me.cmbCostAcctID.EditValue = ""
        Me.cmbCostAcctID.EnterMoveNextControl = True
        Me.cmbCostAcctID.IsCanEdit = True
        Me.cmbCostAcctID.IsMenuHide = False
        Me.cmbCostAcctID.Location = New System.Drawing.Point(583, 102)
        Me.cmbCostAcctID.Name = "cmbCostAcctID"
        Me.cmbCostAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCostAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbCostAcctID.Properties.MaxLength = 5
        Me.cmbCostAcctID.Properties.NullText = ""
        Me.cmbCostAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbCostAcctID.TabIndex = 22
        Me.cmbCostAcctID.ToolTip = "Tài khoản chi phí thuế GTGT"
        '
        'chkIsVatCost
        '
        Me.chkIsVatCost.EnterMoveNextControl = True
        Me.chkIsVatCost.IsCanEdit = True
        Me.chkIsVatCost.Location = New System.Drawing.Point(408, 102)
        Me.chkIsVatCost.Name = "chkIsVatCost"
        Me.chkIsVatCost.Properties.AutoHeight = False
        Me.chkIsVatCost.Properties.AutoWidth = True
        Me.chkIsVatCost.Properties.Caption = "Không thu tiền thuế GTGT"
        Me.chkIsVatCost.Size = New System.Drawing.Size(172, 20)
        Me.chkIsVatCost.TabIndex = 21
        Me.chkIsVatCost.Value = 0
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.txtInvoice)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusItem)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl35)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusText)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl34)
        Me.JS_GroupControl2.Controls.Add(Me.cmbCusNationID)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl33)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusTruck)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl32)
        Me.JS_GroupControl2.Controls.Add(Me.cldCusDate)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl31)
        Me.JS_GroupControl2.Controls.Add(Me.txtCusNo)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl30)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(695, 10)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(403, 135)
        Me.JS_GroupControl2.TabIndex = 25
        Me.JS_GroupControl2.Text = "Tờ khai hải quan:"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'txtInvoice
        '
        Me.txtInvoice.EditValue = ""
        Me.txtInvoice.EnterMoveNextControl = True
        Me.txtInvoice.IsASCII = False
        Me.txtInvoice.IsCanEdit = True
        Me.txtInvoice.Location = New System.Drawing.Point(66, 50)
        Me.txtInvoice.Name = "txtInvoice"
        Me.txtInvoice.Properties.MaxLength = 20
        Me.txtInvoice.Size = New System.Drawing.Size(119, 20)
        Me.txtInvoice.TabIndex = 5
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(12, 53)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label6.TabIndex = 4
        Me.JS_Label6.Text = "Invoices:"
        '
        'txtCusItem
        '
        Me.txtCusItem.EditValue = ""
        Me.txtCusItem.EnterMoveNextControl = True
        Me.txtCusItem.IsASCII = False
        Me.txtCusItem.IsCanEdit = True
        Me.txtCusItem.Location = New System.Drawing.Point(85, 96)
        Me.txtCusItem.Name = "txtCusItem"
        Me.txtCusItem.Properties.MaxLength = 100
        Me.txtCusItem.Size = New System.Drawing.Size(304, 20)
        Me.txtCusItem.TabIndex = 13
        '
        'LabelControl35
        '
        Me.LabelControl35.Location = New System.Drawing.Point(12, 99)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl35.TabIndex = 12
        Me.LabelControl35.Text = "Hàng hóa:"
        '
        'txtCusText
        '
        Me.txtCusText.EditValue = ""
        Me.txtCusText.EnterMoveNextControl = True
        Me.txtCusText.IsASCII = False
        Me.txtCusText.IsCanEdit = True
        Me.txtCusText.Location = New System.Drawing.Point(253, 73)
        Me.txtCusText.Name = "txtCusText"
        Me.txtCusText.Properties.MaxLength = 100
        Me.txtCusText.Size = New System.Drawing.Size(136, 20)
        Me.txtCusText.TabIndex = 11
        '
        'LabelControl34
        '
        Me.LabelControl34.Location = New System.Drawing.Point(191, 76)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl34.TabIndex = 10
        Me.LabelControl34.Text = "Tính chất:"
        '
        'cmbCusNationID
        '
        Me.cmbCusNationID.EditValue = ""
        Me.cmbCusNationID.EnterMoveNextControl = True
        Me.cmbCusNationID.IsCanEdit = True
        Me.cmbCusNationID.IsMenuHide = False
        Me.cmbCusNationID.Location = New System.Drawing.Point(289, 50)
        Me.cmbCusNationID.Name = "cmbCusNationID"
        Me.cmbCusNationID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCusNationID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCusNationID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbCusNationID.Properties.MaxLength = 20
        Me.cmbCusNationID.Properties.NullText = ""
    End Sub
#End Region

End Class
