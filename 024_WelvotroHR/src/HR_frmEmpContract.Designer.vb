<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpContract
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpContract))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnSigner = New Welvotro.Libs.JS_Button()
        Me.cmbSignID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtPayment = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtRanks = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbContractID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudiContractDue = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtRemark2 = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.txtScale = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbSignID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPayment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRanks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbContractID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiContractDue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.dgcList)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(718, 555)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "HỢP ĐỒNG LAO ĐỘNG"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 217)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(714, 336)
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
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 179)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(714, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtScale)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.btnSigner)
        Me.JS_PanelControl1.Controls.Add(Me.cmbSignID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtPayment)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtRanks)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbContractID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.nudiContractDue)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.cldDocumentDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtDocumentID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(714, 155)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnSigner
        '
        Me.btnSigner.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSigner.Appearance.Options.UseFont = True
        Me.btnSigner.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnSigner.ImageOptions.Image = CType(resources.GetObject("btnSigner.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSigner.IsCanEdit = True
        Me.btnSigner.Location = New System.Drawing.Point(641, 56)
        Me.btnSigner.MenuStrip = Nothing
        Me.btnSigner.Name = "btnSigner"
        Me.btnSigner.Size = New System.Drawing.Size(20, 20)
        Me.btnSigner.TabIndex = 22
        '
        'cmbSignID
        '
        Me.cmbSignID.EditValue = ""
        Me.cmbSignID.EnterMoveNextControl = True
        Me.cmbSignID.IsCanEdit = True
        Me.cmbSignID.IsMenuHide = False
        Me.cmbSignID.Location = New System.Drawing.Point(534, 56)
        Me.cmbSignID.Name = "cmbSignID"
        Me.cmbSignID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbSignID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSignID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSignID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSignID.Properties.Appearance.Options.UseFont = True
        Me.cmbSignID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbSignID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbSignID.Properties.DropDownRows = 10
        Me.cmbSignID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbSignID.Size = New System.Drawing.Size(100, 20)
        Me.cmbSignID.TabIndex = 21
        Me.cmbSignID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(444, 59)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(74, 14)
        Me.JS_Label4.TabIndex = 20
        Me.JS_Label4.Text = "Người ký h.đ:"
        '
        'txtPayment
        '
        Me.txtPayment.EditValue = ""
        Me.txtPayment.Enabled = False
        Me.txtPayment.EnterMoveNextControl = True
        Me.txtPayment.IsASCII = False
        Me.txtPayment.IsCanEdit = True
        Me.txtPayment.Location = New System.Drawing.Point(82, 79)
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.Properties.MaxLength = 250
        Me.txtPayment.Size = New System.Drawing.Size(356, 20)
        Me.txtPayment.TabIndex = 12
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(68, 14)
        Me.JS_Label3.TabIndex = 11
        Me.JS_Label3.Text = "Thanh toán:"
        '
        'txtRanks
        '
        Me.txtRanks.EditValue = ""
        Me.txtRanks.Enabled = False
        Me.txtRanks.EnterMoveNextControl = True
        Me.txtRanks.IsASCII = False
        Me.txtRanks.IsCanEdit = True
        Me.txtRanks.Location = New System.Drawing.Point(329, 56)
        Me.txtRanks.Name = "txtRanks"
        Me.txtRanks.Properties.MaxLength = 50
        Me.txtRanks.Size = New System.Drawing.Size(109, 20)
        Me.txtRanks.TabIndex = 10
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(270, 59)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label2.TabIndex = 9
        Me.JS_Label2.Text = "Bậc lương:"
        '
        'cmbContractID
        '
        Me.cmbContractID.EditValue = ""
        Me.cmbContractID.EnterMoveNextControl = True
        Me.cmbContractID.IsCanEdit = True
        Me.cmbContractID.IsMenuHide = False
        Me.cmbContractID.Location = New System.Drawing.Point(329, 33)
        Me.cmbContractID.Name = "cmbContractID"
        Me.cmbContractID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbContractID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbContractID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbContractID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbContractID.Properties.Appearance.Options.UseFont = True
        Me.cmbContractID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cmbContractID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbContractID.Properties.DropDownRows = 10
        Me.cmbContractID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbContractID.Size = New System.Drawing.Size(109, 20)
        Me.cmbContractID.TabIndex = 6
        Me.cmbContractID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(270, 36)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text = "Phân loại:"
        '
        'nudiContractDue
        '
        Me.nudiContractDue.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiContractDue.EnterMoveNextControl = True
        Me.nudiContractDue.FormatString = "N0"
        Me.nudiContractDue.IsCanEdit = True
        Me.nudiContractDue.Location = New System.Drawing.Point(188, 33)
        Me.nudiContractDue.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiContractDue.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiContractDue.Name = "nudiContractDue"
        Me.nudiContractDue.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiContractDue.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiContractDue.Properties.Appearance.Options.UseFont = True
        Me.nudiContractDue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.nudiContractDue.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiContractDue.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiContractDue.Properties.EditFormat.FormatString = "N0"
        Me.nudiContractDue.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiContractDue.Properties.ShowCloseButton = True
        Me.nudiContractDue.Size = New System.Drawing.Size(76, 20)
        Me.nudiContractDue.TabIndex = 4
        Me.nudiContractDue.ToolTip = "Nhập 0, nếu hợp đồng vô thời hạn"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(149, 14)
        Me.LabelControl8.TabIndex = 3
        Me.LabelControl8.Text = "Thời hạn hợp đồng (ngày):"
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = True
        Me.cldDate2.Location = New System.Drawing.Point(534, 102)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldDate2.Properties.Mask.MaskType = CType(2, DevExpress.XtraEditors.Mask.MaskType)
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 26
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(444, 105)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl4.TabIndex = 25
        Me.LabelControl4.Text = "Đến ngày:"
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = True
        Me.cldDate1.Location = New System.Drawing.Point(534, 79)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldDate1.Properties.Mask.MaskType = CType(2, DevExpress.XtraEditors.Mask.MaskType)
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 24
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(444, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl2.TabIndex = 23
        Me.LabelControl2.Text = "Hiệu lực từ:"
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.Enabled = False
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsASCII = False
        Me.txtRemark2.IsCanEdit = True
        Me.txtRemark2.Location = New System.Drawing.Point(82, 125)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.MaxLength = 250
        Me.txtRemark2.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark2.TabIndex = 15
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.Enabled = False
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsASCII = False
        Me.txtRemark1.IsCanEdit = True
        Me.txtRemark1.Location = New System.Drawing.Point(82, 102)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.MaxLength = 250
        Me.txtRemark1.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark1.TabIndex = 14
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl6.TabIndex = 13
        Me.LabelControl6.Text = "Ghi chú:"
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = Nothing
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(534, 33)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDocumentDate.Properties.Appearance.Options.UseFont = True
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cldDocumentDate.Properties.Mask.MaskType = CType(2, DevExpress.XtraEditors.Mask.MaskType)
        Me.cldDocumentDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDocumentDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDocumentDate.TabIndex = 19
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(444, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl5.TabIndex = 18
        Me.LabelControl5.Text = "Ngày ký HĐ:"
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.Enabled = False
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = False
        Me.txtEmpName.Location = New System.Drawing.Point(188, 10)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(250, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.Enabled = False
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = False
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(534, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.MaxLength = 250
        Me.txtDocumentID.Size = New System.Drawing.Size(100, 20)
        Me.txtDocumentID.TabIndex = 17
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(444, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = "Hợp đồng số:"
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.Enabled = False
        Me.txtEmpID.EnterMoveNextControl = True
        Me.txtEmpID.IsASCII = False
        Me.txtEmpID.IsCanEdit = False
        Me.txtEmpID.Location = New System.Drawing.Point(82, 10)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtEmpID.Properties.MaxLength = 20
        Me.txtEmpID.Size = New System.Drawing.Size(100, 20)
        Me.txtEmpID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(58, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Nhân viên:"
        '
        'txtScale
        '
        Me.txtScale.EditValue = ""
        Me.txtScale.Enabled = False
        Me.txtScale.EnterMoveNextControl = True
        Me.txtScale.IsASCII = False
        Me.txtScale.IsCanEdit = True
        Me.txtScale.Location = New System.Drawing.Point(133, 56)
        Me.txtScale.Name = "txtScale"
        Me.txtScale.Properties.MaxLength = 50
        Me.txtScale.Size = New System.Drawing.Size(131, 20)
        Me.txtScale.TabIndex = 8
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(15, 59)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(112, 14)
        Me.JS_Label5.TabIndex = 7
        Me.JS_Label5.Text = "Thang/ngạch lương:"
        '
        'HR_frmEmpContract
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpContract"
        Me.Text = "Thông tin hợp đồng"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cmbSignID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPayment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRanks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbContractID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiContractDue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiContractDue As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbContractID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbSignID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPayment As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRanks As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents btnSigner As Welvotro.Libs.JS_Button
    Friend WithEvents txtScale As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
End Class
