<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_frmItemCard
    Inherits Libs.JS_Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmItemCard))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.txtPacker = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudiPrint = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.cmbReportID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtLot = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.cldWorkDate = New Welvotro.Libs.JS_DateEdit()
        Me.txtMachine = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.cmbShift = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtTechner = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtQCer = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtShiftor = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPacker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudiPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.txtLot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTechner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQCer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShiftor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 332)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(760, 40)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(64, 18)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(383, 182)
        Me.dgcItem.TabIndex = 1
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.Name = "dgvItem"
        '
        'txtPacker
        '
        Me.txtPacker.EditValue = ""
        Me.txtPacker.EnterMoveNextControl = True
        Me.txtPacker.IsASCII = False
        Me.txtPacker.IsCanEdit = False
        Me.txtPacker.Location = New System.Drawing.Point(128, 61)
        Me.txtPacker.Name = "txtPacker"
        Me.txtPacker.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtPacker.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPacker.Properties.Appearance.Options.UseFont = True
        Me.txtPacker.Size = New System.Drawing.Size(200, 20)
        Me.txtPacker.TabIndex = 6
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 64)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(88, 14)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text = "Người đóng gói:"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(760, 329)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.JS_PanelControl1)
        Me.page1.Controls.Add(Me.dgcItem)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(758, 303)
        Me.page1.Text = "Chọn Mặt hàng cần in"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudiPrint)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.cmbReportID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 273)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(758, 30)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudiPrint
        '
        Me.nudiPrint.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiPrint.EnterMoveNextControl = True
        Me.nudiPrint.FormatString = "N0"
        Me.nudiPrint.IsCanEdit = False
        Me.nudiPrint.Location = New System.Drawing.Point(370, 5)
        Me.nudiPrint.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudiPrint.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiPrint.Name = "nudiPrint"
        Me.nudiPrint.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudiPrint.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiPrint.Properties.Appearance.Options.UseFont = True
        Me.nudiPrint.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiPrint.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiPrint.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPrint.Properties.EditFormat.FormatString = "N0"
        Me.nudiPrint.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPrint.Properties.ShowCloseButton = True
        Me.nudiPrint.Size = New System.Drawing.Size(100, 20)
        Me.nudiPrint.TabIndex = 13
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(284, 8)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label6.TabIndex = 12
        Me.JS_Label6.Text = "Số tem cần in:"
        '
        'cmbReportID
        '
        Me.cmbReportID.EditValue = ""
        Me.cmbReportID.EnterMoveNextControl = True
        Me.cmbReportID.IsCanEdit = False
        Me.cmbReportID.IsMenuHide = False
        Me.cmbReportID.Location = New System.Drawing.Point(60, 5)
        Me.cmbReportID.Name = "cmbReportID"
        Me.cmbReportID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbReportID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbReportID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportID.Properties.Appearance.Options.UseFont = True
        Me.cmbReportID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbReportID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbReportID.Properties.DropDownRows = 10
        Me.cmbReportID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbReportID.Size = New System.Drawing.Size(213, 20)
        Me.cmbReportID.TabIndex = 1
        Me.cmbReportID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(15, 8)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label7.TabIndex = 0
        Me.JS_Label7.Text = "Mẫu in:"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.txtLot)
        Me.page2.Controls.Add(Me.JS_Label9)
        Me.page2.Controls.Add(Me.cldWorkDate)
        Me.page2.Controls.Add(Me.txtMachine)
        Me.page2.Controls.Add(Me.JS_Label8)
        Me.page2.Controls.Add(Me.cmbShift)
        Me.page2.Controls.Add(Me.txtTechner)
        Me.page2.Controls.Add(Me.JS_Label5)
        Me.page2.Controls.Add(Me.JS_Label4)
        Me.page2.Controls.Add(Me.txtQCer)
        Me.page2.Controls.Add(Me.JS_Label3)
        Me.page2.Controls.Add(Me.txtShiftor)
        Me.page2.Controls.Add(Me.JS_Label2)
        Me.page2.Controls.Add(Me.txtPacker)
        Me.page2.Controls.Add(Me.JS_Label1)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(758, 303)
        Me.page2.Text = "Thông tin in lên nhãn"
        '
        'txtLot
        '
        Me.txtLot.EditValue = ""
        Me.txtLot.EnterMoveNextControl = True
        Me.txtLot.IsASCII = False
        Me.txtLot.IsCanEdit = False
        Me.txtLot.Location = New System.Drawing.Point(128, 153)
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtLot.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLot.Properties.Appearance.Options.UseFont = True
        Me.txtLot.Size = New System.Drawing.Size(200, 20)
        Me.txtLot.TabIndex = 14
        Me.txtLot.ToolTip = "Công nhân vận hành máy"
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(73, 156)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label9.TabIndex = 13
        Me.JS_Label9.Text = "Lot/date:"
        '
        'cldWorkDate
        '
        Me.cldWorkDate.EditValue = Nothing
        Me.cldWorkDate.EnterMoveNextControl = True
        Me.cldWorkDate.IsCanEdit = False
        Me.cldWorkDate.Location = New System.Drawing.Point(128, 15)
        Me.cldWorkDate.Name = "cldWorkDate"
        Me.cldWorkDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldWorkDate.Properties.Appearance.Options.UseFont = True
        Me.cldWorkDate.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cldWorkDate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cldWorkDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldWorkDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[False]
        Me.cldWorkDate.Size = New System.Drawing.Size(100, 20)
        Me.cldWorkDate.TabIndex = 1
        '
        'txtMachine
        '
        Me.txtMachine.EditValue = ""
        Me.txtMachine.EnterMoveNextControl = True
        Me.txtMachine.IsASCII = False
        Me.txtMachine.IsCanEdit = False
        Me.txtMachine.Location = New System.Drawing.Point(128, 130)
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtMachine.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachine.Properties.Appearance.Options.UseFont = True
        Me.txtMachine.Size = New System.Drawing.Size(200, 20)
        Me.txtMachine.TabIndex = 12
        Me.txtMachine.ToolTip = "Công nhân vận hành máy"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(100, 133)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(25, 14)
        Me.JS_Label8.TabIndex = 11
        Me.JS_Label8.Text = "Máy:"
        '
        'cmbShift
        '
        Me.cmbShift.EnterMoveNextControl = True
        Me.cmbShift.Location = New System.Drawing.Point(234, 15)
        Me.cmbShift.Name = "cmbShift"
        Me.cmbShift.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbShift.Properties.ImmediatePopup = True
        Me.cmbShift.Properties.Items.AddRange(New Object() {"Ngày", "Đêm"})
        Me.cmbShift.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbShift.Size = New System.Drawing.Size(94, 20)
        Me.cmbShift.TabIndex = 2
        '
        'txtTechner
        '
        Me.txtTechner.EditValue = ""
        Me.txtTechner.EnterMoveNextControl = True
        Me.txtTechner.IsASCII = False
        Me.txtTechner.IsCanEdit = False
        Me.txtTechner.Location = New System.Drawing.Point(128, 107)
        Me.txtTechner.Name = "txtTechner"
        Me.txtTechner.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtTechner.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTechner.Properties.Appearance.Options.UseFont = True
        Me.txtTechner.Size = New System.Drawing.Size(200, 20)
        Me.txtTechner.TabIndex = 10
        Me.txtTechner.ToolTip = "Công nhân vận hành máy"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(20, 110)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(92, 14)
        Me.JS_Label5.TabIndex = 9
        Me.JS_Label5.Text = "N.viên vận hành:"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(20, 18)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(105, 14)
        Me.JS_Label4.TabIndex = 0
        Me.JS_Label4.Text = "Ngày - ca sản xuất:"
        '
        'txtQCer
        '
        Me.txtQCer.EditValue = ""
        Me.txtQCer.EnterMoveNextControl = True
        Me.txtQCer.IsASCII = False
        Me.txtQCer.IsCanEdit = False
        Me.txtQCer.Location = New System.Drawing.Point(128, 84)
        Me.txtQCer.Name = "txtQCer"
        Me.txtQCer.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtQCer.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQCer.Properties.Appearance.Options.UseFont = True
        Me.txtQCer.Size = New System.Drawing.Size(200, 20)
        Me.txtQCer.TabIndex = 8
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(20, 87)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(101, 14)
        Me.JS_Label3.TabIndex = 7
        Me.JS_Label3.Text = "Người kiểm tra CL:"
        '
        'txtShiftor
        '
        Me.txtShiftor.EditValue = ""
        Me.txtShiftor.EnterMoveNextControl = True
        Me.txtShiftor.IsASCII = False
        Me.txtShiftor.IsCanEdit = False
        Me.txtShiftor.Location = New System.Drawing.Point(128, 38)
        Me.txtShiftor.Name = "txtShiftor"
        Me.txtShiftor.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtShiftor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShiftor.Properties.Appearance.Options.UseFont = True
        Me.txtShiftor.Size = New System.Drawing.Size(200, 20)
        Me.txtShiftor.TabIndex = 4
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(20, 41)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(61, 14)
        Me.JS_Label2.TabIndex = 3
        Me.JS_Label2.Text = "Trưởng ca:"
        '
        'AP_frmItemCard
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 375)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "AP_frmItemCard"
        Me.Text = "In Thẻ thông tin mặt hàng"
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPacker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudiPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.page2.PerformLayout()
        CType(Me.txtLot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTechner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQCer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShiftor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgvItem As Libs.JS_GridView
    Friend WithEvents txtPacker As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtShiftor As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtQCer As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtTechner As Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents cmbShift As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents cmbReportID As Libs.JS_Combo
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents nudiPrint As Libs.JS_CalcEdit
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents txtMachine As Libs.JS_TextBox
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents cldWorkDate As Libs.JS_DateEdit
    Friend WithEvents txtLot As Libs.JS_TextBox
    Friend WithEvents JS_Label9 As Libs.JS_Label
End Class
