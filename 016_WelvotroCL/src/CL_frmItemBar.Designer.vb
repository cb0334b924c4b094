<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemBar))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.optPrint = New Welvotro.Libs.JS_GroupControl()
        Me.slkLocalID = New Welvotro.Libs.JS_Search()
        Me.dgvLocalID = New Welvotro.Libs.JS_GridView()
        Me.lblLocal = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudLabel = New Welvotro.Libs.JS_CalcEdit()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.optInfo = New Welvotro.Libs.JS_GroupControl()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.slkSizeID = New Welvotro.Libs.JS_Search()
        Me.dgvSizeID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.slkColorID = New Welvotro.Libs.JS_Search()
        Me.dgvColorID = New Welvotro.Libs.JS_GridView()
        Me.txtBarcode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudPackQty = New Welvotro.Libs.JS_CalcEdit()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.optPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.optPrint.SuspendLayout()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.optInfo.SuspendLayout()
        CType(Me.slkSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSizeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvColorID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPackQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.optPrint)
        Me.JS_PanelControl1.Controls.Add(Me.optInfo)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1084, 113)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'optPrint
        '
        Me.optPrint.Controls.Add(Me.slkLocalID)
        Me.optPrint.Controls.Add(Me.lblLocal)
        Me.optPrint.Controls.Add(Me.JS_Label4)
        Me.optPrint.Controls.Add(Me.nudLabel)
        Me.optPrint.Controls.Add(Me.txtRemark)
        Me.optPrint.Controls.Add(Me.JS_Label8)
        Me.optPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.optPrint.IsCanEdit = False
        Me.optPrint.Location = New System.Drawing.Point(586, 2)
        Me.optPrint.Name = "optPrint"
        Me.optPrint.Size = New System.Drawing.Size(225, 109)
        Me.optPrint.TabIndex = 0
        Me.optPrint.Text = "Tùy chọn in"
        Me.optPrint.Value = CType(0, Byte)
        '
        'slkLocalID
        '
        Me.slkLocalID.EnterMoveNextControl = True
        Me.slkLocalID.IsCanEdit = False
        Me.slkLocalID.IsMenuHide = False
        Me.slkLocalID.Location = New System.Drawing.Point(111, 53)
        Me.slkLocalID.Name = "slkLocalID"
        Me.slkLocalID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkLocalID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkLocalID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkLocalID.Properties.NullText = ""
        Me.slkLocalID.Properties.PopupView = Me.dgvLocalID
        Me.slkLocalID.Properties.ShowClearButton = False
        Me.slkLocalID.Properties.ValidateOnEnterKey = True
        Me.slkLocalID.Size = New System.Drawing.Size(90, 20)
        Me.slkLocalID.TabIndex = 3
        '
        'dgvLocalID
        '
        Me.dgvLocalID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvLocalID.Name = "dgvLocalID"
        Me.dgvLocalID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvLocalID.OptionsView.ShowGroupPanel = False
        '
        'lblLocal
        '
        Me.lblLocal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal.Appearance.Options.UseFont = True
        Me.lblLocal.Location = New System.Drawing.Point(20, 56)
        Me.lblLocal.Name = "lblLocal"
        Me.lblLocal.Size = New System.Drawing.Size(84, 14)
        Me.lblLocal.TabIndex = 2
        Me.lblLocal.Text = "Vị trí nhập kho:"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(20, 33)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(85, 14)
        Me.JS_Label4.TabIndex = 0
        Me.JS_Label4.Text = "Số nhãn cần in:"
        '
        'nudLabel
        '
        Me.nudLabel.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLabel.EnterMoveNextControl = True
        Me.nudLabel.FormatString = "N0"
        Me.nudLabel.IsCanEdit = False
        Me.nudLabel.Location = New System.Drawing.Point(111, 30)
        Me.nudLabel.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudLabel.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLabel.Name = "nudLabel"
        Me.nudLabel.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudLabel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLabel.Properties.Appearance.Options.UseFont = True
        Me.nudLabel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudLabel.Properties.DisplayFormat.FormatString = "N0"
        Me.nudLabel.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLabel.Properties.EditFormat.FormatString = "N0"
        Me.nudLabel.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLabel.Properties.ShowCloseButton = True
        Me.nudLabel.Size = New System.Drawing.Size(60, 20)
        Me.nudLabel.TabIndex = 1
        Me.nudLabel.ToolTip = "Số lượng đóng gói"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = False
        Me.txtRemark.Location = New System.Drawing.Point(71, 76)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Properties.Appearance.Options.UseFont = True
        Me.txtRemark.Properties.MaxLength = 50
        Me.txtRemark.Size = New System.Drawing.Size(130, 20)
        Me.txtRemark.TabIndex = 5
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(20, 79)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(45, 14)
        Me.JS_Label8.TabIndex = 4
        Me.JS_Label8.Text = "Ghi chú:"
        '
        'optInfo
        '
        Me.optInfo.Controls.Add(Me.JS_Label7)
        Me.optInfo.Controls.Add(Me.JS_Label6)
        Me.optInfo.Controls.Add(Me.slkSizeID)
        Me.optInfo.Controls.Add(Me.JS_Label5)
        Me.optInfo.Controls.Add(Me.slkColorID)
        Me.optInfo.Controls.Add(Me.txtBarcode)
        Me.optInfo.Controls.Add(Me.JS_Label2)
        Me.optInfo.Controls.Add(Me.JS_Label3)
        Me.optInfo.Controls.Add(Me.nudPackQty)
        Me.optInfo.Controls.Add(Me.txtUMID1)
        Me.optInfo.Controls.Add(Me.txtItemName1)
        Me.optInfo.Controls.Add(Me.txtItemID)
        Me.optInfo.Controls.Add(Me.JS_Label1)
        Me.optInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.optInfo.IsCanEdit = False
        Me.optInfo.Location = New System.Drawing.Point(2, 2)
        Me.optInfo.Name = "optInfo"
        Me.optInfo.Size = New System.Drawing.Size(584, 109)
        Me.optInfo.TabIndex = 0
        Me.optInfo.Text = "Quy cách in nhãn"
        Me.optInfo.Value = CType(0, Byte)
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(418, 33)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(41, 14)
        Me.JS_Label7.TabIndex = 4
        Me.JS_Label7.Text = "Đơn vt:"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(226, 56)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label6.TabIndex = 8
        Me.JS_Label6.Text = "Mã size:"
        '
        'slkSizeID
        '
        Me.slkSizeID.EnterMoveNextControl = True
        Me.slkSizeID.IsCanEdit = True
        Me.slkSizeID.IsMenuHide = True
        Me.slkSizeID.Location = New System.Drawing.Point(281, 53)
        Me.slkSizeID.Name = "slkSizeID"
        Me.slkSizeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkSizeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkSizeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkSizeID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkSizeID.Properties.NullText = ""
        Me.slkSizeID.Properties.PopupView = Me.dgvSizeID
        Me.slkSizeID.Properties.ShowClearButton = False
        Me.slkSizeID.Properties.ValidateOnEnterKey = True
        Me.slkSizeID.Size = New System.Drawing.Size(115, 20)
        Me.slkSizeID.TabIndex = 9
        '
        'dgvSizeID
        '
        Me.dgvSizeID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvSizeID.Name = "dgvSizeID"
        Me.dgvSizeID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvSizeID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(20, 56)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label5.TabIndex = 6
        Me.JS_Label5.Text = "Mã màu:"
        '
        'slkColorID
        '
        Me.slkColorID.EnterMoveNextControl = True
        Me.slkColorID.IsCanEdit = True
        Me.slkColorID.IsMenuHide = True
        Me.slkColorID.Location = New System.Drawing.Point(81, 53)
        Me.slkColorID.Name = "slkColorID"
        Me.slkColorID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkColorID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkColorID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkColorID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.slkColorID.Properties.NullText = ""
        Me.slkColorID.Properties.PopupView = Me.dgvColorID
        Me.slkColorID.Properties.ShowClearButton = False
        Me.slkColorID.Properties.ValidateOnEnterKey = True
        Me.slkColorID.Size = New System.Drawing.Size(140, 20)
        Me.slkColorID.TabIndex = 7
        '
        'dgvColorID
        '
        Me.dgvColorID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvColorID.Name = "dgvColorID"
        Me.dgvColorID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvColorID.OptionsView.ShowGroupPanel = False
        '
        'txtBarcode
        '
        Me.txtBarcode.EditValue = ""
        Me.txtBarcode.EnterMoveNextControl = True
        Me.txtBarcode.IsASCII = True
        Me.txtBarcode.IsCanEdit = True
        Me.txtBarcode.Location = New System.Drawing.Point(281, 30)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Properties.Appearance.Options.UseFont = True
        Me.txtBarcode.Properties.MaxLength = 20
        Me.txtBarcode.Size = New System.Drawing.Size(115, 20)
        Me.txtBarcode.TabIndex = 3
        Me.txtBarcode.ToolTip = "Mã vạch EAN13." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nhập: Nếu sản phẩm đã có mã vạch sẵn." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bỏ trống: Phần" & _
    " mềm sẽ tự tạo mã vạch."
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(226, 33)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Mã vạch:"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(406, 56)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Số lượng:"
        '
        'nudPackQty
        '
        Me.nudPackQty.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPackQty.EnterMoveNextControl = True
        Me.nudPackQty.FormatString = "N2"
        Me.nudPackQty.IsCanEdit = True
        Me.nudPackQty.Location = New System.Drawing.Point(465, 53)
        Me.nudPackQty.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPackQty.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPackQty.Name = "nudPackQty"
        Me.nudPackQty.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPackQty.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPackQty.Properties.Appearance.Options.UseFont = True
        Me.nudPackQty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudPackQty.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPackQty.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackQty.Properties.EditFormat.FormatString = "N2"
        Me.nudPackQty.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPackQty.Properties.ShowCloseButton = True
        Me.nudPackQty.Size = New System.Drawing.Size(100, 20)
        Me.nudPackQty.TabIndex = 11
        Me.nudPackQty.ToolTip = "Số lượng đóng gói"
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = False
        Me.txtUMID1.Location = New System.Drawing.Point(465, 30)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID1.Properties.Appearance.Options.UseFont = True
        Me.txtUMID1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtUMID1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtUMID1.Size = New System.Drawing.Size(100, 20)
        Me.txtUMID1.TabIndex = 5
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsASCII = False
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(81, 76)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(484, 20)
        Me.txtItemName1.TabIndex = 12
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(81, 30)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Size = New System.Drawing.Size(140, 20)
        Me.txtItemID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Mặt hàng:"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(206, 219)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(400, 175)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 116)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1084, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'CL_frmItemBar
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 450)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "CL_frmItemBar"
        Me.Text = "Mã vạch đóng gói"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.optPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.optPrint.ResumeLayout(False)
        Me.optPrint.PerformLayout()
        CType(Me.slkLocalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLocalID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.optInfo.ResumeLayout(False)
        Me.optInfo.PerformLayout()
        CType(Me.slkSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSizeID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvColorID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPackQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudPackQty As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtItemName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBarcode As Welvotro.Libs.JS_TextBox
    Friend WithEvents optPrint As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudLabel As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents lblLocal As Welvotro.Libs.JS_Label
    Friend WithEvents slkLocalID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvLocalID As Welvotro.Libs.JS_GridView
    Friend WithEvents optInfo As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents slkSizeID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvSizeID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents slkColorID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvColorID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
End Class
