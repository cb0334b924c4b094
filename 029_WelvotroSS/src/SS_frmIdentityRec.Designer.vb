<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmIdentityRec
    Inherits Libs.JS_Form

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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmIdentityRec))
        Me.txtIdentityID = New Libs.JS_TextBox()
        Me.JS_Label8 = New Libs.JS_Label()
        Me.txtAbcID = New Libs.JS_TextBox()
        Me.btnStop = New Libs.JS_Button()
        Me.chkIsAbc = New Libs.JS_CheckBox()
        Me.btnCalc = New Libs.JS_Button()
        Me.lblUMID3 = New Libs.JS_Label()
        Me.lblUMID2 = New Libs.JS_Label()
        Me.lblUMID1 = New Libs.JS_Label()
        Me.nudQtyUM3 = New Libs.JS_CalcEdit()
        Me.nudQtyUM2 = New Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Libs.JS_CalcEdit()
        Me.slkLocalID = New Libs.JS_Search()
        Me.dgvLocalID = New Libs.JS_GridView()
        Me.JS_Label4 = New Libs.JS_Label()
        Me.btnRun = New Libs.JS_Button()
        Me.nudKgGross = New Libs.JS_CalcEdit()
        Me.txtItemName1 = New Libs.JS_MemoText()
        Me.txtItemID = New Libs.JS_TextBox()
        Me.JS_Label3 = New Libs.JS_Label()
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.JS_PanelControl1 = New Libs.JS_PanelControl()
        Me.btnSetup = New Libs.JS_Button()
        Me.JS_Label10 = New Libs.JS_Label()
        Me.JS_Label6 = New Libs.JS_Label()
        Me.nudKgPack1 = New Libs.JS_CalcEdit()
        Me.nudKgPack2 = New Libs.JS_CalcEdit()
        Me.JS_Label7 = New Libs.JS_Label()
        Me.nudKgPack = New Libs.JS_CalcEdit()
        Me.dgcScan = New Libs.JS_GridControl()
        Me.dgvScan = New Libs.JS_GridView()
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAbcID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcScan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvScan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtIdentityID
        '
        Me.txtIdentityID.EditValue = ""
        Me.txtIdentityID.EnterMoveNextControl = True
        Me.txtIdentityID.IsASCII = False
        Me.txtIdentityID.IsCanEdit = False
        Me.txtIdentityID.Location = New System.Drawing.Point(74, 10)
        Me.txtIdentityID.Name = "txtIdentityID"
        Me.txtIdentityID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentityID.Properties.Appearance.Options.UseFont = True
        Me.txtIdentityID.Size = New System.Drawing.Size(195, 42)
        Me.txtIdentityID.TabIndex = 1
        Me.txtIdentityID.ToolTip = "F5 - Focus "
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(10, 24)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(61, 14)
        Me.JS_Label8.TabIndex = 0
        Me.JS_Label8.Text = "Mã đ.danh:"
        '
        'txtAbcID
        '
        Me.txtAbcID.EditValue = ""
        Me.txtAbcID.Enabled = False
        Me.txtAbcID.EnterMoveNextControl = True
        Me.txtAbcID.IsASCII = False
        Me.txtAbcID.IsCanEdit = False
        Me.txtAbcID.Location = New System.Drawing.Point(272, 55)
        Me.txtAbcID.Name = "txtAbcID"
        Me.txtAbcID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbcID.Properties.Appearance.Options.UseFont = True
        Me.txtAbcID.Size = New System.Drawing.Size(104, 20)
        Me.txtAbcID.TabIndex = 20
        Me.txtAbcID.ToolTip = "Mã hàng"
        '
        'btnStop
        '
        Me.btnStop.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Appearance.Options.UseFont = True
        Me.btnStop.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnStop.ImageOptions.Image = My.Resources.Resources.pause_16x16
        Me.btnStop.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnStop.IsCanEdit = False
        Me.btnStop.Location = New System.Drawing.Point(406, 32)
        Me.btnStop.MenuStrip = Nothing
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(20, 20)
        Me.btnStop.TabIndex = 3
        Me.btnStop.TabStop = False
        Me.btnStop.ToolTip = "Tạm dừng (F3)"
        '
        'chkIsAbc
        '
        Me.chkIsAbc.Enabled = False
        Me.chkIsAbc.EnterMoveNextControl = True
        Me.chkIsAbc.IsCanEdit = False
        Me.chkIsAbc.Location = New System.Drawing.Point(382, 55)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAbc.Properties.Appearance.Options.UseFont = True
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = ""
        Me.chkIsAbc.Size = New System.Drawing.Size(20, 20)
        Me.chkIsAbc.TabIndex = 21
        Me.chkIsAbc.TabStop = False
        Me.chkIsAbc.Value = 0
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(404, 78)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(24, 66)
        Me.btnCalc.TabIndex = 11
        Me.btnCalc.ToolTip = "Tính số lượng cho Đvt không phải là KG"
        '
        'lblUMID3
        '
        Me.lblUMID3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID3.Appearance.Options.UseFont = True
        Me.lblUMID3.Location = New System.Drawing.Point(538, 127)
        Me.lblUMID3.Name = "lblUMID3"
        Me.lblUMID3.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID3.TabIndex = 17
        Me.lblUMID3.Text = "Đvt 3"
        '
        'lblUMID2
        '
        Me.lblUMID2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID2.Appearance.Options.UseFont = True
        Me.lblUMID2.Location = New System.Drawing.Point(538, 104)
        Me.lblUMID2.Name = "lblUMID2"
        Me.lblUMID2.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID2.TabIndex = 15
        Me.lblUMID2.Text = "Đvt 2"
        '
        'lblUMID1
        '
        Me.lblUMID1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMID1.Appearance.Options.UseFont = True
        Me.lblUMID1.Location = New System.Drawing.Point(538, 81)
        Me.lblUMID1.Name = "lblUMID1"
        Me.lblUMID1.Size = New System.Drawing.Size(30, 14)
        Me.lblUMID1.TabIndex = 13
        Me.lblUMID1.Text = "Đvt 1"
        '
        'nudQtyUM3
        '
        Me.nudQtyUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM3.Enabled = False
        Me.nudQtyUM3.EnterMoveNextControl = True
        Me.nudQtyUM3.FormatString = "N2"
        Me.nudQtyUM3.IsCanEdit = False
        Me.nudQtyUM3.Location = New System.Drawing.Point(432, 124)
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
        Me.nudQtyUM3.TabIndex = 16
        '
        'nudQtyUM2
        '
        Me.nudQtyUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM2.Enabled = False
        Me.nudQtyUM2.EnterMoveNextControl = True
        Me.nudQtyUM2.FormatString = "N2"
        Me.nudQtyUM2.IsCanEdit = False
        Me.nudQtyUM2.Location = New System.Drawing.Point(432, 101)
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
        Me.nudQtyUM2.TabIndex = 14
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N2"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(432, 78)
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
        Me.nudQtyUM1.TabIndex = 12
        '
        'slkLocalID
        '
        Me.slkLocalID.EnterMoveNextControl = True
        Me.slkLocalID.IsCanEdit = False
        Me.slkLocalID.IsMenuHide = False
        Me.slkLocalID.Location = New System.Drawing.Point(91, 124)
        Me.slkLocalID.Name = "slkLocalID"
        Me.slkLocalID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkLocalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkLocalID.Properties.NullText = ""
        Me.slkLocalID.Properties.PopupView = Me.dgvLocalID
        Me.slkLocalID.Properties.ShowClearButton = False
        Me.slkLocalID.Properties.ValidateOnEnterKey = True
        Me.slkLocalID.Size = New System.Drawing.Size(100, 20)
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
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(10, 127)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label4.TabIndex = 23
        Me.JS_Label4.Text = "Vị trí kiểm kê:"
        '
        'btnRun
        '
        Me.btnRun.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.Appearance.Options.UseFont = True
        Me.btnRun.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnRun.ImageOptions.Image = My.Resources.Resources.play_16x16
        Me.btnRun.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnRun.IsCanEdit = False
        Me.btnRun.Location = New System.Drawing.Point(406, 10)
        Me.btnRun.MenuStrip = Nothing
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(20, 20)
        Me.btnRun.TabIndex = 4
        Me.btnRun.TabStop = False
        Me.btnRun.ToolTip = "Lấy dữ liệu từ Cân (F2)"
        '
        'nudKgGross
        '
        Me.nudKgGross.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgGross.EnterMoveNextControl = True
        Me.nudKgGross.FormatString = "N2"
        Me.nudKgGross.IsCanEdit = False
        Me.nudKgGross.Location = New System.Drawing.Point(272, 10)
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
        Me.nudKgGross.TabIndex = 2
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(74, 78)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(302, 43)
        Me.txtItemName1.TabIndex = 22
        Me.txtItemName1.ToolTip = "Tên hàng"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(74, 55)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Size = New System.Drawing.Size(195, 20)
        Me.txtItemID.TabIndex = 19
        Me.txtItemID.ToolTip = "Mã hàng"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(10, 58)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 18
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Ghi và tiếp tục"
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
        Me.JS_ActionBar1.SaveText = "Ghi và đóng"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(942, 38)
        Me.JS_ActionBar1.TabIndex = 3
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnSetup)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.nudKgPack1)
        Me.JS_PanelControl1.Controls.Add(Me.nudKgPack2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.nudKgPack)
        Me.JS_PanelControl1.Controls.Add(Me.txtIdentityID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName1)
        Me.JS_PanelControl1.Controls.Add(Me.nudKgGross)
        Me.JS_PanelControl1.Controls.Add(Me.btnRun)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.slkLocalID)
        Me.JS_PanelControl1.Controls.Add(Me.txtAbcID)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM1)
        Me.JS_PanelControl1.Controls.Add(Me.btnStop)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM2)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsAbc)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM3)
        Me.JS_PanelControl1.Controls.Add(Me.lblUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.lblUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.lblUMID3)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(942, 154)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnSetup
        '
        Me.btnSetup.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetup.Appearance.Options.UseFont = True
        Me.btnSetup.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSetup.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnSetup.IsCanEdit = False
        Me.btnSetup.Location = New System.Drawing.Point(903, 124)
        Me.btnSetup.MenuStrip = Nothing
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(23, 23)
        Me.btnSetup.TabIndex = 35
        Me.btnSetup.ToolTip = "Khai báo thông số cân, theo User"
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.Location = New System.Drawing.Point(432, 58)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(102, 14)
        Me.JS_Label10.TabIndex = 9
        Me.JS_Label10.Text = "Tổng T.lg b.b/p.k:"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(432, 36)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(96, 14)
        Me.JS_Label6.TabIndex = 7
        Me.JS_Label6.Text = "T.lg phụ kiện v.c:"
        '
        'nudKgPack1
        '
        Me.nudKgPack1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack1.EnterMoveNextControl = True
        Me.nudKgPack1.FormatString = "N1"
        Me.nudKgPack1.IsCanEdit = False
        Me.nudKgPack1.Location = New System.Drawing.Point(538, 10)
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
        Me.nudKgPack1.TabIndex = 6
        Me.nudKgPack1.ToolTip = "Trọng lượng bao bì, phụ kiện luôn nhập/xuất kèm hàng"
        '
        'nudKgPack2
        '
        Me.nudKgPack2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack2.EnterMoveNextControl = True
        Me.nudKgPack2.FormatString = "N1"
        Me.nudKgPack2.IsCanEdit = False
        Me.nudKgPack2.Location = New System.Drawing.Point(538, 33)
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
        Me.nudKgPack2.TabIndex = 8
        Me.nudKgPack2.ToolTip = "Trọng lượng bao bì, phụ kiện chỉ sử dụng khi cân hàng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(không xuất" & _
    " kèm hàng khi xuất)"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(432, 13)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(93, 14)
        Me.JS_Label7.TabIndex = 5
        Me.JS_Label7.Text = "T.lg bao bì đ.gói:"
        '
        'nudKgPack
        '
        Me.nudKgPack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgPack.Enabled = False
        Me.nudKgPack.EnterMoveNextControl = True
        Me.nudKgPack.FormatString = "N1"
        Me.nudKgPack.IsCanEdit = False
        Me.nudKgPack.Location = New System.Drawing.Point(538, 55)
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
        Me.nudKgPack.TabIndex = 10
        Me.nudKgPack.ToolTip = "Tổng trọng lượng bao bì, phụ kiện"
        '
        'dgcScan
        '
        Me.dgcScan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcScan.Location = New System.Drawing.Point(3, 157)
        Me.dgcScan.MainView = Me.dgvScan
        Me.dgcScan.Name = "dgcScan"
        Me.dgcScan.Size = New System.Drawing.Size(942, 420)
        Me.dgcScan.TabIndex = 1
        Me.dgcScan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvScan})
        '
        'dgvScan
        '
        Me.dgvScan.GridControl = Me.dgcScan
        Me.dgvScan.Name = "dgvScan"
        Me.dgvScan.ViewCaption = "Mã định danh đã quét"
        Me.dgvScan.ViewCaptionHeight = 20
        '
        'SS_frmIdentityRec
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(948, 618)
        Me.Controls.Add(Me.dgcScan)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "SS_frmIdentityRec"
        Me.Text = "Cân kiểm kê hàng (quét mã định danh)"
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAbcID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgGross.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudKgPack1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcScan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvScan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtItemID As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtItemName1 As Libs.JS_MemoText
    Friend WithEvents nudKgGross As Libs.JS_CalcEdit
    Friend WithEvents slkLocalID As Libs.JS_Search
    Friend WithEvents dgvLocalID As Libs.JS_GridView
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents nudQtyUM3 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM2 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents lblUMID3 As Libs.JS_Label
    Friend WithEvents lblUMID2 As Libs.JS_Label
    Friend WithEvents lblUMID1 As Libs.JS_Label
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents btnRun As Libs.JS_Button
    Friend WithEvents chkIsAbc As Libs.JS_CheckBox
    Friend WithEvents btnStop As Libs.JS_Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents txtIdentityID As Libs.JS_TextBox
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents txtAbcID As Libs.JS_TextBox
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents dgcScan As Libs.JS_GridControl
    Friend WithEvents dgvScan As Libs.JS_GridView
    Friend WithEvents JS_Label10 As Libs.JS_Label
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents nudKgPack1 As Libs.JS_CalcEdit
    Friend WithEvents nudKgPack2 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents nudKgPack As Libs.JS_CalcEdit
    Friend WithEvents btnSetup As Libs.JS_Button
End Class
