<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DM_frmDebtInter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DM_frmDebtInter))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudInterDay = New Welvotro.Libs.JS_CalcEdit()
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtDebtName1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudInterMed = New Welvotro.Libs.JS_CalcEdit()
        Me.nudInter30 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.txtRefID = New Welvotro.Libs.JS_TextBox()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.txtInvRemark = New Welvotro.Libs.JS_TextBox()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInterDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInterMed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInter30.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.Notes2
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(648, 468)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "LÃI SUẤT VAY"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 175)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(644, 291)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 137)
        Me.JS_ActionBar1.Margin = New System.Windows.Forms.Padding(0)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(644, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.nudInterDay)
        Me.JS_PanelControl1.Controls.Add(Me.cldDebtDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtDebtName1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.nudInterMed)
        Me.JS_PanelControl1.Controls.Add(Me.nudInter30)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl13)
        Me.JS_PanelControl1.Controls.Add(Me.txtRefID)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl14)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvRemark)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(644, 113)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(16, 84)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(45, 14)
        Me.JS_Label5.TabIndex = 8
        Me.JS_Label5.Text = "Ghi chú:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.Enabled = False
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = False
        Me.txtRemark.Location = New System.Drawing.Point(80, 81)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.MaxLength = 250
        Me.txtRemark.Size = New System.Drawing.Size(326, 20)
        Me.txtRemark.TabIndex = 9
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(418, 38)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(95, 14)
        Me.JS_Label4.TabIndex = 12
        Me.JS_Label4.Text = "Ngày tính tiền lãi:"
        '
        'nudInterDay
        '
        Me.nudInterDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInterDay.EnterMoveNextControl = True
        Me.nudInterDay.FormatString = "N0"
        Me.nudInterDay.IsCanEdit = True
        Me.nudInterDay.Location = New System.Drawing.Point(544, 35)
        Me.nudInterDay.MaxValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudInterDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInterDay.Name = "nudInterDay"
        Me.nudInterDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.nudInterDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudInterDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudInterDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInterDay.Properties.EditFormat.FormatString = "N0"
        Me.nudInterDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInterDay.Properties.ShowCloseButton = True
        Me.nudInterDay.Size = New System.Drawing.Size(68, 20)
        Me.nudInterDay.TabIndex = 13
        Me.nudInterDay.ToolTip = "Ngày  tính lãi:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0 - Ngày đến hạn thanh toán" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "30 - Tính lãi ng" &
    "ày cuối tháng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0 < n < 30: Ngày cố định trong tháng"
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = Nothing
        Me.cldDebtDate.Enabled = False
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = False
        Me.cldDebtDate.Location = New System.Drawing.Point(306, 12)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDebtDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDebtDate.TabIndex = 3
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(220, 15)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label3.TabIndex = 2
        Me.JS_Label3.Text = "Ngày nhận nợ:"
        '
        'txtDebtName1
        '
        Me.txtDebtName1.EditValue = ""
        Me.txtDebtName1.Enabled = False
        Me.txtDebtName1.EnterMoveNextControl = True
        Me.txtDebtName1.IsASCII = True
        Me.txtDebtName1.IsCanEdit = False
        Me.txtDebtName1.Location = New System.Drawing.Point(80, 35)
        Me.txtDebtName1.Name = "txtDebtName1"
        Me.txtDebtName1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDebtName1.Properties.MaxLength = 15
        Me.txtDebtName1.Size = New System.Drawing.Size(326, 20)
        Me.txtDebtName1.TabIndex = 5
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(16, 38)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label2.TabIndex = 4
        Me.JS_Label2.Text = "Đối tượng:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(418, 84)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label1.TabIndex = 16
        Me.JS_Label1.Text = "Phương pháp tính lãi:"
        '
        'nudInterMed
        '
        Me.nudInterMed.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInterMed.EnterMoveNextControl = True
        Me.nudInterMed.FormatString = "N0"
        Me.nudInterMed.IsCanEdit = True
        Me.nudInterMed.Location = New System.Drawing.Point(544, 81)
        Me.nudInterMed.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInterMed.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInterMed.Name = "nudInterMed"
        Me.nudInterMed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.nudInterMed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudInterMed.Properties.DisplayFormat.FormatString = "N0"
        Me.nudInterMed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInterMed.Properties.EditFormat.FormatString = "N0"
        Me.nudInterMed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInterMed.Properties.ShowCloseButton = True
        Me.nudInterMed.Size = New System.Drawing.Size(68, 20)
        Me.nudInterMed.TabIndex = 17
        Me.nudInterMed.ToolTip = "Phương pháp tính lãi:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0: Lãi ngày: Tính" &
    " lãi từng ngày." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1: Lãi tháng: Lãi cố định/tháng (nế" &
    "u số ngày tính lãi " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ít hơn ngày trong tháng -> Tính theo Lãi ngày)"
        '
        'nudInter30
        '
        Me.nudInter30.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInter30.EnterMoveNextControl = True
        Me.nudInter30.FormatString = "N4"
        Me.nudInter30.IsCanEdit = True
        Me.nudInter30.Location = New System.Drawing.Point(544, 58)
        Me.nudInter30.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudInter30.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInter30.Name = "nudInter30"
        Me.nudInter30.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        Me.nudInter30.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudInter30.Properties.DisplayFormat.FormatString = "N4"
        Me.nudInter30.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInter30.Properties.EditFormat.FormatString = "N4"
        Me.nudInter30.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudInter30.Properties.ShowCloseButton = True
        Me.nudInter30.Size = New System.Drawing.Size(68, 20)
        Me.nudInter30.TabIndex = 15
        Me.nudInter30.ToolTip = "Lãi suất tiền vay (%)"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(418, 61)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(120, 14)
        Me.LabelControl13.TabIndex = 14
        Me.LabelControl13.Text = "Lãi suất (%/30 ngày):"
        '
        'txtRefID
        '
        Me.txtRefID.EditValue = ""
        Me.txtRefID.Enabled = False
        Me.txtRefID.EnterMoveNextControl = True
        Me.txtRefID.IsASCII = True
        Me.txtRefID.IsCanEdit = False
        Me.txtRefID.Location = New System.Drawing.Point(80, 12)
        Me.txtRefID.Name = "txtRefID"
        Me.txtRefID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRefID.Properties.MaxLength = 15
        Me.txtRefID.Size = New System.Drawing.Size(134, 20)
        Me.txtRefID.TabIndex = 1
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = True
        Me.cldDate1.Location = New System.Drawing.Point(522, 12)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Size = New System.Drawing.Size(90, 20)
        Me.cldDate1.TabIndex = 11
        Me.cldDate1.ToolTip = "Ngày bắt đầu tính lãi theo lãi suất mới"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(418, 15)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(98, 14)
        Me.LabelControl14.TabIndex = 10
        Me.LabelControl14.Text = "Áp dụng từ ngày:"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(16, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Chứng từ:"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(16, 61)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl8.TabIndex = 6
        Me.LabelControl8.Text = "Nội dung:"
        '
        'txtInvRemark
        '
        Me.txtInvRemark.EditValue = ""
        Me.txtInvRemark.Enabled = False
        Me.txtInvRemark.EnterMoveNextControl = True
        Me.txtInvRemark.IsASCII = False
        Me.txtInvRemark.IsCanEdit = False
        Me.txtInvRemark.Location = New System.Drawing.Point(80, 58)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.MaxLength = 250
        Me.txtInvRemark.Size = New System.Drawing.Size(326, 20)
        Me.txtInvRemark.TabIndex = 7
        '
        'DM_frmDebtInter
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 468)
        Me.Controls.Add(Me.grbList)
        Me.Name = "DM_frmDebtInter"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Lãi suất vay"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInterDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInterMed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInter30.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudInterMed As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudInter30 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRefID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents cldDebtDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDebtName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudInterDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRemark As Welvotro.Libs.JS_TextBox
End Class
