<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SS_frmIdentityEdit
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmIdentityEdit))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudPackNo = New Welvotro.Libs.JS_CalcEdit()
        Me.nudPalletKg = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label15 = New Welvotro.Libs.JS_Label()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.nudMistakes = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.slkEmp4ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView4 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp3ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView3 = New Welvotro.Libs.JS_GridView()
        Me.slkEmp2ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView2 = New Welvotro.Libs.JS_GridView()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.slkEmp1ID = New Welvotro.Libs.JS_Search()
        Me.JS_GridView5 = New Welvotro.Libs.JS_GridView()
        Me.slkMachineID2 = New Welvotro.Libs.JS_Search()
        Me.JS_GridView1 = New Welvotro.Libs.JS_GridView()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.optShift = New Welvotro.Libs.JS_RadioGroup()
        Me.cldWorkDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.slkAbcID = New Welvotro.Libs.JS_Search()
        Me.dgvAbcID = New Welvotro.Libs.JS_GridView()
        Me.slkMachineID = New Welvotro.Libs.JS_Search()
        Me.dgvMachineID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.slkLocalID = New Welvotro.Libs.JS_Search()
        Me.dgvLocalID = New Welvotro.Libs.JS_GridView()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtItemName1 = New Welvotro.Libs.JS_MemoText()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.slkContNo = New Welvotro.Libs.JS_Search()
        Me.dgvContNo = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudPackNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPalletKg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMistakes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkMachineID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMachineID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkContNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvContNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = False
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 291)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(462, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.slkContNo)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.nudPackNo)
        Me.JS_PanelControl1.Controls.Add(Me.nudPalletKg)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label15)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label14)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label13)
        Me.JS_PanelControl1.Controls.Add(Me.nudMistakes)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp4ID)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp3ID)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp2ID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label12)
        Me.JS_PanelControl1.Controls.Add(Me.slkEmp1ID)
        Me.JS_PanelControl1.Controls.Add(Me.slkMachineID2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl1.Controls.Add(Me.optShift)
        Me.JS_PanelControl1.Controls.Add(Me.cldWorkDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.slkAbcID)
        Me.JS_PanelControl1.Controls.Add(Me.slkMachineID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.slkLocalID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbStoreID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(462, 280)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(259, 249)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label2.TabIndex = 26
        Me.JS_Label2.Text = "Số thứ tự:"
        '
        'nudPackNo
        '
        Me.nudPackNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo.EnterMoveNextControl = True
        Me.nudPackNo.FormatString = "N0"
        Me.nudPackNo.IsCanEdit = False
        Me.nudPackNo.Location = New System.Drawing.Point(324, 246)
        Me.nudPackNo.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPackNo.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo.Name = "nudPackNo"
        Me.nudPackNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudPackNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPackNo.Properties.Appearance.Options.UseFont = True
        Me.nudPackNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudPackNo.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPackNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo.Properties.EditFormat.FormatString = "N0"
        Me.nudPackNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo.Properties.ShowCloseButton = True
        Me.nudPackNo.Size = New System.Drawing.Size(55, 20)
        Me.nudPackNo.TabIndex = 27
        Me.nudPackNo.ToolTip = "Số thứ tự Kiện/Thùng/Pallet"
        '
        'nudPalletKg
        '
        Me.nudPalletKg.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPalletKg.EnterMoveNextControl = True
        Me.nudPalletKg.FormatString = "N0"
        Me.nudPalletKg.IsCanEdit = False
        Me.nudPalletKg.Location = New System.Drawing.Point(166, 246)
        Me.nudPalletKg.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPalletKg.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPalletKg.Name = "nudPalletKg"
        Me.nudPalletKg.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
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
        Me.nudPalletKg.Size = New System.Drawing.Size(87, 20)
        Me.nudPalletKg.TabIndex = 25
        Me.nudPalletKg.ToolTip = "Trọng lượng Pallet (PackingList)"
        '
        'JS_Label15
        '
        Me.JS_Label15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label15.Appearance.Options.UseFont = True
        Me.JS_Label15.Location = New System.Drawing.Point(27, 249)
        Me.JS_Label15.Name = "JS_Label15"
        Me.JS_Label15.Size = New System.Drawing.Size(133, 14)
        Me.JS_Label15.TabIndex = 24
        Me.JS_Label15.Text = "Trọng lượng Pallet (Kg):"
        '
        'JS_Label14
        '
        Me.JS_Label14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label14.Appearance.Options.UseFont = True
        Me.JS_Label14.Location = New System.Drawing.Point(27, 225)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label14.TabIndex = 20
        Me.JS_Label14.Text = "Số Cont:"
        '
        'JS_Label13
        '
        Me.JS_Label13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label13.Appearance.Options.UseFont = True
        Me.JS_Label13.Location = New System.Drawing.Point(259, 225)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(33, 14)
        Me.JS_Label13.TabIndex = 22
        Me.JS_Label13.Text = "Số lỗi:"
        '
        'nudMistakes
        '
        Me.nudMistakes.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMistakes.EnterMoveNextControl = True
        Me.nudMistakes.FormatString = "N0"
        Me.nudMistakes.IsCanEdit = False
        Me.nudMistakes.Location = New System.Drawing.Point(298, 222)
        Me.nudMistakes.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMistakes.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMistakes.Name = "nudMistakes"
        Me.nudMistakes.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudMistakes.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMistakes.Properties.Appearance.Options.UseFont = True
        Me.nudMistakes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMistakes.Properties.DisplayFormat.FormatString = "N0"
        Me.nudMistakes.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMistakes.Properties.EditFormat.FormatString = "N0"
        Me.nudMistakes.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMistakes.Properties.ShowCloseButton = True
        Me.nudMistakes.Size = New System.Drawing.Size(81, 20)
        Me.nudMistakes.TabIndex = 23
        Me.nudMistakes.ToolTip = "Số lỗi hàng cuộn (PackingList)"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(27, 202)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(98, 14)
        Me.JS_Label1.TabIndex = 17
        Me.JS_Label1.Text = "Nhân viên (3 - 4):"
        '
        'slkEmp4ID
        '
        Me.slkEmp4ID.EnterMoveNextControl = True
        Me.slkEmp4ID.IsCanEdit = False
        Me.slkEmp4ID.IsMenuHide = False
        Me.slkEmp4ID.Location = New System.Drawing.Point(259, 199)
        Me.slkEmp4ID.Name = "slkEmp4ID"
        Me.slkEmp4ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp4ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp4ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp4ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp4ID.Properties.NullText = ""
        Me.slkEmp4ID.Properties.PopupView = Me.JS_GridView4
        Me.slkEmp4ID.Properties.ShowClearButton = False
        Me.slkEmp4ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp4ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp4ID.TabIndex = 19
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
        Me.slkEmp3ID.Location = New System.Drawing.Point(133, 199)
        Me.slkEmp3ID.Name = "slkEmp3ID"
        Me.slkEmp3ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp3ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp3ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp3ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp3ID.Properties.NullText = ""
        Me.slkEmp3ID.Properties.PopupView = Me.JS_GridView3
        Me.slkEmp3ID.Properties.ShowClearButton = False
        Me.slkEmp3ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp3ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp3ID.TabIndex = 18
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
        Me.slkEmp2ID.Location = New System.Drawing.Point(259, 176)
        Me.slkEmp2ID.Name = "slkEmp2ID"
        Me.slkEmp2ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp2ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp2ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp2ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp2ID.Properties.NullText = ""
        Me.slkEmp2ID.Properties.PopupView = Me.JS_GridView2
        Me.slkEmp2ID.Properties.ShowClearButton = False
        Me.slkEmp2ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp2ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp2ID.TabIndex = 16
        Me.slkEmp2ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView2
        '
        Me.JS_GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView2.Name = "JS_GridView2"
        Me.JS_GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView2.OptionsView.ShowGroupPanel = False
        '
        'JS_Label12
        '
        Me.JS_Label12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label12.Appearance.Options.UseFont = True
        Me.JS_Label12.Location = New System.Drawing.Point(27, 179)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(98, 14)
        Me.JS_Label12.TabIndex = 14
        Me.JS_Label12.Text = "Nhân viên (1 - 2):"
        '
        'slkEmp1ID
        '
        Me.slkEmp1ID.EnterMoveNextControl = True
        Me.slkEmp1ID.IsCanEdit = False
        Me.slkEmp1ID.IsMenuHide = False
        Me.slkEmp1ID.Location = New System.Drawing.Point(133, 176)
        Me.slkEmp1ID.Name = "slkEmp1ID"
        Me.slkEmp1ID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp1ID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkEmp1ID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkEmp1ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkEmp1ID.Properties.NullText = ""
        Me.slkEmp1ID.Properties.PopupView = Me.JS_GridView5
        Me.slkEmp1ID.Properties.ShowClearButton = False
        Me.slkEmp1ID.Properties.ValidateOnEnterKey = True
        Me.slkEmp1ID.Size = New System.Drawing.Size(120, 20)
        Me.slkEmp1ID.TabIndex = 15
        Me.slkEmp1ID.ToolTip = "Nhân viên sản xuất"
        '
        'JS_GridView5
        '
        Me.JS_GridView5.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView5.Name = "JS_GridView5"
        Me.JS_GridView5.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView5.OptionsView.ShowGroupPanel = False
        '
        'slkMachineID2
        '
        Me.slkMachineID2.EnterMoveNextControl = True
        Me.slkMachineID2.IsCanEdit = False
        Me.slkMachineID2.IsMenuHide = False
        Me.slkMachineID2.Location = New System.Drawing.Point(179, 103)
        Me.slkMachineID2.Name = "slkMachineID2"
        Me.slkMachineID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkMachineID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkMachineID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMachineID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMachineID2.Properties.NullText = ""
        Me.slkMachineID2.Properties.PopupView = Me.JS_GridView1
        Me.slkMachineID2.Properties.ShowClearButton = False
        Me.slkMachineID2.Properties.ValidateOnEnterKey = True
        Me.slkMachineID2.Size = New System.Drawing.Size(110, 20)
        Me.slkMachineID2.TabIndex = 9
        Me.slkMachineID2.ToolTip = "Máy sản xuất Phụ"
        '
        'JS_GridView1
        '
        Me.JS_GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.JS_GridView1.Name = "JS_GridView1"
        Me.JS_GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.JS_GridView1.OptionsView.ShowGroupPanel = False
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.Location = New System.Drawing.Point(27, 142)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(32, 14)
        Me.JS_Label10.TabIndex = 12
        Me.JS_Label10.Text = "Ca sx:"
        Me.JS_Label10.ToolTip = "Ngày chấm công, tính lương"
        '
        'optShift
        '
        Me.optShift.EditValue = ""
        Me.optShift.EnterMoveNextControl = True
        Me.optShift.IsCanEdit = False
        Me.optShift.Location = New System.Drawing.Point(63, 126)
        Me.optShift.Name = "optShift"
        Me.optShift.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShift.Properties.Appearance.Options.UseBackColor = True
        Me.optShift.Properties.Appearance.Options.UseFont = True
        Me.optShift.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optShift.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optShift.Properties.Columns = 2
        Me.optShift.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("1N1", "Ca ngày: Trong giờ (1N1)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("1N2", "Ca ngày: Ngoài giờ (1N2)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D1", "Ca đêm: Trong giờ (2D1)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D2", "Ca đêm: Ngoài giờ (2D2)")})
        Me.optShift.Size = New System.Drawing.Size(367, 47)
        Me.optShift.TabIndex = 13
        '
        'cldWorkDate
        '
        Me.cldWorkDate.EditValue = Nothing
        Me.cldWorkDate.EnterMoveNextControl = True
        Me.cldWorkDate.IsCanEdit = False
        Me.cldWorkDate.Location = New System.Drawing.Point(332, 103)
        Me.cldWorkDate.Name = "cldWorkDate"
        Me.cldWorkDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldWorkDate.Properties.Appearance.Options.UseFont = True
        Me.cldWorkDate.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cldWorkDate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cldWorkDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.cldWorkDate.Properties.MaskSettings.Set("useAdvancingCaret", True)
        Me.cldWorkDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[False]
        Me.cldWorkDate.Size = New System.Drawing.Size(98, 20)
        Me.cldWorkDate.TabIndex = 11
        Me.cldWorkDate.ToolTip = "Ngày sản xuất lấy theo ngày chấm công"
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(295, 106)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(31, 14)
        Me.JS_Label9.TabIndex = 10
        Me.JS_Label9.Text = "Ngày:"
        Me.JS_Label9.ToolTip = "Ngày chấm công, tính lương"
        '
        'slkAbcID
        '
        Me.slkAbcID.EnterMoveNextControl = True
        Me.slkAbcID.IsCanEdit = False
        Me.slkAbcID.IsMenuHide = False
        Me.slkAbcID.Location = New System.Drawing.Point(296, 11)
        Me.slkAbcID.Name = "slkAbcID"
        Me.slkAbcID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkAbcID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkAbcID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkAbcID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkAbcID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkAbcID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkAbcID.Properties.NullText = ""
        Me.slkAbcID.Properties.PopupView = Me.dgvAbcID
        Me.slkAbcID.Properties.ShowClearButton = False
        Me.slkAbcID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkAbcID.Properties.ValidateOnEnterKey = True
        Me.slkAbcID.Size = New System.Drawing.Size(134, 20)
        Me.slkAbcID.TabIndex = 2
        '
        'dgvAbcID
        '
        Me.dgvAbcID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvAbcID.Name = "dgvAbcID"
        Me.dgvAbcID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvAbcID.OptionsView.ShowGroupPanel = False
        '
        'slkMachineID
        '
        Me.slkMachineID.EnterMoveNextControl = True
        Me.slkMachineID.IsCanEdit = False
        Me.slkMachineID.IsMenuHide = False
        Me.slkMachineID.Location = New System.Drawing.Point(63, 103)
        Me.slkMachineID.Name = "slkMachineID"
        Me.slkMachineID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkMachineID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkMachineID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMachineID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMachineID.Properties.NullText = ""
        Me.slkMachineID.Properties.PopupView = Me.dgvMachineID
        Me.slkMachineID.Properties.ShowClearButton = False
        Me.slkMachineID.Properties.ValidateOnEnterKey = True
        Me.slkMachineID.Size = New System.Drawing.Size(110, 20)
        Me.slkMachineID.TabIndex = 8
        Me.slkMachineID.ToolTip = "Máy sản xuất Chính"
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
        Me.JS_Label5.Location = New System.Drawing.Point(27, 106)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(25, 14)
        Me.JS_Label5.TabIndex = 7
        Me.JS_Label5.Text = "Máy:"
        '
        'slkLocalID
        '
        Me.slkLocalID.EnterMoveNextControl = True
        Me.slkLocalID.IsCanEdit = False
        Me.slkLocalID.IsMenuHide = False
        Me.slkLocalID.Location = New System.Drawing.Point(228, 80)
        Me.slkLocalID.Name = "slkLocalID"
        Me.slkLocalID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkLocalID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkLocalID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkLocalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkLocalID.Properties.NullText = ""
        Me.slkLocalID.Properties.PopupView = Me.dgvLocalID
        Me.slkLocalID.Properties.ShowClearButton = False
        Me.slkLocalID.Properties.ValidateOnEnterKey = True
        Me.slkLocalID.Size = New System.Drawing.Size(202, 20)
        Me.slkLocalID.TabIndex = 6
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
        Me.cmbStoreID.Location = New System.Drawing.Point(91, 80)
        Me.cmbStoreID.Name = "cmbStoreID"
        Me.cmbStoreID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbStoreID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbStoreID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStoreID.Properties.Appearance.Options.UseFont = True
        Me.cmbStoreID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStoreID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStoreID.Properties.DropDownRows = 10
        Me.cmbStoreID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbStoreID.Size = New System.Drawing.Size(131, 20)
        Me.cmbStoreID.TabIndex = 5
        Me.cmbStoreID.ToolTip = "Mã kho nhập/xuất"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(27, 83)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(60, 14)
        Me.JS_Label4.TabIndex = 4
        Me.JS_Label4.Text = "Kho - vị trí:"
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(91, 34)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(339, 43)
        Me.txtItemName1.TabIndex = 3
        Me.txtItemName1.ToolTip = "Tên hàng"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(91, 11)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Size = New System.Drawing.Size(199, 20)
        Me.txtItemID.TabIndex = 1
        Me.txtItemID.ToolTip = "Mã hàng"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(27, 14)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label3.TabIndex = 0
        Me.JS_Label3.Text = "Mặt hàng:"
        '
        'slkContNo
        '
        Me.slkContNo.EnterMoveNextControl = True
        Me.slkContNo.IsCanEdit = False
        Me.slkContNo.IsMenuHide = False
        Me.slkContNo.Location = New System.Drawing.Point(81, 222)
        Me.slkContNo.Name = "slkContNo"
        Me.slkContNo.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkContNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.slkContNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkContNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkContNo.Properties.NullText = ""
        Me.slkContNo.Properties.PopupView = Me.dgvContNo
        Me.slkContNo.Properties.ShowClearButton = False
        Me.slkContNo.Properties.ValidateOnEnterKey = True
        Me.slkContNo.Size = New System.Drawing.Size(172, 20)
        Me.slkContNo.TabIndex = 21
        Me.slkContNo.ToolTip = "Máy sản xuất (Phụ)"
        '
        'dgvContNo
        '
        Me.dgvContNo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvContNo.Name = "dgvContNo"
        Me.dgvContNo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvContNo.OptionsView.ShowGroupPanel = False
        '
        'SS_frmIdentityEdit
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 332)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmIdentityEdit"
        Me.Text = "Sửa thông tin mã định danh"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudPackNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPalletKg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMistakes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp3ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp2ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkEmp1ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkMachineID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkAbcID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAbcID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMachineID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkContNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvContNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents slkMachineID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvMachineID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents slkLocalID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvLocalID As Welvotro.Libs.JS_GridView
    Friend WithEvents cmbStoreID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemName1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents slkAbcID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvAbcID As Welvotro.Libs.JS_GridView
    Friend WithEvents cldWorkDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label10 As Welvotro.Libs.JS_Label
    Friend WithEvents optShift As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents slkMachineID2 As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView1 As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents slkEmp4ID As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView4 As Welvotro.Libs.JS_GridView
    Friend WithEvents slkEmp3ID As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView3 As Welvotro.Libs.JS_GridView
    Friend WithEvents slkEmp2ID As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView2 As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label12 As Welvotro.Libs.JS_Label
    Friend WithEvents slkEmp1ID As Welvotro.Libs.JS_Search
    Friend WithEvents JS_GridView5 As Welvotro.Libs.JS_GridView
    Friend WithEvents nudPalletKg As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label15 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label14 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label13 As Welvotro.Libs.JS_Label
    Friend WithEvents nudMistakes As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudPackNo As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents slkContNo As Welvotro.Libs.JS_Search
    Friend WithEvents dgvContNo As Welvotro.Libs.JS_GridView
End Class
