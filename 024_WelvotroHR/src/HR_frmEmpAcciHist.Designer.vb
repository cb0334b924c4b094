<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpAcciHist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpAcciHist))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtAcciType = New Welvotro.Libs.JS_TextBox()
        Me.nudAcciType = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudDonateAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cldDonateDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudInsurAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.cldInsurDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cldAcciDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtRemark2 = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.slkObjectID = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtAcciType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAcciType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDonateAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDonateDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDonateDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInsurAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInsurDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInsurDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldAcciDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldAcciDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Text = "THÔNG TIN TAI NẠN"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 204)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(714, 349)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 166)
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
        Me.JS_PanelControl1.Controls.Add(Me.slkObjectID)
        Me.JS_PanelControl1.Controls.Add(Me.txtAcciType)
        Me.JS_PanelControl1.Controls.Add(Me.nudAcciType)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudDonateAmt)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cldDonateDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.nudInsurAmt)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.cldInsurDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.cldAcciDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectName)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(714, 142)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtAcciType
        '
        Me.txtAcciType.EditValue = ""
        Me.txtAcciType.Enabled = False
        Me.txtAcciType.EnterMoveNextControl = True
        Me.txtAcciType.IsASCII = False
        Me.txtAcciType.IsCanEdit = False
        Me.txtAcciType.Location = New System.Drawing.Point(202, 38)
        Me.txtAcciType.Name = "txtAcciType"
        Me.txtAcciType.Size = New System.Drawing.Size(250, 20)
        Me.txtAcciType.TabIndex = 5
        '
        'nudAcciType
        '
        Me.nudAcciType.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAcciType.EnterMoveNextControl = True
        Me.nudAcciType.FormatString = "N0"
        Me.nudAcciType.IsCanEdit = True
        Me.nudAcciType.Location = New System.Drawing.Point(96, 38)
        Me.nudAcciType.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudAcciType.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAcciType.Name = "nudAcciType"
        Me.nudAcciType.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAcciType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAcciType.Properties.Appearance.Options.UseFont = True
        Me.nudAcciType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAcciType.Properties.DisplayFormat.FormatString = "N0"
        Me.nudAcciType.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAcciType.Properties.EditFormat.FormatString = "N0"
        Me.nudAcciType.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAcciType.Properties.ShowCloseButton = True
        Me.nudAcciType.Size = New System.Drawing.Size(100, 20)
        Me.nudAcciType.TabIndex = 4
        Me.nudAcciType.ToolTip = "1 - Tai nạn trong lao động" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Tai nạn ngoài lao động"
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(15, 41)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label3.TabIndex = 3
        Me.JS_Label3.Text = "Loại tai nạn:"
        '
        'nudDonateAmt
        '
        Me.nudDonateAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDonateAmt.EnterMoveNextControl = True
        Me.nudDonateAmt.FormatString = "N0"
        Me.nudDonateAmt.IsCanEdit = True
        Me.nudDonateAmt.Location = New System.Drawing.Point(591, 84)
        Me.nudDonateAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDonateAmt.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDonateAmt.Name = "nudDonateAmt"
        Me.nudDonateAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDonateAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDonateAmt.Properties.Appearance.Options.UseFont = True
        Me.nudDonateAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDonateAmt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDonateAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDonateAmt.Properties.EditFormat.FormatString = "N0"
        Me.nudDonateAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDonateAmt.Properties.ShowCloseButton = True
        Me.nudDonateAmt.Size = New System.Drawing.Size(100, 20)
        Me.nudDonateAmt.TabIndex = 19
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(460, 87)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(103, 14)
        Me.JS_Label1.TabIndex = 18
        Me.JS_Label1.Text = "Số tiền Cty hỗ trợ:"
        '
        'cldDonateDate
        '
        Me.cldDonateDate.EditValue = Nothing
        Me.cldDonateDate.EnterMoveNextControl = True
        Me.cldDonateDate.IsCanEdit = True
        Me.cldDonateDate.Location = New System.Drawing.Point(591, 107)
        Me.cldDonateDate.Name = "cldDonateDate"
        Me.cldDonateDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDonateDate.Properties.Appearance.Options.UseFont = True
        Me.cldDonateDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDonateDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDonateDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDonateDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDonateDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDonateDate.TabIndex = 21
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(460, 110)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(118, 14)
        Me.JS_Label2.TabIndex = 20
        Me.JS_Label2.Text = "Ngày Cty thanh toán:"
        '
        'nudInsurAmt
        '
        Me.nudInsurAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInsurAmt.EnterMoveNextControl = True
        Me.nudInsurAmt.FormatString = "N0"
        Me.nudInsurAmt.IsCanEdit = True
        Me.nudInsurAmt.Location = New System.Drawing.Point(591, 38)
        Me.nudInsurAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudInsurAmt.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInsurAmt.Name = "nudInsurAmt"
        Me.nudInsurAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudInsurAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInsurAmt.Properties.Appearance.Options.UseFont = True
        Me.nudInsurAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudInsurAmt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudInsurAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInsurAmt.Properties.EditFormat.FormatString = "N0"
        Me.nudInsurAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInsurAmt.Properties.ShowCloseButton = True
        Me.nudInsurAmt.Size = New System.Drawing.Size(100, 20)
        Me.nudInsurAmt.TabIndex = 15
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(460, 41)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(127, 14)
        Me.LabelControl8.TabIndex = 14
        Me.LabelControl8.Text = "Số tiền BH thanh toán:"
        '
        'cldInsurDate
        '
        Me.cldInsurDate.EditValue = Nothing
        Me.cldInsurDate.EnterMoveNextControl = True
        Me.cldInsurDate.IsCanEdit = True
        Me.cldInsurDate.Location = New System.Drawing.Point(591, 61)
        Me.cldInsurDate.Name = "cldInsurDate"
        Me.cldInsurDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldInsurDate.Properties.Appearance.Options.UseFont = True
        Me.cldInsurDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInsurDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInsurDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldInsurDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldInsurDate.Size = New System.Drawing.Size(100, 20)
        Me.cldInsurDate.TabIndex = 17
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(460, 64)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(115, 14)
        Me.LabelControl4.TabIndex = 16
        Me.LabelControl4.Text = "Ngày BH thanh toán:"
        '
        'cldAcciDate
        '
        Me.cldAcciDate.EditValue = Nothing
        Me.cldAcciDate.EnterMoveNextControl = True
        Me.cldAcciDate.IsCanEdit = True
        Me.cldAcciDate.Location = New System.Drawing.Point(591, 15)
        Me.cldAcciDate.Name = "cldAcciDate"
        Me.cldAcciDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldAcciDate.Properties.Appearance.Options.UseFont = True
        Me.cldAcciDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldAcciDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldAcciDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldAcciDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldAcciDate.Size = New System.Drawing.Size(100, 20)
        Me.cldAcciDate.TabIndex = 13
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(460, 18)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "Ngày bị tai nạn:"
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.Enabled = False
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsASCII = False
        Me.txtRemark2.IsCanEdit = True
        Me.txtRemark2.Location = New System.Drawing.Point(96, 107)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.MaxLength = 250
        Me.txtRemark2.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark2.TabIndex = 11
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.Enabled = False
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsASCII = False
        Me.txtRemark1.IsCanEdit = True
        Me.txtRemark1.Location = New System.Drawing.Point(96, 84)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.MaxLength = 250
        Me.txtRemark1.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark1.TabIndex = 10
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 87)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl6.TabIndex = 9
        Me.LabelControl6.Text = "Ghi chú:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 64)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Cty bảo hiểm:"
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(202, 61)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Size = New System.Drawing.Size(250, 20)
        Me.txtObjectName.TabIndex = 8
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.Enabled = False
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = False
        Me.txtEmpName.Location = New System.Drawing.Point(202, 15)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(250, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.Enabled = False
        Me.txtEmpID.EnterMoveNextControl = True
        Me.txtEmpID.IsASCII = False
        Me.txtEmpID.IsCanEdit = False
        Me.txtEmpID.Location = New System.Drawing.Point(96, 15)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmpID.Properties.MaxLength = 20
        Me.txtEmpID.Size = New System.Drawing.Size(100, 20)
        Me.txtEmpID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 18)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(58, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Nhân viên:"
        '
        'slkObjectID
        '
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(96, 61)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Size = New System.Drawing.Size(100, 20)
        Me.slkObjectID.TabIndex = 7
        '
        'dgvObjectID
        '
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        '
        'HR_frmEmpAcciHist
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpAcciHist"
        Me.Text = "Thông tin tai nạn"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtAcciType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAcciType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDonateAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDonateDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDonateDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInsurAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInsurDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInsurDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldAcciDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldAcciDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtEmpID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtEmpName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents txtRemark2 As Libs.JS_TextBox
    Friend WithEvents txtRemark1 As Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents cldInsurDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cldAcciDate As Libs.JS_DateEdit
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents nudInsurAmt As Libs.JS_CalcEdit
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents txtAcciType As Libs.JS_TextBox
    Friend WithEvents nudAcciType As Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents nudDonateAmt As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cldDonateDate As Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
End Class
