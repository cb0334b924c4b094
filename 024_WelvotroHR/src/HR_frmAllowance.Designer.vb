<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmAllowance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmAllowance))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudAmtCalcPit = New Welvotro.Libs.JS_CalcEdit()
        Me.chkIsAudit = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudiOrder = New Welvotro.Libs.JS_CalcEdit()
        Me.chkIsBranch = New Welvotro.Libs.JS_CheckBox()
        Me.btnGift = New Welvotro.Libs.JS_Button()
        Me.chkIsDiff = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.txtAllowanceID = New Welvotro.Libs.JS_TextBox()
        Me.chkIsBonus = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.btnValue = New Welvotro.Libs.JS_Button()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.btnWork = New Welvotro.Libs.JS_Button()
        Me.txtAllowanceName1 = New Welvotro.Libs.JS_TextBox()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.txtAllowanceName2 = New Welvotro.Libs.JS_TextBox()
        Me.btnApply = New Welvotro.Libs.JS_Button()
        Me.cmbPrintID = New Welvotro.Libs.JS_Combo()
        Me.txtValueName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtWorkName = New Welvotro.Libs.JS_TextBox()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.txtCalcName = New Welvotro.Libs.JS_TextBox()
        Me.cmbCalcID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudiShift = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudiDec = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbValueID = New Welvotro.Libs.JS_Combo()
        Me.chkIsOut = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.chkIsAVG = New Welvotro.Libs.JS_CheckBox()
        Me.cmbWorkID = New Welvotro.Libs.JS_Combo()
        Me.chkIsRange = New Welvotro.Libs.JS_CheckBox()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.chkIsInsur = New Welvotro.Libs.JS_CheckBox()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.slkProjID = New Welvotro.Libs.JS_Search()
        Me.dgvProjID = New Welvotro.Libs.JS_GridView()
        Me.slkCostID = New Welvotro.Libs.JS_Search()
        Me.dgvCostID = New Welvotro.Libs.JS_GridView()
        Me.slkJobID = New Welvotro.Libs.JS_Search()
        Me.dgvJobID = New Welvotro.Libs.JS_GridView()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbExpAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbSalaryAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.nudAmtTitular = New Welvotro.Libs.JS_CalcEdit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.nudAmtCalcPit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAudit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDiff.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAllowanceID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBonus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAllowanceName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAllowanceName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPrintID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorkName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCalcName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCalcID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbValueID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsOut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAVG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWorkID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsInsur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSalaryAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmtTitular.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.ID = New System.Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        Me.DockPanel1.Location = New System.Drawing.Point(1070, 0)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 729)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(273, 700)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(273, 700)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.XtraTabControl1)
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "PHỤ CẤP - BIỆT LỆ"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 261)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(1066, 466)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 223)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 24)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1066, 199)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.JS_Label10)
        Me.page1.Controls.Add(Me.nudAmtTitular)
        Me.page1.Controls.Add(Me.JS_Label5)
        Me.page1.Controls.Add(Me.nudAmtCalcPit)
        Me.page1.Controls.Add(Me.chkIsAudit)
        Me.page1.Controls.Add(Me.JS_Label3)
        Me.page1.Controls.Add(Me.nudiOrder)
        Me.page1.Controls.Add(Me.chkIsBranch)
        Me.page1.Controls.Add(Me.btnGift)
        Me.page1.Controls.Add(Me.chkIsDiff)
        Me.page1.Controls.Add(Me.JS_Label66)
        Me.page1.Controls.Add(Me.btnID)
        Me.page1.Controls.Add(Me.txtAllowanceID)
        Me.page1.Controls.Add(Me.chkIsBonus)
        Me.page1.Controls.Add(Me.chkIsLocked)
        Me.page1.Controls.Add(Me.btnValue)
        Me.page1.Controls.Add(Me.LabelControl1)
        Me.page1.Controls.Add(Me.btnWork)
        Me.page1.Controls.Add(Me.txtAllowanceName1)
        Me.page1.Controls.Add(Me.btnCalc)
        Me.page1.Controls.Add(Me.txtAllowanceName2)
        Me.page1.Controls.Add(Me.btnApply)
        Me.page1.Controls.Add(Me.cmbPrintID)
        Me.page1.Controls.Add(Me.txtValueName)
        Me.page1.Controls.Add(Me.JS_Label2)
        Me.page1.Controls.Add(Me.txtWorkName)
        Me.page1.Controls.Add(Me.cmbBranchID)
        Me.page1.Controls.Add(Me.txtCalcName)
        Me.page1.Controls.Add(Me.cmbCalcID)
        Me.page1.Controls.Add(Me.JS_Label8)
        Me.page1.Controls.Add(Me.JS_Label4)
        Me.page1.Controls.Add(Me.nudiShift)
        Me.page1.Controls.Add(Me.JS_Label1)
        Me.page1.Controls.Add(Me.nudiDec)
        Me.page1.Controls.Add(Me.cmbValueID)
        Me.page1.Controls.Add(Me.chkIsOut)
        Me.page1.Controls.Add(Me.JS_Label6)
        Me.page1.Controls.Add(Me.chkIsAVG)
        Me.page1.Controls.Add(Me.cmbWorkID)
        Me.page1.Controls.Add(Me.chkIsRange)
        Me.page1.Controls.Add(Me.JS_Label7)
        Me.page1.Controls.Add(Me.chkIsInsur)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1064, 173)
        Me.page1.Text = "Thông tin chính"
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(699, 34)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(113, 14)
        Me.JS_Label5.TabIndex = 37
        Me.JS_Label5.Text = "Thu nhập chịu thuế:"
        '
        'nudAmtCalcPit
        '
        Me.nudAmtCalcPit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAmtCalcPit.EnterMoveNextControl = True
        Me.nudAmtCalcPit.FormatString = "N0"
        Me.nudAmtCalcPit.IsCanEdit = True
        Me.nudAmtCalcPit.Location = New System.Drawing.Point(818, 31)
        Me.nudAmtCalcPit.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudAmtCalcPit.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAmtCalcPit.Name = "nudAmtCalcPit"
        Me.nudAmtCalcPit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAmtCalcPit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAmtCalcPit.Properties.Appearance.Options.UseFont = True
        Me.nudAmtCalcPit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAmtCalcPit.Properties.DisplayFormat.FormatString = "N0"
        Me.nudAmtCalcPit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAmtCalcPit.Properties.EditFormat.FormatString = "N0"
        Me.nudAmtCalcPit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAmtCalcPit.Properties.ShowCloseButton = True
        Me.nudAmtCalcPit.Size = New System.Drawing.Size(100, 20)
        Me.nudAmtCalcPit.TabIndex = 38
        Me.nudAmtCalcPit.ToolTip = "Mức thu nhập chịu thuế" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0 - PC không chịu thuế" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - PC chịu thuế " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">1 Chỉ chịu thuế cho phần thu nhập " & _
    "lớn hơn số này."
        '
        'chkIsAudit
        '
        Me.chkIsAudit.EnterMoveNextControl = True
        Me.chkIsAudit.IsCanEdit = True
        Me.chkIsAudit.Location = New System.Drawing.Point(487, 146)
        Me.chkIsAudit.Name = "chkIsAudit"
        Me.chkIsAudit.Properties.AutoHeight = False
        Me.chkIsAudit.Properties.AutoWidth = True
        Me.chkIsAudit.Properties.Caption = "Tính lại phụ cấp Audit"
        Me.chkIsAudit.Size = New System.Drawing.Size(142, 20)
        Me.chkIsAudit.TabIndex = 36
        Me.chkIsAudit.Value = CType(0, Byte)
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(13, 149)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(69, 14)
        Me.JS_Label3.TabIndex = 26
        Me.JS_Label3.Text = "Thứ tự tính:"
        '
        'nudiOrder
        '
        Me.nudiOrder.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiOrder.EnterMoveNextControl = True
        Me.nudiOrder.FormatString = "N0"
        Me.nudiOrder.IsCanEdit = True
        Me.nudiOrder.Location = New System.Drawing.Point(91, 146)
        Me.nudiOrder.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudiOrder.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiOrder.Name = "nudiOrder"
        Me.nudiOrder.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiOrder.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiOrder.Properties.Appearance.Options.UseFont = True
        Me.nudiOrder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiOrder.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiOrder.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiOrder.Properties.EditFormat.FormatString = "N0"
        Me.nudiOrder.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiOrder.Properties.ShowCloseButton = True
        Me.nudiOrder.Size = New System.Drawing.Size(50, 20)
        Me.nudiOrder.TabIndex = 27
        '
        'chkIsBranch
        '
        Me.chkIsBranch.EnterMoveNextControl = True
        Me.chkIsBranch.IsCanEdit = True
        Me.chkIsBranch.Location = New System.Drawing.Point(194, 8)
        Me.chkIsBranch.Name = "chkIsBranch"
        Me.chkIsBranch.Properties.AutoHeight = False
        Me.chkIsBranch.Properties.AutoWidth = True
        Me.chkIsBranch.Properties.Caption = "Đơn vị:"
        Me.chkIsBranch.Size = New System.Drawing.Size(61, 20)
        Me.chkIsBranch.TabIndex = 3
        Me.chkIsBranch.ToolTip = "0 - Phụ cấp sẽ dùng chung cho tất cả đơn vị" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - Phụ cấp sẽ dùng riêng cho đơn vị được nhập"
        Me.chkIsBranch.Value = CType(0, Byte)
        '
        'btnGift
        '
        Me.btnGift.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGift.Appearance.Options.UseFont = True
        Me.btnGift.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnGift.ImageOptions.Image = CType(resources.GetObject("btnGift.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGift.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnGift.IsCanEdit = False
        Me.btnGift.Location = New System.Drawing.Point(215, 147)
        Me.btnGift.MenuStrip = Nothing
        Me.btnGift.Name = "btnGift"
        Me.btnGift.Size = New System.Drawing.Size(95, 20)
        Me.btnGift.TabIndex = 28
        Me.btnGift.Text = "Hiện vật PC"
        '
        'chkIsDiff
        '
        Me.chkIsDiff.EnterMoveNextControl = True
        Me.chkIsDiff.IsCanEdit = True
        Me.chkIsDiff.Location = New System.Drawing.Point(487, 100)
        Me.chkIsDiff.Name = "chkIsDiff"
        Me.chkIsDiff.Properties.AutoHeight = False
        Me.chkIsDiff.Properties.AutoWidth = True
        Me.chkIsDiff.Properties.Caption = "Cộng vào thu nhập tính bù lương"
        Me.chkIsDiff.Size = New System.Drawing.Size(206, 20)
        Me.chkIsDiff.TabIndex = 34
        Me.chkIsDiff.Value = CType(0, Byte)
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(13, 11)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(67, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã phụ cấp:"
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(168, 8)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'txtAllowanceID
        '
        Me.txtAllowanceID.EditValue = ""
        Me.txtAllowanceID.EnterMoveNextControl = True
        Me.txtAllowanceID.IsASCII = True
        Me.txtAllowanceID.IsCanEdit = True
        Me.txtAllowanceID.Location = New System.Drawing.Point(91, 8)
        Me.txtAllowanceID.Name = "txtAllowanceID"
        Me.txtAllowanceID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAllowanceID.Properties.MaxLength = 10
        Me.txtAllowanceID.Size = New System.Drawing.Size(74, 20)
        Me.txtAllowanceID.TabIndex = 1
        '
        'chkIsBonus
        '
        Me.chkIsBonus.EnterMoveNextControl = True
        Me.chkIsBonus.IsCanEdit = True
        Me.chkIsBonus.Location = New System.Drawing.Point(487, 77)
        Me.chkIsBonus.Name = "chkIsBonus"
        Me.chkIsBonus.Properties.AutoHeight = False
        Me.chkIsBonus.Properties.AutoWidth = True
        Me.chkIsBonus.Properties.Caption = "Tính vào thưởng cuối năm"
        Me.chkIsBonus.Size = New System.Drawing.Size(168, 20)
        Me.chkIsBonus.TabIndex = 33
        Me.chkIsBonus.Value = CType(0, Byte)
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(699, 146)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 39
        Me.chkIsLocked.Value = CType(0, Byte)
        '
        'btnValue
        '
        Me.btnValue.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValue.Appearance.Options.UseFont = True
        Me.btnValue.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnValue.ImageOptions.Image = CType(resources.GetObject("btnValue.ImageOptions.Image"), System.Drawing.Image)
        Me.btnValue.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnValue.IsCanEdit = False
        Me.btnValue.Location = New System.Drawing.Point(215, 123)
        Me.btnValue.MenuStrip = Nothing
        Me.btnValue.Name = "btnValue"
        Me.btnValue.Size = New System.Drawing.Size(20, 20)
        Me.btnValue.TabIndex = 24
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Tên phụ cấp:"
        '
        'btnWork
        '
        Me.btnWork.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWork.Appearance.Options.UseFont = True
        Me.btnWork.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnWork.ImageOptions.Image = CType(resources.GetObject("btnWork.ImageOptions.Image"), System.Drawing.Image)
        Me.btnWork.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnWork.IsCanEdit = False
        Me.btnWork.Location = New System.Drawing.Point(215, 100)
        Me.btnWork.MenuStrip = Nothing
        Me.btnWork.Name = "btnWork"
        Me.btnWork.Size = New System.Drawing.Size(20, 20)
        Me.btnWork.TabIndex = 20
        '
        'txtAllowanceName1
        '
        Me.txtAllowanceName1.EditValue = ""
        Me.txtAllowanceName1.EnterMoveNextControl = True
        Me.txtAllowanceName1.IsASCII = False
        Me.txtAllowanceName1.IsCanEdit = True
        Me.txtAllowanceName1.Location = New System.Drawing.Point(91, 31)
        Me.txtAllowanceName1.Name = "txtAllowanceName1"
        Me.txtAllowanceName1.Properties.MaxLength = 100
        Me.txtAllowanceName1.Size = New System.Drawing.Size(245, 20)
        Me.txtAllowanceName1.TabIndex = 8
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = CType(resources.GetObject("btnCalc.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(215, 77)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(20, 20)
        Me.btnCalc.TabIndex = 16
        '
        'txtAllowanceName2
        '
        Me.txtAllowanceName2.EditValue = ""
        Me.txtAllowanceName2.EnterMoveNextControl = True
        Me.txtAllowanceName2.IsASCII = False
        Me.txtAllowanceName2.IsCanEdit = True
        Me.txtAllowanceName2.Location = New System.Drawing.Point(91, 54)
        Me.txtAllowanceName2.Name = "txtAllowanceName2"
        Me.txtAllowanceName2.Properties.MaxLength = 100
        Me.txtAllowanceName2.Size = New System.Drawing.Size(245, 20)
        Me.txtAllowanceName2.TabIndex = 11
        Me.txtAllowanceName2.ToolTip = "0-Lương TG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Lương TG+ĐG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-Lương SP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnApply
        '
        Me.btnApply.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Appearance.Options.UseFont = True
        Me.btnApply.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnApply.ImageOptions.Image = CType(resources.GetObject("btnApply.ImageOptions.Image"), System.Drawing.Image)
        Me.btnApply.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnApply.IsCanEdit = False
        Me.btnApply.Location = New System.Drawing.Point(326, 146)
        Me.btnApply.MenuStrip = Nothing
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(135, 20)
        Me.btnApply.TabIndex = 29
        Me.btnApply.Text = "Đối tượng áp dụng"
        '
        'cmbPrintID
        '
        Me.cmbPrintID.EditValue = ""
        Me.cmbPrintID.EnterMoveNextControl = True
        Me.cmbPrintID.IsCanEdit = True
        Me.cmbPrintID.IsMenuHide = True
        Me.cmbPrintID.Location = New System.Drawing.Point(401, 54)
        Me.cmbPrintID.Name = "cmbPrintID"
        Me.cmbPrintID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPrintID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPrintID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPrintID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrintID.Properties.Appearance.Options.UseFont = True
        Me.cmbPrintID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPrintID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPrintID.Properties.DropDownRows = 10
        Me.cmbPrintID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPrintID.Size = New System.Drawing.Size(60, 20)
        Me.cmbPrintID.TabIndex = 13
        Me.cmbPrintID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtValueName
        '
        Me.txtValueName.EditValue = ""
        Me.txtValueName.Enabled = False
        Me.txtValueName.EnterMoveNextControl = True
        Me.txtValueName.IsASCII = False
        Me.txtValueName.IsCanEdit = False
        Me.txtValueName.Location = New System.Drawing.Point(239, 123)
        Me.txtValueName.Name = "txtValueName"
        Me.txtValueName.Properties.MaxLength = 100
        Me.txtValueName.Size = New System.Drawing.Size(222, 20)
        Me.txtValueName.TabIndex = 25
        Me.txtValueName.ToolTip = "0-Lương TG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Lương TG+ĐG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-Lương SP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(343, 57)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label2.TabIndex = 12
        Me.JS_Label2.Text = "Nhóm in:"
        '
        'txtWorkName
        '
        Me.txtWorkName.EditValue = ""
        Me.txtWorkName.Enabled = False
        Me.txtWorkName.EnterMoveNextControl = True
        Me.txtWorkName.IsASCII = False
        Me.txtWorkName.IsCanEdit = False
        Me.txtWorkName.Location = New System.Drawing.Point(239, 100)
        Me.txtWorkName.Name = "txtWorkName"
        Me.txtWorkName.Properties.MaxLength = 100
        Me.txtWorkName.Size = New System.Drawing.Size(222, 20)
        Me.txtWorkName.TabIndex = 21
        Me.txtWorkName.ToolTip = "0-Lương TG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Lương TG+ĐG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-Lương SP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = True
        Me.cmbBranchID.Location = New System.Drawing.Point(261, 8)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBranchID.Properties.Appearance.Options.UseFont = True
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.DropDownRows = 10
        Me.cmbBranchID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBranchID.Size = New System.Drawing.Size(75, 20)
        Me.cmbBranchID.TabIndex = 4
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtCalcName
        '
        Me.txtCalcName.EditValue = ""
        Me.txtCalcName.Enabled = False
        Me.txtCalcName.EnterMoveNextControl = True
        Me.txtCalcName.IsASCII = False
        Me.txtCalcName.IsCanEdit = False
        Me.txtCalcName.Location = New System.Drawing.Point(239, 77)
        Me.txtCalcName.Name = "txtCalcName"
        Me.txtCalcName.Properties.MaxLength = 100
        Me.txtCalcName.Size = New System.Drawing.Size(222, 20)
        Me.txtCalcName.TabIndex = 17
        Me.txtCalcName.ToolTip = "0-Lương TG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Lương TG+ĐG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-Lương SP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmbCalcID
        '
        Me.cmbCalcID.EditValue = ""
        Me.cmbCalcID.EnterMoveNextControl = True
        Me.cmbCalcID.IsCanEdit = True
        Me.cmbCalcID.IsMenuHide = True
        Me.cmbCalcID.Location = New System.Drawing.Point(151, 77)
        Me.cmbCalcID.Name = "cmbCalcID"
        Me.cmbCalcID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbCalcID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCalcID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCalcID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalcID.Properties.Appearance.Options.UseFont = True
        Me.cmbCalcID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCalcID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCalcID.Properties.DropDownRows = 10
        Me.cmbCalcID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbCalcID.Size = New System.Drawing.Size(60, 20)
        Me.cmbCalcID.TabIndex = 15
        Me.cmbCalcID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label8
        '
        Me.JS_Label8.Location = New System.Drawing.Point(342, 34)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label8.TabIndex = 9
        Me.JS_Label8.Text = "Loại công:"
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(13, 80)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(135, 14)
        Me.JS_Label4.TabIndex = 14
        Me.JS_Label4.Text = "Công thức tính phụ cấp:"
        '
        'nudiShift
        '
        Me.nudiShift.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiShift.EnterMoveNextControl = True
        Me.nudiShift.FormatString = "N0"
        Me.nudiShift.IsCanEdit = True
        Me.nudiShift.Location = New System.Drawing.Point(401, 31)
        Me.nudiShift.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiShift.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiShift.Name = "nudiShift"
        Me.nudiShift.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiShift.Properties.Appearance.Options.UseFont = True
        Me.nudiShift.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiShift.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiShift.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiShift.Properties.EditFormat.FormatString = "N0"
        Me.nudiShift.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiShift.Properties.ShowCloseButton = True
        Me.nudiShift.Size = New System.Drawing.Size(60, 20)
        Me.nudiShift.TabIndex = 10
        Me.nudiShift.ToolTip = "Loại công được tính:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0: Cả 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1: Thời gian" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2: Sản phẩm"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(342, 11)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text = "Làm tròn:"
        '
        'nudiDec
        '
        Me.nudiDec.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDec.EnterMoveNextControl = True
        Me.nudiDec.FormatString = "N0"
        Me.nudiDec.IsCanEdit = True
        Me.nudiDec.Location = New System.Drawing.Point(401, 8)
        Me.nudiDec.MaxValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDec.MinValue = New Decimal(New Integer() {3, 0, 0, -2147483648})
        Me.nudiDec.Name = "nudiDec"
        Me.nudiDec.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDec.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiDec.Properties.Appearance.Options.UseFont = True
        Me.nudiDec.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiDec.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDec.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDec.Properties.EditFormat.FormatString = "N0"
        Me.nudiDec.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDec.Properties.ShowCloseButton = True
        Me.nudiDec.Size = New System.Drawing.Size(60, 20)
        Me.nudiDec.TabIndex = 6
        '
        'cmbValueID
        '
        Me.cmbValueID.EditValue = ""
        Me.cmbValueID.EnterMoveNextControl = True
        Me.cmbValueID.IsCanEdit = True
        Me.cmbValueID.IsMenuHide = True
        Me.cmbValueID.Location = New System.Drawing.Point(151, 123)
        Me.cmbValueID.Name = "cmbValueID"
        Me.cmbValueID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbValueID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbValueID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbValueID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbValueID.Properties.Appearance.Options.UseFont = True
        Me.cmbValueID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbValueID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbValueID.Properties.DropDownRows = 10
        Me.cmbValueID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbValueID.Size = New System.Drawing.Size(60, 20)
        Me.cmbValueID.TabIndex = 23
        Me.cmbValueID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'chkIsOut
        '
        Me.chkIsOut.EnterMoveNextControl = True
        Me.chkIsOut.IsCanEdit = True
        Me.chkIsOut.Location = New System.Drawing.Point(487, 123)
        Me.chkIsOut.Name = "chkIsOut"
        Me.chkIsOut.Properties.AutoHeight = False
        Me.chkIsOut.Properties.AutoWidth = True
        Me.chkIsOut.Properties.Caption = "Thu nhập ngoài bảng lương."
        Me.chkIsOut.Size = New System.Drawing.Size(179, 20)
        Me.chkIsOut.TabIndex = 35
        Me.chkIsOut.Value = CType(0, Byte)
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(13, 126)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(127, 14)
        Me.JS_Label6.TabIndex = 22
        Me.JS_Label6.Text = "Giá trị tính trả phụ cấp:"
        '
        'chkIsAVG
        '
        Me.chkIsAVG.EnterMoveNextControl = True
        Me.chkIsAVG.IsCanEdit = True
        Me.chkIsAVG.Location = New System.Drawing.Point(487, 54)
        Me.chkIsAVG.Name = "chkIsAVG"
        Me.chkIsAVG.Properties.AutoHeight = False
        Me.chkIsAVG.Properties.AutoWidth = True
        Me.chkIsAVG.Properties.Caption = "Tính vào thu nhập bình quân"
        Me.chkIsAVG.Size = New System.Drawing.Size(182, 20)
        Me.chkIsAVG.TabIndex = 32
        Me.chkIsAVG.Value = CType(0, Byte)
        '
        'cmbWorkID
        '
        Me.cmbWorkID.EditValue = ""
        Me.cmbWorkID.EnterMoveNextControl = True
        Me.cmbWorkID.IsCanEdit = True
        Me.cmbWorkID.IsMenuHide = True
        Me.cmbWorkID.Location = New System.Drawing.Point(151, 100)
        Me.cmbWorkID.Name = "cmbWorkID"
        Me.cmbWorkID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbWorkID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbWorkID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbWorkID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWorkID.Properties.Appearance.Options.UseFont = True
        Me.cmbWorkID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbWorkID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbWorkID.Properties.DropDownRows = 10
        Me.cmbWorkID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbWorkID.Size = New System.Drawing.Size(60, 20)
        Me.cmbWorkID.TabIndex = 19
        Me.cmbWorkID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'chkIsRange
        '
        Me.chkIsRange.EnterMoveNextControl = True
        Me.chkIsRange.IsCanEdit = True
        Me.chkIsRange.Location = New System.Drawing.Point(487, 31)
        Me.chkIsRange.Name = "chkIsRange"
        Me.chkIsRange.Properties.AutoHeight = False
        Me.chkIsRange.Properties.AutoWidth = True
        Me.chkIsRange.Properties.Caption = "Giới hạn thời gian hưởng."
        Me.chkIsRange.Size = New System.Drawing.Size(161, 20)
        Me.chkIsRange.TabIndex = 31
        Me.chkIsRange.Value = CType(0, Byte)
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(13, 103)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(125, 14)
        Me.JS_Label7.TabIndex = 18
        Me.JS_Label7.Text = "Công áp mức phụ cấp:"
        '
        'chkIsInsur
        '
        Me.chkIsInsur.EnterMoveNextControl = True
        Me.chkIsInsur.IsCanEdit = True
        Me.chkIsInsur.Location = New System.Drawing.Point(487, 8)
        Me.chkIsInsur.Name = "chkIsInsur"
        Me.chkIsInsur.Properties.AutoHeight = False
        Me.chkIsInsur.Properties.AutoWidth = True
        Me.chkIsInsur.Properties.Caption = "Cộng vào lương tính bảo hiểm"
        Me.chkIsInsur.Size = New System.Drawing.Size(188, 20)
        Me.chkIsInsur.TabIndex = 30
        Me.chkIsInsur.Value = CType(0, Byte)
        '
        'page2
        '
        Me.page2.Controls.Add(Me.JS_GroupControl1)
        Me.page2.Controls.Add(Me.txtRemark)
        Me.page2.Controls.Add(Me.JS_Label9)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1064, 173)
        Me.page2.Text = "Thông tin khác"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.slkProjID)
        Me.JS_GroupControl1.Controls.Add(Me.slkCostID)
        Me.JS_GroupControl1.Controls.Add(Me.slkJobID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl4)
        Me.JS_GroupControl1.Controls.Add(Me.cmbExpAcctID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl7)
        Me.JS_GroupControl1.Controls.Add(Me.cmbSalaryAcctID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl12)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl9)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(613, 10)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(236, 150)
        Me.JS_GroupControl1.TabIndex = 1
        Me.JS_GroupControl1.Text = "Hạch toán"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(115, 120)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(100, 20)
        Me.slkProjID.TabIndex = 9
        '
        'dgvProjID
        '
        Me.dgvProjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvProjID.Name = "dgvProjID"
        Me.dgvProjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvProjID.OptionsView.ShowGroupPanel = False
        '
        'slkCostID
        '
        Me.slkCostID.EnterMoveNextControl = True
        Me.slkCostID.IsCanEdit = True
        Me.slkCostID.IsMenuHide = False
        Me.slkCostID.Location = New System.Drawing.Point(115, 74)
        Me.slkCostID.Name = "slkCostID"
        Me.slkCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkCostID.Properties.NullText = ""
        Me.slkCostID.Properties.PopupView = Me.dgvCostID
        Me.slkCostID.Size = New System.Drawing.Size(100, 20)
        Me.slkCostID.TabIndex = 5
        '
        'dgvCostID
        '
        Me.dgvCostID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvCostID.Name = "dgvCostID"
        Me.dgvCostID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvCostID.OptionsView.ShowGroupPanel = False
        '
        'slkJobID
        '
        Me.slkJobID.EnterMoveNextControl = True
        Me.slkJobID.IsCanEdit = True
        Me.slkJobID.IsMenuHide = False
        Me.slkJobID.Location = New System.Drawing.Point(115, 97)
        Me.slkJobID.Name = "slkJobID"
        Me.slkJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkJobID.Properties.NullText = ""
        Me.slkJobID.Properties.PopupView = Me.dgvJobID
        Me.slkJobID.Size = New System.Drawing.Size(100, 20)
        Me.slkJobID.TabIndex = 7
        '
        'dgvJobID
        '
        Me.dgvJobID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvJobID.Name = "dgvJobID"
        Me.dgvJobID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvJobID.OptionsView.ShowGroupPanel = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(18, 54)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(93, 14)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "TK chi phí lương:"
        '
        'cmbExpAcctID
        '
        Me.cmbExpAcctID.EditValue = ""
        Me.cmbExpAcctID.EnterMoveNextControl = True
        Me.cmbExpAcctID.IsCanEdit = True
        Me.cmbExpAcctID.IsMenuHide = False
        Me.cmbExpAcctID.Location = New System.Drawing.Point(115, 51)
        Me.cmbExpAcctID.Name = "cmbExpAcctID"
        Me.cmbExpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExpAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbExpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbExpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbExpAcctID.Properties.MaxLength = 5
        Me.cmbExpAcctID.Properties.NullText = ""
        Me.cmbExpAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbExpAcctID.TabIndex = 3
        Me.cmbExpAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(18, 31)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl7.TabIndex = 0
        Me.LabelControl7.Text = "TK quỹ lương:"
        '
        'cmbSalaryAcctID
        '
        Me.cmbSalaryAcctID.EditValue = ""
        Me.cmbSalaryAcctID.EnterMoveNextControl = True
        Me.cmbSalaryAcctID.IsCanEdit = True
        Me.cmbSalaryAcctID.IsMenuHide = False
        Me.cmbSalaryAcctID.Location = New System.Drawing.Point(115, 28)
        Me.cmbSalaryAcctID.Name = "cmbSalaryAcctID"
        Me.cmbSalaryAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSalaryAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSalaryAcctID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalaryAcctID.Properties.Appearance.Options.UseFont = True
        Me.cmbSalaryAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSalaryAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSalaryAcctID.Properties.MaxLength = 5
        Me.cmbSalaryAcctID.Properties.NullText = ""
        Me.cmbSalaryAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbSalaryAcctID.TabIndex = 1
        Me.cmbSalaryAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(18, 123)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl12.TabIndex = 8
        Me.LabelControl12.Text = "Mã dự án:"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(18, 77)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl9.TabIndex = 4
        Me.LabelControl9.Text = "Khoản mục phí:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(18, 100)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Trung tâm CP:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(107, 10)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(500, 150)
        Me.txtRemark.TabIndex = 1
        Me.txtRemark.ToolTip = "Ghi lại để nhớ: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Tại sao đặt mã PC này?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Nó được sử dụng trong trường hợp nào?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Ai đưởng hưởng/được tính,...."
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(12, 9)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label9.TabIndex = 0
        Me.JS_Label9.Text = "Mô tả/Ghi nhớ:"
        '
        'JS_Label10
        '
        Me.JS_Label10.Location = New System.Drawing.Point(699, 11)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(114, 14)
        Me.JS_Label10.TabIndex = 40
        Me.JS_Label10.Text = "Mức phụ cấp/biệt lệ:"
        '
        'nudAmtTitular
        '
        Me.nudAmtTitular.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAmtTitular.EnterMoveNextControl = True
        Me.nudAmtTitular.FormatString = "N0"
        Me.nudAmtTitular.IsCanEdit = True
        Me.nudAmtTitular.Location = New System.Drawing.Point(818, 8)
        Me.nudAmtTitular.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudAmtTitular.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAmtTitular.Name = "nudAllowanceAmt"
        Me.nudAmtTitular.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAmtTitular.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAmtTitular.Properties.Appearance.Options.UseFont = True
        Me.nudAmtTitular.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAmtTitular.Properties.DisplayFormat.FormatString = "N0"
        Me.nudAmtTitular.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAmtTitular.Properties.EditFormat.FormatString = "N0"
        Me.nudAmtTitular.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAmtTitular.Properties.ShowCloseButton = True
        Me.nudAmtTitular.Size = New System.Drawing.Size(100, 20)
        Me.nudAmtTitular.TabIndex = 41
        Me.nudAmtTitular.ToolTip = "Số tiền phụ cấp, biệt lệ (danh nghĩa)"
        '
        'HR_frmAllowance
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HR_frmAllowance"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Phụ cấp - biệt lệ"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        Me.page1.PerformLayout()
        CType(Me.nudAmtCalcPit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAudit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDiff.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAllowanceID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBonus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAllowanceName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAllowanceName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPrintID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorkName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCalcName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCalcID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbValueID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsOut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAVG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWorkID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsInsur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        Me.page2.PerformLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCostID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJobID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSalaryAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmtTitular.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkIsBranch As Libs.JS_CheckBox
    Friend WithEvents btnGift As Libs.JS_Button
    Friend WithEvents chkIsDiff As Libs.JS_CheckBox
    Friend WithEvents JS_Label66 As Libs.JS_Label
    Friend WithEvents btnID As Libs.JS_Button
    Friend WithEvents txtAllowanceID As Libs.JS_TextBox
    Friend WithEvents chkIsBonus As Libs.JS_CheckBox
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents btnValue As Libs.JS_Button
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents btnWork As Libs.JS_Button
    Friend WithEvents txtAllowanceName1 As Libs.JS_TextBox
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents txtAllowanceName2 As Libs.JS_TextBox
    Friend WithEvents cmbPrintID As Libs.JS_Combo
    Friend WithEvents txtValueName As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtWorkName As Libs.JS_TextBox
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents txtCalcName As Libs.JS_TextBox
    Friend WithEvents cmbCalcID As Libs.JS_Combo
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents nudiShift As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents nudiDec As Libs.JS_CalcEdit
    Friend WithEvents cmbValueID As Libs.JS_Combo
    Friend WithEvents chkIsOut As Libs.JS_CheckBox
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents chkIsAVG As Libs.JS_CheckBox
    Friend WithEvents cmbWorkID As Libs.JS_Combo
    Friend WithEvents chkIsRange As Libs.JS_CheckBox
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents chkIsInsur As Libs.JS_CheckBox
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtRemark As Libs.JS_MemoText
    Friend WithEvents JS_Label9 As Libs.JS_Label
    Friend WithEvents btnApply As Libs.JS_Button
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents nudiOrder As Libs.JS_CalcEdit
    Friend WithEvents chkIsAudit As Libs.JS_CheckBox
    Friend WithEvents nudAmtCalcPit As Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents cmbSalaryAcctID As Libs.JS_Combo
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cmbExpAcctID As Libs.JS_Combo
    Friend WithEvents slkProjID As Libs.JS_Search
    Friend WithEvents dgvProjID As Libs.JS_GridView
    Friend WithEvents slkCostID As Libs.JS_Search
    Friend WithEvents dgvCostID As Libs.JS_GridView
    Friend WithEvents slkJobID As Libs.JS_Search
    Friend WithEvents dgvJobID As Libs.JS_GridView
    Friend WithEvents JS_Label10 As Libs.JS_Label
    Friend WithEvents nudAmtTitular As Libs.JS_CalcEdit
End Class
