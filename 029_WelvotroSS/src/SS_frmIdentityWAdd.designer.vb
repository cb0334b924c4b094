Partial Public Class SS_frmIdentityWAdd
    Inherits Libs.JS_Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GroupBoxButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grbOrder = New Welvotro.Libs.JS_GroupControl()
        Me.slkContNo = New Welvotro.Libs.JS_Search()
        Me.dgvContNo = New Welvotro.Libs.JS_GridView()
        Me.nudPalletKg = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label15 = New Welvotro.Libs.JS_Label()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.nudMistakes = New Welvotro.Libs.JS_CalcEdit()
        Me.slkEmp4ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView4 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp3ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView3 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp2ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView5 = New Welvotro.Libs.JS_GridView()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.slkEmp1ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView6 = New Welvotro.Libs.JS_GridView()
        Me.slkMachineID2 = New Welvotro.Libs.JS_Search()
        Me.JS_GridView2 = New Welvotro.Libs.JS_GridView()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.nudQtyQC = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQuantitative = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.nudKgPack1 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudKgPack2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudKgPack = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.optShift = New Welvotro.Libs.JS_RadioGroup()
        Me.slkAbcID = New Welvotro.Libs.JS_Search()
        Me.dgvAbcID = New Welvotro.Libs.JS_GridView()
        Me.cldWorkDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.slkDepartID = New Welvotro.Libs.JS_Search()
        Me.dgvDepartID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.slkItemID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView1 = New Welvotro.Libs.JS_GridView()
        Me.btnStop = New Welvotro.Libs.JS_Button()
        Me.chkIsAbc = New Welvotro.Libs.JS_CheckBox()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.lblUMID3 = New Welvotro.Libs.JS_Label()
        Me.lblUMID2 = New Welvotro.Libs.JS_Label()
        Me.lblUMID1 = New Welvotro.Libs.JS_Label()
        Me.nudQtyUM3 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.slkMachineID = New Welvotro.Libs.JS_Search()
        Me.dgvMachineID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.slkLocalID = New Welvotro.Libs.JS_Search()
        Me.dgvLocalID = New Welvotro.Libs.JS_GridView()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.btnRun = New Welvotro.Libs.JS_Button()
        Me.nudKgGross = New Welvotro.Libs.JS_CalcEdit()
        Me.txtItemName1 = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOrder.SuspendLayout()
        CType(Me.slkContNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvContNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPalletKg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMistakes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkMachineID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyQC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuantitative.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMachineID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbOrder
        '
        Me.grbOrder.Controls.Add(Me.slkContNo)
        Me.grbOrder.Controls.Add(Me.nudPalletKg)
        Me.grbOrder.Controls.Add(Me.JS_Label15)
        Me.grbOrder.Controls.Add(Me.JS_Label14)
        Me.grbOrder.Controls.Add(Me.JS_Label12)
        Me.grbOrder.Controls.Add(Me.nudMistakes)
        Me.grbOrder.Controls.Add(Me.slkEmp4ID)
        Me.grbOrder.Controls.Add(Me.slkEmp3ID)
        Me.grbOrder.Controls.Add(Me.slkEmp2ID)
        Me.grbOrder.Controls.Add(Me.JS_Label13)
        Me.grbOrder.Controls.Add(Me.slkEmp1ID)
        Me.grbOrder.Controls.Add(Me.slkMachineID2)
        Me.grbOrder.Controls.Add(Me.JS_Label11)
        Me.grbOrder.Controls.Add(Me.nudQtyQC)
        Me.grbOrder.Controls.Add(Me.nudQuantitative)
        Me.grbOrder.Controls.Add(Me.JS_Label9)
        Me.grbOrder.Controls.Add(Me.JS_Label6)
        Me.grbOrder.Controls.Add(Me.JS_Label7)
        Me.grbOrder.Controls.Add(Me.nudKgPack1)
        Me.grbOrder.Controls.Add(Me.nudKgPack2)
        Me.grbOrder.Controls.Add(Me.JS_Label8)
        Me.grbOrder.Controls.Add(Me.nudKgPack)
        Me.grbOrder.Controls.Add(Me.JS_Label10)
        Me.grbOrder.Controls.Add(Me.optShift)
        Me.grbOrder.Controls.Add(Me.slkAbcID)
        Me.grbOrder.Controls.Add(Me.cldWorkDate)
        Me.grbOrder.Controls.Add(Me.JS_Label2)
        Me.grbOrder.Controls.Add(Me.slkDepartID)
        Me.grbOrder.Controls.Add(Me.JS_Label1)
        Me.grbOrder.Controls.Add(Me.slkItemID)
        Me.grbOrder.Controls.Add(Me.btnStop)
        Me.grbOrder.Controls.Add(Me.chkIsAbc)
        Me.grbOrder.Controls.Add(Me.btnCalc)
        Me.grbOrder.Controls.Add(Me.lblUMID3)
        Me.grbOrder.Controls.Add(Me.lblUMID2)
        Me.grbOrder.Controls.Add(Me.lblUMID1)
        Me.grbOrder.Controls.Add(Me.nudQtyUM3)
        Me.grbOrder.Controls.Add(Me.nudQtyUM2)
        Me.grbOrder.Controls.Add(Me.nudQtyUM1)
        Me.grbOrder.Controls.Add(Me.slkMachineID)
        Me.grbOrder.Controls.Add(Me.JS_Label5)
        Me.grbOrder.Controls.Add(Me.slkLocalID)
        Me.grbOrder.Controls.Add(Me.cmbStoreID)
        Me.grbOrder.Controls.Add(Me.JS_Label4)
        Me.grbOrder.Controls.Add(Me.btnRun)
        Me.grbOrder.Controls.Add(Me.nudKgGross)
        Me.grbOrder.Controls.Add(Me.txtItemName1)
        Me.grbOrder.Controls.Add(Me.JS_Label3)
        GroupBoxButtonImageOptions1.Image = My.Resources.Resources.viewsetting_16x16
        Me.grbOrder.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, GroupBoxButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "Setup", -1)})
        Me.grbOrder.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbOrder.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbOrder.IsCanEdit = False
        Me.grbOrder.Location = New System.Drawing.Point(3, 3)
        Me.grbOrder.Name = "grbOrder"
        Me.grbOrder.Size = New System.Drawing.Size(595, 300)
        Me.grbOrder.TabIndex = 0
        Me.grbOrder.Text = "Đơn/lệnh"
        Me.grbOrder.Value = CType(0, Byte)
        '
        'slkContNo
        '
        Me.slkContNo.EnterMoveNextControl = True
        Me.slkContNo.IsCanEdit = False
        Me.slkContNo.IsMenuHide = False
        Me.slkContNo.Location = New System.Drawing.Point(68, 268)
        Me.slkContNo.Name = "slkContNo"
        Me.slkContNo.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkContNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkContNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkContNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkContNo.Properties.NullText = ""
        Me.slkContNo.Properties.PopupView = Me.dgvContNo
        Me.slkContNo.Properties.ShowClearButton = False
        Me.slkContNo.Properties.ValidateOnEnterKey = True
        Me.slkContNo.Size = New System.Drawing.Size(131, 20)
        Me.slkContNo.TabIndex = 43
        Me.slkContNo.ToolTip = "Máy sản xuất (Phụ)"
        '
        'dgvContNo
        '
        Me.dgvContNo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvContNo.Name = "dgvContNo"
        Me.dgvContNo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvContNo.OptionsView.ShowGroupPanel = False
        '
        'nudPalletKg
        '
        Me.nudPalletKg.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPalletKg.EnterMoveNextControl = True
        Me.nudPalletKg.FormatString = "N0"
        Me.nudPalletKg.IsCanEdit = False
        Me.nudPalletKg.Location = New System.Drawing.Point(344, 268)
        Me.nudPalletKg.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPalletKg.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPalletKg.Name = "nudPalletKg"
        Me.nudPalletKg.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPalletKg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPalletKg.Properties.Appearance.Options.UseFont = True
        Me.nudPalletKg.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudPalletKg.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudPalletKg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudPalletKg.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPalletKg.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPalletKg.Properties.EditFormat.FormatString = "N0"
        Me.nudPalletKg.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPalletKg.Properties.ShowCloseButton = True
        Me.nudPalletKg.Size = New System.Drawing.Size(56, 20)
        Me.nudPalletKg.TabIndex = 45
        Me.nudPalletKg.ToolTip = "Trọng lượng Pallet (PackingList)"
        '
        'JS_Label15
        '
        Me.JS_Label15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label15.Appearance.Options.UseFont = True
        Me.JS_Label15.Location = New System.Drawing.Point(205, 271)
        Me.JS_Label15.Name = "JS_Label15"
        Me.JS_Label15.Size = New System.Drawing.Size(133, 14)
        Me.JS_Label15.TabIndex = 44
        Me.JS_Label15.Text = "Trọng lượng Pallet (Kg):"
        '
        'JS_Label14
        '
        Me.JS_Label14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label14.Appearance.Options.UseFont = True
        Me.JS_Label14.Location = New System.Drawing.Point(15, 271)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label14.TabIndex = 42
        Me.JS_Label14.Text = "Số Cont:"
        '
        'JS_Label12
        '
        Me.JS_Label12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label12.Appearance.Options.UseFont = True
        Me.JS_Label12.Location = New System.Drawing.Point(415, 271)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(33, 14)
        Me.JS_Label12.TabIndex = 46
        Me.JS_Label12.Text = "Số lỗi:"
        '
        'nudMistakes
        '
        Me.nudMistakes.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMistakes.EnterMoveNextControl = True
        Me.nudMistakes.FormatString = "N0"
        Me.nudMistakes.IsCanEdit = False
        Me.nudMistakes.Location = New System.Drawing.Point(454, 268)
        Me.nudMistakes.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMistakes.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMistakes.Name = "nudMistakes"
        Me.nudMistakes.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudMistakes.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMistakes.Properties.Appearance.Options.UseFont = True
        Me.nudMistakes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMistakes.Properties.DisplayFormat.FormatString = "N0"
        Me.nudMistakes.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMistakes.Properties.EditFormat.FormatString = "N0"
        Me.nudMistakes.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMistakes.Properties.ShowCloseButton = True
        Me.nudMistakes.Size = New System.Drawing.Size(70, 20)
        Me.nudMistakes.TabIndex = 47
        Me.nudMistakes.ToolTip = "Số lỗi hàng cuộn (PackingList)"
        '
        'slkEmp4ID
        '
        Me.slkEmp4ID.EnterMoveNextControl = True
        Me.slkEmp4ID.IsCanEdit = False
        Me.slkEmp4ID.IsMenuHide = False
        Me.slkEmp4ID.Location = New System.Drawing.Point(453, 245)
        Me.slkEmp4ID.Name = "slkEmp4ID"
        Me.slkEmp4ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp4ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp4ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp4ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp4ID.Properties.NullText = ""
        Me.slkEmp4ID.Properties.PopupView = Me.JS_GridView4
        Me.slkEmp4ID.Properties.ShowClearButton = False
        Me.slkEmp4ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp4ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp4ID.TabIndex = 41
        Me.slkEmp4ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView4
        '
        Me.JS_GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView4.Name = "JS_GridView4"
        Me.JS_GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView4.OptionsView.ShowGroupPanel = False
        '
        'slkEmp3ID
        '
        Me.slkEmp3ID.EnterMoveNextControl = True
        Me.slkEmp3ID.IsCanEdit = False
        Me.slkEmp3ID.IsMenuHide = False
        Me.slkEmp3ID.Location = New System.Drawing.Point(329, 245)
        Me.slkEmp3ID.Name = "slkEmp3ID"
        Me.slkEmp3ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp3ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp3ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp3ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp3ID.Properties.NullText = ""
        Me.slkEmp3ID.Properties.PopupView = Me.JS_GridView3
        Me.slkEmp3ID.Properties.ShowClearButton = False
        Me.slkEmp3ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp3ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp3ID.TabIndex = 40
        Me.slkEmp3ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView3
        '
        Me.JS_GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView3.Name = "JS_GridView3"
        Me.JS_GridView3.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView3.OptionsView.ShowGroupPanel = False
        '
        'slkEmp2ID
        '
        Me.slkEmp2ID.EnterMoveNextControl = True
        Me.slkEmp2ID.IsCanEdit = False
        Me.slkEmp2ID.IsMenuHide = False
        Me.slkEmp2ID.Location = New System.Drawing.Point(203, 245)
        Me.slkEmp2ID.Name = "slkEmp2ID"
        Me.slkEmp2ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp2ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp2ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp2ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp2ID.Properties.NullText = ""
        Me.slkEmp2ID.Properties.PopupView = Me.JS_GridView5
        Me.slkEmp2ID.Properties.ShowClearButton = False
        Me.slkEmp2ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp2ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp2ID.TabIndex = 39
        Me.slkEmp2ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView5
        '
        Me.JS_GridView5.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView5.Name = "JS_GridView5"
        Me.JS_GridView5.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView5.OptionsView.ShowGroupPanel = False
        '
        'JS_Label13
        '
        Me.JS_Label13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label13.Appearance.Options.UseFont = True
        Me.JS_Label13.Location = New System.Drawing.Point(15, 248)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label13.TabIndex = 37
        Me.JS_Label13.Text = "Nhân viên:"
        '
        'slkEmp1ID
        '
        Me.slkEmp1ID.EnterMoveNextControl = True
        Me.slkEmp1ID.IsCanEdit = False
        Me.slkEmp1ID.IsMenuHide = False
        Me.slkEmp1ID.Location = New System.Drawing.Point(79, 245)
        Me.slkEmp1ID.Name = "slkEmp1ID"
        Me.slkEmp1ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp1ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkEmp1ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp1ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp1ID.Properties.NullText = ""
        Me.slkEmp1ID.Properties.PopupView = Me.JS_GridView6
        Me.slkEmp1ID.Properties.ShowClearButton = False
        Me.slkEmp1ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp1ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp1ID.TabIndex = 38
        Me.slkEmp1ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView6
        '
        Me.JS_GridView6.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView6.Name = "JS_GridView6"
        Me.JS_GridView6.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView6.OptionsView.ShowGroupPanel = False
        '
        'slkMachineID2
        '
        Me.slkMachineID2.EnterMoveNextControl = True
        Me.slkMachineID2.IsCanEdit = False
        Me.slkMachineID2.IsMenuHide = False
        Me.slkMachineID2.Location = New System.Drawing.Point(216, 146)
        Me.slkMachineID2.Name = "slkMachineID2"
        Me.slkMachineID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMachineID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMachineID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMachineID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMachineID2.Properties.NullText = ""
        Me.slkMachineID2.Properties.PopupView = Me.JS_GridView2
        Me.slkMachineID2.Properties.ShowClearButton = False
        Me.slkMachineID2.Properties.ValidateOnEnterKey = True
        Me.slkMachineID2.Size = New System.Drawing.Size(131, 20)
        Me.slkMachineID2.TabIndex = 28
        Me.slkMachineID2.ToolTip = "Máy sản xuất (Phụ)"
        '
        'JS_GridView2
        '
        Me.JS_GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView2.Name = "JS_GridView2"
        Me.JS_GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView2.OptionsView.ShowGroupPanel = False
        '
        'JS_Label11
        '
        Me.JS_Label11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label11.Appearance.Options.UseFont = True
        Me.JS_Label11.Location = New System.Drawing.Point(232, 195)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label11.TabIndex = 33
        Me.JS_Label11.Text = "Số lượng:"
        '
        'nudQtyQC
        '
        Me.nudQtyQC.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyQC.Enabled = False
        Me.nudQtyQC.EnterMoveNextControl = True
        Me.nudQtyQC.FormatString = "N2"
        Me.nudQtyQC.IsCanEdit = False
        Me.nudQtyQC.Location = New System.Drawing.Point(291, 192)
        Me.nudQtyQC.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyQC.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyQC.Name = "nudQtyQC"
        Me.nudQtyQC.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyQC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyQC.Properties.Appearance.Options.UseFont = True
        Me.nudQtyQC.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyQC.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyQC.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyQC.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyQC.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyQC.Properties.ShowCloseButton = True
        Me.nudQtyQC.Size = New System.Drawing.Size(109, 20)
        Me.nudQtyQC.TabIndex = 34
        '
        'nudQuantitative
        '
        Me.nudQuantitative.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQuantitative.EnterMoveNextControl = True
        Me.nudQuantitative.FormatString = "N2"
        Me.nudQuantitative.IsCanEdit = True
        Me.nudQuantitative.Location = New System.Drawing.Point(291, 169)
        Me.nudQuantitative.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudQuantitative.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQuantitative.Name = "nudQuantitative"
        Me.nudQuantitative.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQuantitative.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQuantitative.Properties.Appearance.Options.UseFont = True
        Me.nudQuantitative.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQuantitative.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQuantitative.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQuantitative.Properties.EditFormat.FormatString = "N2"
        Me.nudQuantitative.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQuantitative.Properties.ShowCloseButton = True
        Me.nudQuantitative.Size = New System.Drawing.Size(109, 20)
        Me.nudQuantitative.TabIndex = 30
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(17, 172)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(268, 14)
        Me.JS_Label9.TabIndex = 29
        Me.JS_Label9.Text = "Định lượng thực tế do QC ghi (g/(cái/bộ/m/...)):"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(407, 126)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(102, 14)
        Me.JS_Label6.TabIndex = 11
        Me.JS_Label6.Text = "Tổng T.lg b.b/p.k:"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(407, 103)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label7.TabIndex = 9
        Me.JS_Label7.Text = "T.lg phụ kiện v.c:"
        '
        'nudKgPack1
        '
        Me.nudKgPack1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack1.EnterMoveNextControl = True
        Me.nudKgPack1.FormatString = "N1"
        Me.nudKgPack1.IsCanEdit = False
        Me.nudKgPack1.Location = New System.Drawing.Point(513, 77)
        Me.nudKgPack1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack1.Name = "nudKgPack1"
        Me.nudKgPack1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgPack1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgPack1.Properties.Appearance.Options.UseFont = True
        Me.nudKgPack1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgPack1.Properties.DisplayFormat.FormatString = "N1"
        Me.nudKgPack1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack1.Properties.EditFormat.FormatString = "N1"
        Me.nudKgPack1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack1.Properties.ShowCloseButton = True
        Me.nudKgPack1.Size = New System.Drawing.Size(60, 20)
        Me.nudKgPack1.TabIndex = 8
        Me.nudKgPack1.ToolTip = "Trọng lượng bao bì, phụ kiện luôn nhập/xuất kèm hàng"
        '
        'nudKgPack2
        '
        Me.nudKgPack2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack2.EnterMoveNextControl = True
        Me.nudKgPack2.FormatString = "N1"
        Me.nudKgPack2.IsCanEdit = False
        Me.nudKgPack2.Location = New System.Drawing.Point(513, 100)
        Me.nudKgPack2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack2.Name = "nudKgPack2"
        Me.nudKgPack2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgPack2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgPack2.Properties.Appearance.Options.UseFont = True
        Me.nudKgPack2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgPack2.Properties.DisplayFormat.FormatString = "N1"
        Me.nudKgPack2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack2.Properties.EditFormat.FormatString = "N1"
        Me.nudKgPack2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack2.Properties.ShowCloseButton = True
        Me.nudKgPack2.Size = New System.Drawing.Size(60, 20)
        Me.nudKgPack2.TabIndex = 10
        Me.nudKgPack2.ToolTip = "Trọng lượng bao bì, phụ kiện chỉ sử dụng khi cân hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(không xuất k" &
    "èm hàng khi xuất)"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(407, 80)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(93, 14)
        Me.JS_Label8.TabIndex = 7
        Me.JS_Label8.Text = "T.lg bao bì đ.gói:"
        '
        'nudKgPack
        '
        Me.nudKgPack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack.Enabled = False
        Me.nudKgPack.EnterMoveNextControl = True
        Me.nudKgPack.FormatString = "N1"
        Me.nudKgPack.IsCanEdit = False
        Me.nudKgPack.Location = New System.Drawing.Point(513, 123)
        Me.nudKgPack.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgPack.Name = "nudKgPack"
        Me.nudKgPack.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgPack.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgPack.Properties.Appearance.Options.UseFont = True
        Me.nudKgPack.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgPack.Properties.DisplayFormat.FormatString = "N1"
        Me.nudKgPack.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack.Properties.EditFormat.FormatString = "N1"
        Me.nudKgPack.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgPack.Properties.ShowCloseButton = True
        Me.nudKgPack.Size = New System.Drawing.Size(60, 20)
        Me.nudKgPack.TabIndex = 12
        Me.nudKgPack.ToolTip = "Tổng trọng lượng bao bì, phụ kiện"
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.Location = New System.Drawing.Point(15, 221)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(17, 14)
        Me.JS_Label10.TabIndex = 35
        Me.JS_Label10.Text = "Ca:"
        Me.JS_Label10.ToolTip = "Ngày chấm công, tính lương"
        '
        'optShift
        '
        Me.optShift.EditValue = ""
        Me.optShift.EnterMoveNextControl = True
        Me.optShift.IsCanEdit = False
        Me.optShift.Location = New System.Drawing.Point(38, 215)
        Me.optShift.Name = "optShift"
        Me.optShift.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShift.Properties.Appearance.Options.UseBackColor = True
        Me.optShift.Properties.Appearance.Options.UseFont = True
        Me.optShift.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optShift.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optShift.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("1N1", "Ca ngày: Trong giờ"), New DevExpress.XtraEditors.Controls.RadioGroupItem("1N2", "Ca ngày: Ngoài giờ"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D1", "Ca đêm: Trong giờ"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D2", "Ca đêm: Ngoài giờ")})
        Me.optShift.Size = New System.Drawing.Size(535, 27)
        Me.optShift.TabIndex = 36
        '
        'slkAbcID
        '
        Me.slkAbcID.EnterMoveNextControl = True
        Me.slkAbcID.IsCanEdit = False
        Me.slkAbcID.IsMenuHide = False
        Me.slkAbcID.Location = New System.Drawing.Point(255, 31)
        Me.slkAbcID.Name = "slkAbcID"
        Me.slkAbcID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAbcID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAbcID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkAbcID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkAbcID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkAbcID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkAbcID.Properties.NullText = ""
        Me.slkAbcID.Properties.PopupView = Me.dgvAbcID
        Me.slkAbcID.Properties.ShowClearButton = False
        Me.slkAbcID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkAbcID.Properties.ValidateOnEnterKey = True
        Me.slkAbcID.Size = New System.Drawing.Size(119, 20)
        Me.slkAbcID.TabIndex = 2
        '
        'dgvAbcID
        '
        Me.dgvAbcID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvAbcID.Name = "dgvAbcID"
        Me.dgvAbcID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvAbcID.OptionsView.ShowGroupPanel = False
        '
        'cldWorkDate
        '
        Me.cldWorkDate.EditValue = Nothing
        Me.cldWorkDate.EnterMoveNextControl = True
        Me.cldWorkDate.IsCanEdit = False
        Me.cldWorkDate.Location = New System.Drawing.Point(104, 192)
        Me.cldWorkDate.Name = "cldWorkDate"
        Me.cldWorkDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldWorkDate.Properties.Appearance.Options.UseFont = True
        Me.cldWorkDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.cldWorkDate.Properties.MaskSettings.Set("useAdvancingCaret", True)
        Me.cldWorkDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldWorkDate.Size = New System.Drawing.Size(106, 20)
        Me.cldWorkDate.TabIndex = 32
        Me.cldWorkDate.ToolTip = "Nên nhập theo ngày tính/chấm công"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(17, 195)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(81, 14)
        Me.JS_Label2.TabIndex = 31
        Me.JS_Label2.Text = "Ngày sản xuất:"
        '
        'slkDepartID
        '
        Me.slkDepartID.EnterMoveNextControl = True
        Me.slkDepartID.IsCanEdit = False
        Me.slkDepartID.IsMenuHide = False
        Me.slkDepartID.Location = New System.Drawing.Point(79, 100)
        Me.slkDepartID.Name = "slkDepartID"
        Me.slkDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDepartID.Properties.NullText = ""
        Me.slkDepartID.Properties.PopupView = Me.dgvDepartID
        Me.slkDepartID.Properties.ShowClearButton = False
        Me.slkDepartID.Properties.ValidateOnEnterKey = True
        Me.slkDepartID.Size = New System.Drawing.Size(131, 20)
        Me.slkDepartID.TabIndex = 22
        Me.slkDepartID.ToolTip = "Vị trí lưu kho"
        '
        'dgvDepartID
        '
        Me.dgvDepartID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDepartID.Name = "dgvDepartID"
        Me.dgvDepartID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDepartID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 103)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label1.TabIndex = 21
        Me.JS_Label1.Text = "Bộ phận:"
        '
        'slkItemID
        '
        Me.slkItemID.EnterMoveNextControl = True
        Me.slkItemID.IsCanEdit = False
        Me.slkItemID.IsMenuHide = False
        Me.slkItemID.Location = New System.Drawing.Point(79, 31)
        Me.slkItemID.Name = "slkItemID"
        Me.slkItemID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkItemID.Properties.NullText = ""
        Me.slkItemID.Properties.PopupView = Me.JS_GridView1
        Me.slkItemID.Properties.ShowClearButton = False
        Me.slkItemID.Properties.ValidateOnEnterKey = True
        Me.slkItemID.Size = New System.Drawing.Size(169, 20)
        Me.slkItemID.TabIndex = 1
        Me.slkItemID.ToolTip = "Máy sản xuất"
        '
        'JS_GridView1
        '
        Me.JS_GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView1.Name = "JS_GridView1"
        Me.JS_GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView1.OptionsView.ShowGroupPanel = False
        '
        'btnStop
        '
        Me.btnStop.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Appearance.Options.UseFont = True
        Me.btnStop.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnStop.ImageOptions.Image = My.Resources.Resources.pause_16x16
        Me.btnStop.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnStop.IsCanEdit = False
        Me.btnStop.Location = New System.Drawing.Point(543, 53)
        Me.btnStop.MenuStrip = Nothing
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(30, 20)
        Me.btnStop.TabIndex = 5
        Me.btnStop.TabStop = False
        Me.btnStop.ToolTip = "Tạm dừng (F3)"
        '
        'chkIsAbc
        '
        Me.chkIsAbc.Enabled = False
        Me.chkIsAbc.EnterMoveNextControl = True
        Me.chkIsAbc.IsCanEdit = False
        Me.chkIsAbc.Location = New System.Drawing.Point(380, 31)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAbc.Properties.Appearance.Options.UseFont = True
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = ""
        Me.chkIsAbc.Size = New System.Drawing.Size(20, 20)
        Me.chkIsAbc.TabIndex = 3
        Me.chkIsAbc.TabStop = False
        Me.chkIsAbc.Value = 0
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(407, 146)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 66)
        Me.btnCalc.TabIndex = 13
        Me.btnCalc.ToolTip = "Tính số lượng cho Đvt không phải là KG"
        '
        'lblUMID3
        '
        Me.lblUMID3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID3.Appearance.Options.UseFont = True
        Me.lblUMID3.Location = New System.Drawing.Point(543, 195)
        Me.lblUMID3.Name = "lblUMID3"
        Me.lblUMID3.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID3.TabIndex = 19
        Me.lblUMID3.Text = "Đvt 3"
        '
        'lblUMID2
        '
        Me.lblUMID2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID2.Appearance.Options.UseFont = True
        Me.lblUMID2.Location = New System.Drawing.Point(543, 172)
        Me.lblUMID2.Name = "lblUMID2"
        Me.lblUMID2.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID2.TabIndex = 17
        Me.lblUMID2.Text = "Đvt 2"
        '
        'lblUMID1
        '
        Me.lblUMID1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID1.Appearance.Options.UseFont = True
        Me.lblUMID1.Location = New System.Drawing.Point(543, 149)
        Me.lblUMID1.Name = "lblUMID1"
        Me.lblUMID1.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID1.TabIndex = 15
        Me.lblUMID1.Text = "Đvt 1"
        '
        'nudQtyUM3
        '
        Me.nudQtyUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM3.Enabled = False
        Me.nudQtyUM3.EnterMoveNextControl = True
        Me.nudQtyUM3.FormatString = "N2"
        Me.nudQtyUM3.IsCanEdit = False
        Me.nudQtyUM3.Location = New System.Drawing.Point(437, 192)
        Me.nudQtyUM3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.Name = "nudQtyUM3"
        Me.nudQtyUM3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM3.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyUM3.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.ShowCloseButton = True
        Me.nudQtyUM3.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM3.TabIndex = 18
        '
        'nudQtyUM2
        '
        Me.nudQtyUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM2.Enabled = False
        Me.nudQtyUM2.EnterMoveNextControl = True
        Me.nudQtyUM2.FormatString = "N2"
        Me.nudQtyUM2.IsCanEdit = False
        Me.nudQtyUM2.Location = New System.Drawing.Point(437, 169)
        Me.nudQtyUM2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.Name = "nudQtyUM2"
        Me.nudQtyUM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM2.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyUM2.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.ShowCloseButton = True
        Me.nudQtyUM2.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM2.TabIndex = 16
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(437, 146)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudQtyUM1.Properties.Appearance.Options.UseFont = True
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM1.TabIndex = 14
        '
        'slkMachineID
        '
        Me.slkMachineID.EnterMoveNextControl = True
        Me.slkMachineID.IsCanEdit = False
        Me.slkMachineID.IsMenuHide = False
        Me.slkMachineID.Location = New System.Drawing.Point(79, 146)
        Me.slkMachineID.Name = "slkMachineID"
        Me.slkMachineID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMachineID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMachineID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMachineID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMachineID.Properties.NullText = ""
        Me.slkMachineID.Properties.PopupView = Me.dgvMachineID
        Me.slkMachineID.Properties.ShowClearButton = False
        Me.slkMachineID.Properties.ValidateOnEnterKey = True
        Me.slkMachineID.Size = New System.Drawing.Size(131, 20)
        Me.slkMachineID.TabIndex = 27
        Me.slkMachineID.ToolTip = "Máy sản xuất"
        '
        'dgvMachineID
        '
        Me.dgvMachineID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvMachineID.Name = "dgvMachineID"
        Me.dgvMachineID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvMachineID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(15, 149)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label5.TabIndex = 26
        Me.JS_Label5.Text = "Máy 1 - 2:"
        '
        'slkLocalID
        '
        Me.slkLocalID.EnterMoveNextControl = True
        Me.slkLocalID.IsCanEdit = False
        Me.slkLocalID.IsMenuHide = False
        Me.slkLocalID.Location = New System.Drawing.Point(216, 123)
        Me.slkLocalID.Name = "slkLocalID"
        Me.slkLocalID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkLocalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkLocalID.Properties.NullText = ""
        Me.slkLocalID.Properties.PopupView = Me.dgvLocalID
        Me.slkLocalID.Properties.ShowClearButton = False
        Me.slkLocalID.Properties.ValidateOnEnterKey = True
        Me.slkLocalID.Size = New System.Drawing.Size(182, 20)
        Me.slkLocalID.TabIndex = 25
        Me.slkLocalID.ToolTip = "Vị trí lưu kho"
        '
        'dgvLocalID
        '
        Me.dgvLocalID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvLocalID.Name = "dgvLocalID"
        Me.dgvLocalID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvLocalID.OptionsView.ShowGroupPanel = False
        '
        'cmbStoreID
        '
        Me.cmbStoreID.EditValue = ""
        Me.cmbStoreID.EnterMoveNextControl = True
        Me.cmbStoreID.IsCanEdit = False
        Me.cmbStoreID.IsMenuHide = False
        Me.cmbStoreID.Location = New System.Drawing.Point(79, 123)
        Me.cmbStoreID.Name = "cmbStoreID"
        Me.cmbStoreID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbStoreID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStoreID.Properties.Appearance.Options.UseFont = True
        Me.cmbStoreID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStoreID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStoreID.Properties.DropDownRows = 10
        Me.cmbStoreID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbStoreID.Size = New System.Drawing.Size(131, 20)
        Me.cmbStoreID.TabIndex = 24
        Me.cmbStoreID.ToolTip = "Mã kho nhập/xuất"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(15, 126)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(60, 14)
        Me.JS_Label4.TabIndex = 23
        Me.JS_Label4.Text = "Kho - vị trí:"
        '
        'btnRun
        '
        Me.btnRun.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Appearance.Options.UseFont = True
        Me.btnRun.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRun.ImageOptions.Image = My.Resources.Resources.play_16x16
        Me.btnRun.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRun.IsCanEdit = False
        Me.btnRun.Location = New System.Drawing.Point(543, 31)
        Me.btnRun.MenuStrip = Nothing
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(30, 20)
        Me.btnRun.TabIndex = 6
        Me.btnRun.TabStop = False
        Me.btnRun.ToolTip = "Lấy dữ liệu từ Cân (F2)"
        '
        'nudKgGross
        '
        Me.nudKgGross.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgGross.EnterMoveNextControl = True
        Me.nudKgGross.FormatString = "N2"
        Me.nudKgGross.IsCanEdit = False
        Me.nudKgGross.Location = New System.Drawing.Point(407, 31)
        Me.nudKgGross.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.Name = "nudKgGross"
        Me.nudKgGross.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgGross.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgGross.Properties.Appearance.Options.UseFont = True
        Me.nudKgGross.Properties.Appearance.Options.UseTextOptions = True
        Me.nudKgGross.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudKgGross.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudKgGross.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKgGross.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.EditFormat.FormatString = "N2"
        Me.nudKgGross.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.ShowCloseButton = True
        Me.nudKgGross.Size = New System.Drawing.Size(130, 42)
        Me.nudKgGross.TabIndex = 4
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(79, 54)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(319, 43)
        Me.txtItemName1.TabIndex = 20
        Me.txtItemName1.ToolTip = "Tên hàng"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 34)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 0
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = My.Resources.Resources.apply_16x16
        Me.JS_ActionBar1.AddText = "In và tiếp tục"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = My.Resources.Resources.Home
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = Nothing
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = Nothing
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 311)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = Nothing
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = My.Resources.Resources.apply_16x16
        Me.JS_ActionBar1.SaveText = "In và đóng"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(595, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = Nothing
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'SS_frmIdentityWAdd
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(601, 352)
        Me.Controls.Add(Me.grbOrder)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmIdentityWAdd"
        Me.Text = "Cấp mã định danh"
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOrder.ResumeLayout(False)
        Me.grbOrder.PerformLayout()
        CType(Me.slkContNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvContNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPalletKg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMistakes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkMachineID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyQC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuantitative.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMachineID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
