<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DM_rptObjCompared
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DM_rptObjCompared))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.AP_ObjectListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_ObjGrpList = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_AcctListed1 = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.cmbBankAcnoID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.cmbSigner = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cldDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.optBy = New Welvotro.AP.AP_ucOption()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSigner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PrintBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_iData1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_ObjectListed1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_ObjGrpList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_AcctListed1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Branch1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.optBy)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_GroupControl1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_PeriodDate1)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(741, 655)
        Me.SplitContainerControl1.SplitterPosition = 364
        Me.SplitContainerControl1.TabIndex = 0
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 407)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(364, 40)
        Me.JS_PrintBar1.TabIndex = 8
        '
        'AP_iData1
        '
        Me.AP_iData1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Appearance.Options.UseFont = True
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(0, 373)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_iData1.Size = New System.Drawing.Size(364, 34)
        Me.AP_iData1.TabIndex = 7
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'AP_ObjectListed1
        '
        Me.AP_ObjectListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjectListed1.Appearance.Options.UseFont = True
        Me.AP_ObjectListed1.ButtonChecked = False
        Me.AP_ObjectListed1.ButtonVisible = False
        Me.AP_ObjectListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjectListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjectListed1.IsAllowListed = True
        Me.AP_ObjectListed1.Location = New System.Drawing.Point(0, 333)
        Me.AP_ObjectListed1.Name = "AP_ObjectListed1"
        Me.AP_ObjectListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjectListed1.Size = New System.Drawing.Size(364, 40)
        Me.AP_ObjectListed1.TabIndex = 6
        Me.AP_ObjectListed1.TextTitle = "Đối tượng công nợ"
        '
        'AP_ObjGrpList
        '
        Me.AP_ObjGrpList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ObjGrpList.Appearance.Options.UseFont = True
        Me.AP_ObjGrpList.ButtonChecked = False
        Me.AP_ObjGrpList.ButtonVisible = False
        Me.AP_ObjGrpList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ObjGrpList.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ObjGrpList.IsAllowListed = True
        Me.AP_ObjGrpList.Location = New System.Drawing.Point(0, 293)
        Me.AP_ObjGrpList.Name = "AP_ObjGrpList"
        Me.AP_ObjGrpList.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_ObjGrpList.Size = New System.Drawing.Size(364, 40)
        Me.AP_ObjGrpList.TabIndex = 5
        Me.AP_ObjGrpList.TextTitle = "Nhóm đối tượng"
        '
        'AP_AcctListed1
        '
        Me.AP_AcctListed1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_AcctListed1.Appearance.Options.UseFont = True
        Me.AP_AcctListed1.ButtonChecked = False
        Me.AP_AcctListed1.ButtonVisible = False
        Me.AP_AcctListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_AcctListed1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_AcctListed1.IsAllowListed = True
        Me.AP_AcctListed1.Location = New System.Drawing.Point(0, 253)
        Me.AP_AcctListed1.Name = "AP_AcctListed1"
        Me.AP_AcctListed1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_AcctListed1.Size = New System.Drawing.Size(364, 40)
        Me.AP_AcctListed1.TabIndex = 4
        Me.AP_AcctListed1.TextTitle = "Tài khoản công nợ"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = False
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 213)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(364, 40)
        Me.AP_Branch1.TabIndex = 3
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.Appearance.Options.UseFont = True
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.Controls.Add(Me.cmbBankAcnoID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.btnEdit)
        Me.JS_GroupControl1.Controls.Add(Me.cmbSigner)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.nudDay)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Controls.Add(Me.cldDate)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 40)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(364, 105)
        Me.JS_GroupControl1.TabIndex = 1
        Me.JS_GroupControl1.Text = "Thông tin in đối chiếu"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'cmbBankAcnoID
        '
        Me.cmbBankAcnoID.ComboID = ""
        Me.cmbBankAcnoID.DataSource = Nothing
        Me.cmbBankAcnoID.EditValue = ""
        Me.cmbBankAcnoID.EnterMoveNextControl = True
        Me.cmbBankAcnoID.IsCanEdit = False
        Me.cmbBankAcnoID.IsMenuHide = False
        Me.cmbBankAcnoID.Location = New System.Drawing.Point(104, 76)
        Me.cmbBankAcnoID.MenuID = ""
        Me.cmbBankAcnoID.Name = "cmbBankAcnoID"
        Me.cmbBankAcnoID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBankAcnoID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBankAcnoID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBankAcnoID.Properties.Appearance.Options.UseFont = True
        Me.cmbBankAcnoID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBankAcnoID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBankAcnoID.Properties.DropDownRows = 10
        Me.cmbBankAcnoID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBankAcnoID.Size = New System.Drawing.Size(179, 20)
        Me.cmbBankAcnoID.TabIndex = 8
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(16, 79)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label2.TabIndex = 7
        Me.JS_Label2.Text = "Tài khoản NH:"
        '
        'btnEdit
        '
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(263, 53)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(20, 20)
        Me.btnEdit.TabIndex = 6
        Me.btnEdit.Text = "..."
        '
        'cmbSigner
        '
        Me.cmbSigner.ComboID = ""
        Me.cmbSigner.DataSource = Nothing
        Me.cmbSigner.EditValue = ""
        Me.cmbSigner.EnterMoveNextControl = True
        Me.cmbSigner.IsCanEdit = False
        Me.cmbSigner.IsMenuHide = False
        Me.cmbSigner.Location = New System.Drawing.Point(104, 53)
        Me.cmbSigner.MenuID = ""
        Me.cmbSigner.Name = "cmbSigner"
        Me.cmbSigner.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbSigner.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSigner.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSigner.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSigner.Properties.Appearance.Options.UseFont = True
        Me.cmbSigner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSigner.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSigner.Properties.DropDownRows = 10
        Me.cmbSigner.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbSigner.Size = New System.Drawing.Size(155, 20)
        Me.cmbSigner.TabIndex = 5
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(16, 56)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Người đại diện:"
        '
        'nudDay
        '
        Me.nudDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDay.EnterMoveNextControl = True
        Me.nudDay.FormatString = "N0"
        Me.nudDay.IsCanEdit = False
        Me.nudDay.Location = New System.Drawing.Point(304, 31)
        Me.nudDay.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDay.Name = "nudDay"
        Me.nudDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDay.Properties.Appearance.Options.UseFont = True
        Me.nudDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDay.Properties.EditFormat.FormatString = "N0"
        Me.nudDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDay.Properties.ShowCloseButton = True
        Me.nudDay.Size = New System.Drawing.Size(45, 20)
        Me.nudDay.TabIndex = 3
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(201, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(97, 14)
        Me.JS_Label1.TabIndex = 2
        Me.JS_Label1.Text = "Hạn gửi phản hồi:"
        '
        'cldDate
        '
        Me.cldDate.EditValue = New Date(CType(0, Long))
        Me.cldDate.EnterMoveNextControl = True
        Me.cldDate.IsCanEdit = False
        Me.cldDate.Location = New System.Drawing.Point(105, 30)
        Me.cldDate.Name = "cldDate"
        Me.cldDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate.Properties.Appearance.Options.UseFont = True
        Me.cldDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate.Size = New System.Drawing.Size(90, 20)
        Me.cldDate.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(15, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(84, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Ngày đối chiếu:"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = True
        Me.AP_PeriodDate1.Date2Enable = True
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(0, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian:"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(364, 40)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 0)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgvControl"
        Me.dgcList.Size = New System.Drawing.Size(367, 655)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvView"
        '
        'optBy
        '
        Me.optBy.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBy.Appearance.Options.UseFont = True
        Me.optBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.optBy.EnabledChk = True
        Me.optBy.IsChecked = False
        Me.optBy.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.[Default]
        Me.optBy.Location = New System.Drawing.Point(0, 145)
        Me.optBy.Name = "optBy"
        Me.optBy.Padding = New System.Windows.Forms.Padding(2)
        Me.optBy.Size = New System.Drawing.Size(364, 68)
        Me.optBy.TabIndex = 2
        Me.optBy.TextCheck = "Check"
        Me.optBy.TextTitle = "Đối chiếu theo:"
        Me.optBy.TooltipCheck = ""
        Me.optBy.Value = CType(0, Byte)
        Me.optBy.VisibleChk = False
        '
        'DM_rptObjCompared
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 661)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "DM_rptObjCompared"
        Me.Text = "Đối chiếu công nợ (tổng hợp)"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.cmbBankAcnoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSigner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents AP_AcctListed1 As AP.AP_ucPrintListed
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
    Friend WithEvents AP_iData1 As AP.AP_ucData
    Friend WithEvents AP_ObjectListed1 As AP.AP_ucPrintListed
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents cldDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents AP_ObjGrpList As AP.AP_ucPrintListed
    Friend WithEvents nudDay As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents btnEdit As Libs.JS_Button
    Friend WithEvents cmbSigner As Libs.JS_Combo
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents cmbBankAcnoID As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents optBy As AP.AP_ucOption
End Class
