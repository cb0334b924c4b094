<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmPackingList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmPackingList))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudKgNet = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.txtPackID = New Welvotro.Libs.JS_TextBox()
        Me.nudPalletKg = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtItemName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudPackNo = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtIdentityID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtEntrySO = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.slkContNo = New Welvotro.Libs.JS_Search()
        Me.dgvContNo = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudKgNet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPalletKg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPackNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEntrySO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 527)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(892, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.slkContNo)
        Me.JS_PanelControl1.Controls.Add(Me.nudKgNet)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.txtPackID)
        Me.JS_PanelControl1.Controls.Add(Me.nudPalletKg)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudPackNo)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtIdentityID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtEntrySO)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(892, 90)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudKgNet
        '
        Me.nudKgNet.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgNet.Enabled = False
        Me.nudKgNet.EnterMoveNextControl = True
        Me.nudKgNet.FormatString = "N2"
        Me.nudKgNet.IsCanEdit = False
        Me.nudKgNet.Location = New System.Drawing.Point(78, 56)
        Me.nudKgNet.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgNet.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgNet.Name = "nudKgNet"
        Me.nudKgNet.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgNet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKgNet.Properties.Appearance.Options.UseFont = True
        Me.nudKgNet.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudKgNet.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudKgNet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgNet.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKgNet.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgNet.Properties.EditFormat.FormatString = "N2"
        Me.nudKgNet.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgNet.Properties.ShowCloseButton = True
        Me.nudKgNet.Size = New System.Drawing.Size(91, 20)
        Me.nudKgNet.TabIndex = 17
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(15, 59)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label9.TabIndex = 16
        Me.JS_Label9.Text = "N.W (Kg):"
        '
        'txtPackID
        '
        Me.txtPackID.EditValue = ""
        Me.txtPackID.Enabled = False
        Me.txtPackID.EnterMoveNextControl = True
        Me.txtPackID.IsASCII = False
        Me.txtPackID.IsCanEdit = True
        Me.txtPackID.Location = New System.Drawing.Point(639, 56)
        Me.txtPackID.Name = "txtPackID"
        Me.txtPackID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackID.Properties.Appearance.Options.UseFont = True
        Me.txtPackID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtPackID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPackID.Size = New System.Drawing.Size(120, 20)
        Me.txtPackID.TabIndex = 15
        Me.txtPackID.ToolTip = "Quét/Nhập mã định danh kiện"
        '
        'nudPalletKg
        '
        Me.nudPalletKg.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPalletKg.Enabled = False
        Me.nudPalletKg.EnterMoveNextControl = True
        Me.nudPalletKg.FormatString = "N0"
        Me.nudPalletKg.IsCanEdit = True
        Me.nudPalletKg.Location = New System.Drawing.Point(494, 56)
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
        Me.nudPalletKg.TabIndex = 13
        Me.nudPalletKg.ToolTip = "Trọng lượng Pallet"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(355, 59)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(133, 14)
        Me.JS_Label8.TabIndex = 12
        Me.JS_Label8.Text = "Trọng lượng Pallet (Kg):"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(556, 59)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label7.TabIndex = 14
        Me.JS_Label7.Text = "Quét mã kiện:"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(175, 59)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label6.TabIndex = 10
        Me.JS_Label6.Text = "Số Cont:"
        '
        'txtItemName
        '
        Me.txtItemName.EditValue = ""
        Me.txtItemName.Enabled = False
        Me.txtItemName.EnterMoveNextControl = True
        Me.txtItemName.IsASCII = False
        Me.txtItemName.IsCanEdit = False
        Me.txtItemName.Location = New System.Drawing.Point(78, 33)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName.Properties.Appearance.Options.UseFont = True
        Me.txtItemName.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtItemName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtItemName.Size = New System.Drawing.Size(681, 20)
        Me.txtItemName.TabIndex = 9
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(15, 36)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label5.TabIndex = 8
        Me.JS_Label5.Text = "Tên hàng:"
        '
        'nudPackNo
        '
        Me.nudPackNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo.Enabled = False
        Me.nudPackNo.EnterMoveNextControl = True
        Me.nudPackNo.FormatString = "N0"
        Me.nudPackNo.IsCanEdit = False
        Me.nudPackNo.Location = New System.Drawing.Point(699, 10)
        Me.nudPackNo.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPackNo.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackNo.Name = "nudPackNo"
        Me.nudPackNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPackNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPackNo.Properties.Appearance.Options.UseFont = True
        Me.nudPackNo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.nudPackNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.nudPackNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudPackNo.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPackNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo.Properties.EditFormat.FormatString = "N0"
        Me.nudPackNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackNo.Properties.ShowCloseButton = True
        Me.nudPackNo.Size = New System.Drawing.Size(60, 20)
        Me.nudPackNo.TabIndex = 7
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(634, 13)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label4.TabIndex = 6
        Me.JS_Label4.Text = "Số thứ tự:"
        '
        'txtIdentityID
        '
        Me.txtIdentityID.EditValue = ""
        Me.txtIdentityID.Enabled = False
        Me.txtIdentityID.EnterMoveNextControl = True
        Me.txtIdentityID.IsASCII = False
        Me.txtIdentityID.IsCanEdit = False
        Me.txtIdentityID.Location = New System.Drawing.Point(508, 10)
        Me.txtIdentityID.Name = "txtIdentityID"
        Me.txtIdentityID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentityID.Properties.Appearance.Options.UseFont = True
        Me.txtIdentityID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtIdentityID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtIdentityID.Size = New System.Drawing.Size(120, 20)
        Me.txtIdentityID.TabIndex = 5
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(450, 13)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Mã pallet:"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(259, 10)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtItemID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtItemID.Size = New System.Drawing.Size(185, 20)
        Me.txtItemID.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(203, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Mã hàng:"
        '
        'txtEntrySO
        '
        Me.txtEntrySO.EditValue = ""
        Me.txtEntrySO.Enabled = False
        Me.txtEntrySO.EnterMoveNextControl = True
        Me.txtEntrySO.IsASCII = False
        Me.txtEntrySO.IsCanEdit = False
        Me.txtEntrySO.Location = New System.Drawing.Point(78, 10)
        Me.txtEntrySO.Name = "txtEntrySO"
        Me.txtEntrySO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntrySO.Properties.Appearance.Options.UseFont = True
        Me.txtEntrySO.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtEntrySO.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtEntrySO.Size = New System.Drawing.Size(120, 20)
        Me.txtEntrySO.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Đơn hàng:"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 93)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(892, 434)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'slkContNo
        '
        Me.slkContNo.EnterMoveNextControl = True
        Me.slkContNo.IsCanEdit = True
        Me.slkContNo.IsMenuHide = False
        Me.slkContNo.Location = New System.Drawing.Point(229, 56)
        Me.slkContNo.Name = "slkContNo"
        Me.slkContNo.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkContNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkContNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkContNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkContNo.Properties.NullText = ""
        Me.slkContNo.Properties.PopupView = Me.dgvContNo
        Me.slkContNo.Properties.ShowClearButton = False
        Me.slkContNo.Properties.ValidateOnEnterKey = True
        Me.slkContNo.Size = New System.Drawing.Size(120, 20)
        Me.slkContNo.TabIndex = 11
        Me.slkContNo.ToolTip = "Máy sản xuất (Phụ)"
        '
        'dgvContNo
        '
        Me.dgvContNo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvContNo.Name = "dgvContNo"
        Me.dgvContNo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvContNo.OptionsView.ShowGroupPanel = False
        '
        'SS_frmPackingList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(898, 568)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmPackingList"
        Me.Text = "Thông tin PackingList"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudKgNet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPalletKg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPackNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEntrySO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkContNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvContNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtEntrySO As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemName As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudPackNo As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtIdentityID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudPalletKg As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPackID As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudKgNet As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents slkContNo As Welvotro.Libs.JS_Search
    Friend WithEvents dgvContNo As Welvotro.Libs.JS_GridView
End Class
