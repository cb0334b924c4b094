<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmScaleItem
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmScaleItem))
        Me.grbOrder = New Welvotro.Libs.JS_GroupControl()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.nudKgPack1 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudKgPack2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudKgPack = New Welvotro.Libs.JS_CalcEdit()
        Me.slkAbcID = New Welvotro.Libs.JS_Search()
        Me.dgvAbcID = New Welvotro.Libs.JS_GridView()
        Me.txtBarcode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.btnStop = New Welvotro.Libs.JS_Button()
        Me.chkIsAbc = New Welvotro.Libs.JS_CheckBox()
        Me.btnLocal = New Welvotro.Libs.JS_Button()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.txtRdRowID = New Welvotro.Libs.JS_TextBox()
        Me.lblUMID3 = New Welvotro.Libs.JS_Label()
        Me.lblUMID2 = New Welvotro.Libs.JS_Label()
        Me.lblUMID1 = New Welvotro.Libs.JS_Label()
        Me.nudQtyUM3 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.slkLocalID = New Welvotro.Libs.JS_Search()
        Me.dgvLocalID = New Welvotro.Libs.JS_GridView()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.btnRun = New Welvotro.Libs.JS_Button()
        Me.nudKgGross = New Welvotro.Libs.JS_CalcEdit()
        Me.txtItemName1 = New Welvotro.Libs.JS_MemoText()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtEntryID = New Welvotro.Libs.JS_TextButton()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        Me.dgcScan = New Welvotro.Libs.JS_GridControl()
        Me.dgvScan = New Welvotro.Libs.JS_GridView()
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOrder.SuspendLayout()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRdRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcScan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvScan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbOrder
        '
        Me.grbOrder.Controls.Add(Me.JS_Label6)
        Me.grbOrder.Controls.Add(Me.JS_Label7)
        Me.grbOrder.Controls.Add(Me.nudKgPack1)
        Me.grbOrder.Controls.Add(Me.nudKgPack2)
        Me.grbOrder.Controls.Add(Me.JS_Label2)
        Me.grbOrder.Controls.Add(Me.nudKgPack)
        Me.grbOrder.Controls.Add(Me.slkAbcID)
        Me.grbOrder.Controls.Add(Me.txtBarcode)
        Me.grbOrder.Controls.Add(Me.JS_Label1)
        Me.grbOrder.Controls.Add(Me.JS_Label8)
        Me.grbOrder.Controls.Add(Me.btnStop)
        Me.grbOrder.Controls.Add(Me.chkIsAbc)
        Me.grbOrder.Controls.Add(Me.btnLocal)
        Me.grbOrder.Controls.Add(Me.btnCalc)
        Me.grbOrder.Controls.Add(Me.txtRdRowID)
        Me.grbOrder.Controls.Add(Me.lblUMID3)
        Me.grbOrder.Controls.Add(Me.lblUMID2)
        Me.grbOrder.Controls.Add(Me.lblUMID1)
        Me.grbOrder.Controls.Add(Me.nudQtyUM3)
        Me.grbOrder.Controls.Add(Me.nudQtyUM2)
        Me.grbOrder.Controls.Add(Me.nudQtyUM1)
        Me.grbOrder.Controls.Add(Me.slkLocalID)
        Me.grbOrder.Controls.Add(Me.cmbStoreID)
        Me.grbOrder.Controls.Add(Me.JS_Label4)
        Me.grbOrder.Controls.Add(Me.btnRun)
        Me.grbOrder.Controls.Add(Me.nudKgGross)
        Me.grbOrder.Controls.Add(Me.txtItemName1)
        Me.grbOrder.Controls.Add(Me.txtItemID)
        Me.grbOrder.Controls.Add(Me.JS_Label3)
        Me.grbOrder.Controls.Add(Me.txtEntryID)
        ButtonImageOptions1.Image = My.Resources.Resources.viewsetting_16x16
        Me.grbOrder.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Button", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Khai báo thông số cân", -1, True, Nothing, True, False, True, "Setup", -1)})
        Me.grbOrder.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbOrder.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbOrder.IsCanEdit = False
        Me.grbOrder.Location = New System.Drawing.Point(3, 3)
        Me.grbOrder.Name = "grbOrder"
        Me.grbOrder.Size = New System.Drawing.Size(792, 189)
        Me.grbOrder.TabIndex = 0
        Me.grbOrder.Text = "Đơn đặt hàng/Yêu cầu nhập xuất"
        Me.grbOrder.Value = CType(0, Byte)
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(434, 82)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(102, 14)
        Me.JS_Label6.TabIndex = 21
        Me.JS_Label6.Text = "Tổng T.lg b.b/p.k:"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(434, 59)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label7.TabIndex = 19
        Me.JS_Label7.Text = "T.lg phụ kiện v.c:"
        '
        'nudKgPack1
        '
        Me.nudKgPack1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack1.EnterMoveNextControl = True
        Me.nudKgPack1.FormatString = "N1"
        Me.nudKgPack1.IsCanEdit = False
        Me.nudKgPack1.Location = New System.Drawing.Point(540, 33)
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
        Me.nudKgPack1.TabIndex = 18
        Me.nudKgPack1.ToolTip = "Trọng lượng bao bì, phụ kiện luôn nhập/xuất kèm hàng"
        '
        'nudKgPack2
        '
        Me.nudKgPack2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack2.EnterMoveNextControl = True
        Me.nudKgPack2.FormatString = "N1"
        Me.nudKgPack2.IsCanEdit = False
        Me.nudKgPack2.Location = New System.Drawing.Point(540, 56)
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
        Me.nudKgPack2.TabIndex = 20
        Me.nudKgPack2.ToolTip = "Trọng lượng bao bì, phụ kiện chỉ sử dụng khi cân hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(không xuất kèm hàng" &
    " khi xuất)"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(434, 36)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(93, 14)
        Me.JS_Label2.TabIndex = 17
        Me.JS_Label2.Text = "T.lg bao bì đ.gói:"
        '
        'nudKgPack
        '
        Me.nudKgPack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack.Enabled = False
        Me.nudKgPack.EnterMoveNextControl = True
        Me.nudKgPack.FormatString = "N1"
        Me.nudKgPack.IsCanEdit = False
        Me.nudKgPack.Location = New System.Drawing.Point(540, 79)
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
        Me.nudKgPack.TabIndex = 22
        Me.nudKgPack.ToolTip = "Tổng trọng lượng bao bì, phụ kiện"
        '
        'slkAbcID
        '
        Me.slkAbcID.EnterMoveNextControl = True
        Me.slkAbcID.IsCanEdit = False
        Me.slkAbcID.IsMenuHide = False
        Me.slkAbcID.Location = New System.Drawing.Point(253, 79)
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
        Me.slkAbcID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkAbcID.Properties.ValidateOnEnterKey = True
        Me.slkAbcID.Size = New System.Drawing.Size(119, 20)
        Me.slkAbcID.TabIndex = 9
        '
        'dgvAbcID
        '
        Me.dgvAbcID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvAbcID.Name = "dgvAbcID"
        Me.dgvAbcID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvAbcID.OptionsView.ShowGroupPanel = False
        '
        'txtBarcode
        '
        Me.txtBarcode.EditValue = ""
        Me.txtBarcode.EnterMoveNextControl = True
        Me.txtBarcode.IsASCII = True
        Me.txtBarcode.IsCanEdit = True
        Me.txtBarcode.Location = New System.Drawing.Point(92, 56)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Properties.Appearance.Options.UseFont = True
        Me.txtBarcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode.Properties.MaxLength = 25
        Me.txtBarcode.Size = New System.Drawing.Size(159, 20)
        Me.txtBarcode.TabIndex = 3
        Me.txtBarcode.ToolTip = "Nhập hoặc quét mã vạch hàng, mã vạch đóng gói"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(12, 59)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Mã vạch hàng:"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(12, 36)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label8.TabIndex = 0
        Me.JS_Label8.Text = "Đơn/yêu cầu:"
        '
        'btnStop
        '
        Me.btnStop.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Appearance.Options.UseFont = True
        Me.btnStop.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnStop.ImageOptions.Image = My.Resources.Resources.pause_16x16
        Me.btnStop.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnStop.IsCanEdit = False
        Me.btnStop.Location = New System.Drawing.Point(398, 56)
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
        Me.chkIsAbc.Location = New System.Drawing.Point(377, 79)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAbc.Properties.Appearance.Options.UseFont = True
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = ""
        Me.chkIsAbc.Size = New System.Drawing.Size(20, 20)
        Me.chkIsAbc.TabIndex = 10
        Me.chkIsAbc.TabStop = False
        Me.chkIsAbc.Value = 0
        '
        'btnLocal
        '
        Me.btnLocal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLocal.Appearance.Options.UseFont = True
        Me.btnLocal.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnLocal.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnLocal.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnLocal.IsCanEdit = False
        Me.btnLocal.Location = New System.Drawing.Point(408, 148)
        Me.btnLocal.MenuStrip = Nothing
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.Size = New System.Drawing.Size(20, 20)
        Me.btnLocal.TabIndex = 16
        Me.btnLocal.TabStop = False
        Me.btnLocal.ToolTip = "Xem và chọn vị trí lưu kho"
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(434, 102)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 66)
        Me.btnCalc.TabIndex = 23
        Me.btnCalc.TabStop = False
        Me.btnCalc.ToolTip = "Tính số lượng cho Đvt không phải là KG"
        '
        'txtRdRowID
        '
        Me.txtRdRowID.EditValue = ""
        Me.txtRdRowID.Enabled = False
        Me.txtRdRowID.EnterMoveNextControl = True
        Me.txtRdRowID.IsASCII = False
        Me.txtRdRowID.IsCanEdit = False
        Me.txtRdRowID.Location = New System.Drawing.Point(12, 102)
        Me.txtRdRowID.Name = "txtRdRowID"
        Me.txtRdRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRdRowID.Properties.Appearance.Options.UseFont = True
        Me.txtRdRowID.Size = New System.Drawing.Size(55, 20)
        Me.txtRdRowID.TabIndex = 11
        Me.txtRdRowID.TabStop = False
        '
        'lblUMID3
        '
        Me.lblUMID3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID3.Appearance.Options.UseFont = True
        Me.lblUMID3.Location = New System.Drawing.Point(570, 151)
        Me.lblUMID3.Name = "lblUMID3"
        Me.lblUMID3.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID3.TabIndex = 29
        Me.lblUMID3.Text = "Đvt 3"
        '
        'lblUMID2
        '
        Me.lblUMID2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID2.Appearance.Options.UseFont = True
        Me.lblUMID2.Location = New System.Drawing.Point(570, 128)
        Me.lblUMID2.Name = "lblUMID2"
        Me.lblUMID2.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID2.TabIndex = 27
        Me.lblUMID2.Text = "Đvt 2"
        '
        'lblUMID1
        '
        Me.lblUMID1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID1.Appearance.Options.UseFont = True
        Me.lblUMID1.Location = New System.Drawing.Point(570, 105)
        Me.lblUMID1.Name = "lblUMID1"
        Me.lblUMID1.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID1.TabIndex = 25
        Me.lblUMID1.Text = "Đvt 1"
        '
        'nudQtyUM3
        '
        Me.nudQtyUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM3.Enabled = False
        Me.nudQtyUM3.EnterMoveNextControl = True
        Me.nudQtyUM3.FormatString = "N2"
        Me.nudQtyUM3.IsCanEdit = False
        Me.nudQtyUM3.Location = New System.Drawing.Point(464, 148)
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
        Me.nudQtyUM3.TabIndex = 28
        '
        'nudQtyUM2
        '
        Me.nudQtyUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM2.Enabled = False
        Me.nudQtyUM2.EnterMoveNextControl = True
        Me.nudQtyUM2.FormatString = "N2"
        Me.nudQtyUM2.IsCanEdit = False
        Me.nudQtyUM2.Location = New System.Drawing.Point(464, 125)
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
        Me.nudQtyUM2.TabIndex = 26
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(464, 102)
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
        Me.nudQtyUM1.TabIndex = 24
        '
        'slkLocalID
        '
        Me.slkLocalID.EnterMoveNextControl = True
        Me.slkLocalID.IsCanEdit = False
        Me.slkLocalID.IsMenuHide = False
        Me.slkLocalID.Location = New System.Drawing.Point(218, 148)
        Me.slkLocalID.Name = "slkLocalID"
        Me.slkLocalID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkLocalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkLocalID.Properties.NullText = ""
        Me.slkLocalID.Properties.PopupView = Me.dgvLocalID
        Me.slkLocalID.Properties.ShowClearButton = False
        Me.slkLocalID.Properties.ValidateOnEnterKey = True
        Me.slkLocalID.Size = New System.Drawing.Size(184, 20)
        Me.slkLocalID.TabIndex = 15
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
        Me.cmbStoreID.Location = New System.Drawing.Point(92, 148)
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
        Me.cmbStoreID.Size = New System.Drawing.Size(120, 20)
        Me.cmbStoreID.TabIndex = 14
        Me.cmbStoreID.ToolTip = "Mã kho nhập/xuất"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(12, 151)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(60, 14)
        Me.JS_Label4.TabIndex = 13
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
        Me.btnRun.Location = New System.Drawing.Point(398, 33)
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
        Me.nudKgGross.Location = New System.Drawing.Point(253, 34)
        Me.nudKgGross.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgGross.Name = "nudKgGross"
        Me.nudKgGross.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgGross.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgGross.Properties.Appearance.Options.UseFont = True
        Me.nudKgGross.Properties.Appearance.Options.UseTextOptions = True
        Me.nudKgGross.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nudKgGross.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudKgGross.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKgGross.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.EditFormat.FormatString = "N2"
        Me.nudKgGross.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgGross.Properties.ShowCloseButton = True
        Me.nudKgGross.Size = New System.Drawing.Size(139, 42)
        Me.nudKgGross.TabIndex = 4
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(92, 102)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(336, 43)
        Me.txtItemName1.TabIndex = 12
        Me.txtItemName1.ToolTip = "Tên hàng"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(92, 79)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Size = New System.Drawing.Size(159, 20)
        Me.txtItemID.TabIndex = 8
        Me.txtItemID.ToolTip = "Mã hàng"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(12, 82)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 7
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'txtEntryID
        '
        Me.txtEntryID.EditValue = ""
        Me.txtEntryID.EnterMoveNextControl = True
        Me.txtEntryID.IsASCII = False
        Me.txtEntryID.IsCanEdit = False
        Me.txtEntryID.Location = New System.Drawing.Point(92, 33)
        Me.txtEntryID.Name = "txtEntryID"
        Me.txtEntryID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntryID.Properties.Appearance.Options.UseFont = True
        Me.txtEntryID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEntryID.Properties.MaxLength = 15
        Me.txtEntryID.Size = New System.Drawing.Size(159, 20)
        Me.txtEntryID.TabIndex = 1
        Me.txtEntryID.ToolTip = "Nhập hoặc Quét mã vạch (F7=Focus)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Đơn đặt hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Yêu cầu nhập/xuất kho" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Tạm lưu và tiếp tục"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 577)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = My.Resources.Resources.apply_16x16
        Me.JS_ActionBar1.SaveText = "Tạm lưu và đóng"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(792, 38)
        Me.JS_ActionBar1.TabIndex = 4
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(3, 192)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(792, 225)
        Me.dgcItem.TabIndex = 1
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.Name = "dgvItem"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl2.Location = New System.Drawing.Point(3, 417)
        Me.SplitterControl2.Name = "SplitterControl2"
        Me.SplitterControl2.Size = New System.Drawing.Size(792, 10)
        Me.SplitterControl2.TabIndex = 2
        Me.SplitterControl2.TabStop = False
        '
        'dgcScan
        '
        Me.dgcScan.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgcScan.Location = New System.Drawing.Point(3, 427)
        Me.dgcScan.MainView = Me.dgvScan
        Me.dgcScan.Name = "dgcScan"
        Me.dgcScan.Size = New System.Drawing.Size(792, 150)
        Me.dgcScan.TabIndex = 3
        Me.dgcScan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvScan})
        '
        'dgvScan
        '
        Me.dgvScan.GridControl = Me.dgcScan
        Me.dgvScan.Name = "dgvScan"
        Me.dgvScan.OptionsView.ShowViewCaption = True
        Me.dgvScan.ViewCaption = "Dữ liệu cân lưu tạm"
        Me.dgvScan.ViewCaptionHeight = 20
        '
        'SS_frmScaleItem
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 618)
        Me.Controls.Add(Me.dgcItem)
        Me.Controls.Add(Me.SplitterControl2)
        Me.Controls.Add(Me.dgcScan)
        Me.Controls.Add(Me.grbOrder)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmScaleItem"
        Me.Text = "Lấy dữ liệu cân"
        CType(Me.grbOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOrder.ResumeLayout(False)
        Me.grbOrder.PerformLayout()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRdRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcScan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvScan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbOrder As Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgvItem As Libs.JS_GridView
    Friend WithEvents txtEntryID As Libs.JS_TextButton
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtItemName1 As Libs.JS_MemoText
    Friend WithEvents nudKgGross As Libs.JS_CalcEdit
    Friend WithEvents slkLocalID As Libs.JS_Search
    Friend WithEvents dgvLocalID As Libs.JS_GridView
    Friend WithEvents cmbStoreID As Libs.JS_Combo
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents nudQtyUM3 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM2 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents lblUMID3 As Libs.JS_Label
    Friend WithEvents lblUMID2 As Libs.JS_Label
    Friend WithEvents lblUMID1 As Libs.JS_Label
    Friend WithEvents txtRdRowID As Libs.JS_TextBox
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents btnLocal As Libs.JS_Button
    Friend WithEvents btnRun As Libs.JS_Button
    Friend WithEvents chkIsAbc As Libs.JS_CheckBox
    Friend WithEvents btnStop As Libs.JS_Button
    Friend WithEvents Timer1 As Windows.Forms.Timer
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents txtBarcode As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents dgcScan As Libs.JS_GridControl
    Friend WithEvents dgvScan As Libs.JS_GridView
    Friend WithEvents slkAbcID As Libs.JS_Search
    Friend WithEvents dgvAbcID As Libs.JS_GridView
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents nudKgPack1 As Libs.JS_CalcEdit
    Friend WithEvents nudKgPack2 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents nudKgPack As Libs.JS_CalcEdit
End Class
