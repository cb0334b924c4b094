<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmCapacity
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmCapacity))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtItemPlanID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudPlanHourStd = New Welvotro.Libs.JS_CalcEdit()
        Me.txtUMID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtMacCateID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.btnItemPlan = New Welvotro.Libs.JS_Button()
        Me.btnMacCate = New Welvotro.Libs.JS_Button()
        Me.btnReload = New Welvotro.Libs.JS_Button()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.nudDayMax = New Welvotro.Libs.JS_CalcEdit()
        Me.btnTools = New Welvotro.Libs.JS_Button()
        Me.nudShiftHour = New Welvotro.Libs.JS_CalcEdit()
        Me.txtMachineID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.nudShiftDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudHourStd = New Welvotro.Libs.JS_CalcEdit()
        Me.nudShiftEmp = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.btnCopy2 = New Welvotro.Libs.JS_Button()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.txtItemPlanID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPlanHourStd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudDayMax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHourStd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftEmp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 570)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PanelControl2)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.flpTools)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcItem)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_PanelControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 567)
        Me.SplitContainerControl1.SplitterPosition = 410
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 63)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(406, 500)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = ""
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = 0
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl2.Controls.Add(Me.txtItemPlanID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl2.Controls.Add(Me.nudPlanHourStd)
        Me.JS_PanelControl2.Controls.Add(Me.txtUMID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl2.Controls.Add(Me.txtMacCateID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(406, 63)
        Me.JS_PanelControl2.TabIndex = 0
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(220, 13)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(63, 14)
        Me.JS_Label6.TabIndex = 2
        Me.JS_Label6.Text = "Đơn vị tính:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        '
        'txtItemPlanID
        '
        Me.txtItemPlanID.EditValue = ""
        Me.txtItemPlanID.Enabled = False
        Me.txtItemPlanID.EnterMoveNextControl = True
        Me.txtItemPlanID.IsASCII = False
        Me.txtItemPlanID.IsCanEdit = False
        Me.txtItemPlanID.Location = New System.Drawing.Point(114, 33)
        Me.txtItemPlanID.Name = "txtItemPlanID"
        Me.txtItemPlanID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemPlanID.Properties.Appearance.Options.UseFont = True
        Me.txtItemPlanID.Size = New System.Drawing.Size(100, 20)
        Me.txtItemPlanID.TabIndex = 5
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(13, 36)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(95, 14)
        Me.JS_Label2.TabIndex = 4
        Me.JS_Label2.Text = "Sản phẩm chuẩn:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'nudPlanHourStd
        '
        Me.nudPlanHourStd.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPlanHourStd.Enabled = False
        Me.nudPlanHourStd.EnterMoveNextControl = True
        Me.nudPlanHourStd.FormatString = "N2"
        Me.nudPlanHourStd.IsCanEdit = False
        Me.nudPlanHourStd.Location = New System.Drawing.Point(301, 33)
        Me.nudPlanHourStd.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPlanHourStd.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPlanHourStd.Name = "nudPlanHourStd"
        Me.nudPlanHourStd.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPlanHourStd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPlanHourStd.Properties.Appearance.Options.UseFont = True
        Me.nudPlanHourStd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudPlanHourStd.Properties.DisplayFormat.FormatString = "N2"
        Me.nudPlanHourStd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPlanHourStd.Properties.EditFormat.FormatString = "N2"
        Me.nudPlanHourStd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPlanHourStd.Properties.ShowCloseButton = True
        Me.nudPlanHourStd.Size = New System.Drawing.Size(100, 20)
        Me.nudPlanHourStd.TabIndex = 7
        Me.nudPlanHourStd.ToolTip = "Năng lực sản xuất trong 1 Ca."
        '
        'txtUMID
        '
        Me.txtUMID.EditValue = ""
        Me.txtUMID.Enabled = False
        Me.txtUMID.EnterMoveNextControl = True
        Me.txtUMID.IsASCII = False
        Me.txtUMID.IsCanEdit = False
        Me.txtUMID.Location = New System.Drawing.Point(301, 10)
        Me.txtUMID.Name = "txtUMID"
        Me.txtUMID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID.Properties.Appearance.Options.UseFont = True
        Me.txtUMID.Size = New System.Drawing.Size(50, 20)
        Me.txtUMID.TabIndex = 3
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(220, 36)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label5.TabIndex = 6
        Me.JS_Label5.Text = "NS chuẩn/giờ:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'txtMacCateID
        '
        Me.txtMacCateID.EditValue = ""
        Me.txtMacCateID.Enabled = False
        Me.txtMacCateID.EnterMoveNextControl = True
        Me.txtMacCateID.IsASCII = False
        Me.txtMacCateID.IsCanEdit = False
        Me.txtMacCateID.Location = New System.Drawing.Point(114, 10)
        Me.txtMacCateID.Name = "txtMacCateID"
        Me.txtMacCateID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacCateID.Properties.Appearance.Options.UseFont = True
        Me.txtMacCateID.Size = New System.Drawing.Size(100, 20)
        Me.txtMacCateID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(13, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(66, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Mã loại máy:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.btnCopy2)
        Me.flpTools.Controls.Add(Me.btnItemPlan)
        Me.flpTools.Controls.Add(Me.btnMacCate)
        Me.flpTools.Controls.Add(Me.btnReload)
        Me.flpTools.Location = New System.Drawing.Point(285, 126)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
        Me.flpTools.Options.CloseOnOuterClick = True
        Me.flpTools.OwnerControl = Me.dgcItem
        Me.flpTools.ParentForm = Me
        Me.flpTools.Size = New System.Drawing.Size(170, 205)
        Me.flpTools.TabIndex = 2
        '
        'btnItemPlan
        '
        Me.btnItemPlan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItemPlan.Appearance.Options.UseFont = True
        Me.btnItemPlan.Appearance.Options.UseTextOptions = True
        Me.btnItemPlan.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnItemPlan.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItemPlan.ImageOptions.Image = My.Resources.Resources.showdetail_16x16
        Me.btnItemPlan.IsCanEdit = False
        Me.btnItemPlan.Location = New System.Drawing.Point(10, 47)
        Me.btnItemPlan.MenuStrip = Nothing
        Me.btnItemPlan.Name = "btnItemPlan"
        Me.btnItemPlan.Size = New System.Drawing.Size(149, 23)
        Me.btnItemPlan.TabIndex = 1
        Me.btnItemPlan.Text = "Tải mặt hàng KH"
        Me.btnItemPlan.Text1 = Nothing
        Me.btnItemPlan.Text2 = Nothing
        '
        'btnMacCate
        '
        Me.btnMacCate.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMacCate.Appearance.Options.UseFont = True
        Me.btnMacCate.Appearance.Options.UseTextOptions = True
        Me.btnMacCate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnMacCate.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMacCate.ImageOptions.Image = My.Resources.Resources.viewsetting_16x16
        Me.btnMacCate.IsCanEdit = False
        Me.btnMacCate.Location = New System.Drawing.Point(9, 18)
        Me.btnMacCate.MenuStrip = Nothing
        Me.btnMacCate.Name = "btnMacCate"
        Me.btnMacCate.Size = New System.Drawing.Size(149, 23)
        Me.btnMacCate.TabIndex = 0
        Me.btnMacCate.Text = "Năng lực chuẩn"
        Me.btnMacCate.Text1 = Nothing
        Me.btnMacCate.Text2 = Nothing
        '
        'btnReload
        '
        Me.btnReload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReload.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReload.Appearance.Options.UseFont = True
        Me.btnReload.Appearance.Options.UseTextOptions = True
        Me.btnReload.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnReload.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnReload.ImageOptions.Image = CType(resources.GetObject("btnReload.ImageOptions.Image"), System.Drawing.Image)
        Me.btnReload.IsCanEdit = False
        Me.btnReload.Location = New System.Drawing.Point(10, 105)
        Me.btnReload.MenuStrip = Nothing
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(149, 23)
        Me.btnReload.TabIndex = 4
        Me.btnReload.Text = "Tải lại d.sách máy"
        Me.btnReload.Text1 = Nothing
        Me.btnReload.Text2 = Nothing
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(0, 63)
        Me.dgcItem.MainView = Me.dgvDetail
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(659, 500)
        Me.dgcItem.TabIndex = 1
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcItem
        Me.dgvDetail.GridID = ""
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl1.Controls.Add(Me.nudDayMax)
        Me.JS_PanelControl1.Controls.Add(Me.btnTools)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftHour)
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftDay)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.nudHourStd)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftEmp)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(659, 63)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.Location = New System.Drawing.Point(271, 36)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(120, 14)
        Me.JS_Label10.TabIndex = 10
        Me.JS_Label10.Text = "Năng lực chuẩn/ngày:"
        Me.JS_Label10.Text1 = Nothing
        Me.JS_Label10.Text2 = Nothing
        '
        'nudDayMax
        '
        Me.nudDayMax.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDayMax.Enabled = False
        Me.nudDayMax.EnterMoveNextControl = True
        Me.nudDayMax.FormatString = "N2"
        Me.nudDayMax.IsCanEdit = False
        Me.nudDayMax.Location = New System.Drawing.Point(408, 33)
        Me.nudDayMax.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudDayMax.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDayMax.Name = "nudDayMax"
        Me.nudDayMax.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDayMax.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDayMax.Properties.Appearance.Options.UseFont = True
        Me.nudDayMax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDayMax.Properties.DisplayFormat.FormatString = "N2"
        Me.nudDayMax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDayMax.Properties.EditFormat.FormatString = "N2"
        Me.nudDayMax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDayMax.Properties.ShowCloseButton = True
        Me.nudDayMax.Size = New System.Drawing.Size(114, 20)
        Me.nudDayMax.TabIndex = 11
        Me.nudDayMax.ToolTip = "Năng lực sản xuất trong 1 Ca."
        '
        'btnTools
        '
        Me.btnTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTools.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTools.Appearance.Options.UseFont = True
        Me.btnTools.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTools.ImageOptions.Image = My.Resources.Resources.Left_16x16
        Me.btnTools.IsCanEdit = False
        Me.btnTools.Location = New System.Drawing.Point(628, 9)
        Me.btnTools.MenuStrip = Nothing
        Me.btnTools.Name = "btnTools"
        Me.btnTools.Size = New System.Drawing.Size(23, 23)
        Me.btnTools.TabIndex = 12
        Me.btnTools.TabStop = False
        Me.btnTools.Text1 = Nothing
        Me.btnTools.Text2 = Nothing
        Me.btnTools.ToolTip = "Chọn mặt hàng"
        '
        'nudShiftHour
        '
        Me.nudShiftHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftHour.EnterMoveNextControl = True
        Me.nudShiftHour.FormatString = "N0"
        Me.nudShiftHour.IsCanEdit = True
        Me.nudShiftHour.Location = New System.Drawing.Point(408, 10)
        Me.nudShiftHour.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudShiftHour.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudShiftHour.Name = "nudShiftHour"
        Me.nudShiftHour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftHour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftHour.Properties.Appearance.Options.UseFont = True
        Me.nudShiftHour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudShiftHour.Properties.DisplayFormat.FormatString = "N0"
        Me.nudShiftHour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.EditFormat.FormatString = "N0"
        Me.nudShiftHour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.ShowCloseButton = True
        Me.nudShiftHour.Size = New System.Drawing.Size(50, 20)
        Me.nudShiftHour.TabIndex = 7
        Me.nudShiftHour.ToolTip = "Số giờ chạy/ca"
        '
        'txtMachineID
        '
        Me.txtMachineID.EditValue = ""
        Me.txtMachineID.Enabled = False
        Me.txtMachineID.EnterMoveNextControl = True
        Me.txtMachineID.IsASCII = False
        Me.txtMachineID.IsCanEdit = False
        Me.txtMachineID.Location = New System.Drawing.Point(43, 10)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.Properties.Appearance.Options.UseFont = True
        Me.txtMachineID.Size = New System.Drawing.Size(100, 20)
        Me.txtMachineID.TabIndex = 1
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(12, 13)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(25, 14)
        Me.JS_Label4.TabIndex = 0
        Me.JS_Label4.Text = "Máy:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(365, 13)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(37, 14)
        Me.JS_Label9.TabIndex = 6
        Me.JS_Label9.Text = "Giờ ca:"
        Me.JS_Label9.Text1 = Nothing
        Me.JS_Label9.Text2 = Nothing
        '
        'nudShiftDay
        '
        Me.nudShiftDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftDay.EnterMoveNextControl = True
        Me.nudShiftDay.FormatString = "N0"
        Me.nudShiftDay.IsCanEdit = True
        Me.nudShiftDay.Location = New System.Drawing.Point(309, 10)
        Me.nudShiftDay.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudShiftDay.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudShiftDay.Name = "nudShiftDay"
        Me.nudShiftDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftDay.Properties.Appearance.Options.UseFont = True
        Me.nudShiftDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudShiftDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudShiftDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftDay.Properties.EditFormat.FormatString = "N0"
        Me.nudShiftDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftDay.Properties.ShowCloseButton = True
        Me.nudShiftDay.Size = New System.Drawing.Size(50, 20)
        Me.nudShiftDay.TabIndex = 5
        Me.nudShiftDay.ToolTip = "Số ca có thể chạy trong 1 ngày (24h)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ở chế độ bình thường, không tăng ca.)"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(12, 36)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(117, 14)
        Me.JS_Label3.TabIndex = 8
        Me.JS_Label3.Text = "Năng suất chuẩn/giờ:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(269, 13)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label8.TabIndex = 4
        Me.JS_Label8.Text = "Số ca:"
        Me.JS_Label8.Text1 = Nothing
        Me.JS_Label8.Text2 = Nothing
        '
        'nudHourStd
        '
        Me.nudHourStd.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudHourStd.Enabled = False
        Me.nudHourStd.EnterMoveNextControl = True
        Me.nudHourStd.FormatString = "N2"
        Me.nudHourStd.IsCanEdit = False
        Me.nudHourStd.Location = New System.Drawing.Point(149, 33)
        Me.nudHourStd.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudHourStd.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudHourStd.Name = "nudHourStd"
        Me.nudHourStd.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudHourStd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHourStd.Properties.Appearance.Options.UseFont = True
        Me.nudHourStd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudHourStd.Properties.DisplayFormat.FormatString = "N2"
        Me.nudHourStd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudHourStd.Properties.EditFormat.FormatString = "N2"
        Me.nudHourStd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudHourStd.Properties.ShowCloseButton = True
        Me.nudHourStd.Size = New System.Drawing.Size(114, 20)
        Me.nudHourStd.TabIndex = 9
        Me.nudHourStd.ToolTip = "Năng lực sản xuất trong 1 Ca."
        '
        'nudShiftEmp
        '
        Me.nudShiftEmp.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftEmp.EnterMoveNextControl = True
        Me.nudShiftEmp.FormatString = "N0"
        Me.nudShiftEmp.IsCanEdit = True
        Me.nudShiftEmp.Location = New System.Drawing.Point(213, 10)
        Me.nudShiftEmp.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudShiftEmp.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftEmp.Name = "nudShiftEmp"
        Me.nudShiftEmp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftEmp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftEmp.Properties.Appearance.Options.UseFont = True
        Me.nudShiftEmp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudShiftEmp.Properties.DisplayFormat.FormatString = "N0"
        Me.nudShiftEmp.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftEmp.Properties.EditFormat.FormatString = "N0"
        Me.nudShiftEmp.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftEmp.Properties.ShowCloseButton = True
        Me.nudShiftEmp.Size = New System.Drawing.Size(50, 20)
        Me.nudShiftEmp.TabIndex = 3
        Me.nudShiftEmp.ToolTip = "Số lượng nhân viên vận hành trong 1 ca."
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(149, 13)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label7.TabIndex = 2
        Me.JS_Label7.Text = "Nhân viên:"
        Me.JS_Label7.Text1 = Nothing
        Me.JS_Label7.Text2 = Nothing
        '
        'btnCopy2
        '
        Me.btnCopy2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy2.Appearance.Options.UseFont = True
        Me.btnCopy2.Appearance.Options.UseTextOptions = True
        Me.btnCopy2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCopy2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCopy2.ImageOptions.Image = My.Resources.Resources.copy_16x16
        Me.btnCopy2.IsCanEdit = False
        Me.btnCopy2.Location = New System.Drawing.Point(10, 76)
        Me.btnCopy2.MenuStrip = Nothing
        Me.btnCopy2.Name = "btnCopy2"
        Me.btnCopy2.Size = New System.Drawing.Size(149, 23)
        Me.btnCopy2.TabIndex = 5
        Me.btnCopy2.Text = "Copy cho máy khác"
        Me.btnCopy2.Text1 = Nothing
        Me.btnCopy2.Text2 = Nothing
        '
        'MM_frmCapacity
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "MM_frmCapacity"
        Me.Text = "Năng suất máy"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.txtItemPlanID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPlanHourStd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudDayMax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHourStd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftEmp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvDetail As Welvotro.Libs.JS_GridView
    Friend WithEvents nudHourStd As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtMachineID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents btnReload As Welvotro.Libs.JS_Button
    Friend WithEvents nudShiftHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents nudShiftDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents nudShiftEmp As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnItemPlan As Welvotro.Libs.JS_Button
    Friend WithEvents btnMacCate As Welvotro.Libs.JS_Button
    Friend WithEvents txtMacCateID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents btnTools As Welvotro.Libs.JS_Button
    Friend WithEvents nudPlanHourStd As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtItemPlanID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label10 As Welvotro.Libs.JS_Label
    Friend WithEvents nudDayMax As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents btnCopy2 As Welvotro.Libs.JS_Button
End Class
