<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmCapModel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmCapModel))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.txtMacCateName = New Welvotro.Libs.JS_TextBox()
        Me.txtMacCateID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.btnCopy1 = New Welvotro.Libs.JS_Button()
        Me.btnItemPlan = New Welvotro.Libs.JS_Button()
        Me.btnReload = New Welvotro.Libs.JS_Button()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudMacCount = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudWorkDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.btnTools = New Welvotro.Libs.JS_Button()
        Me.nudShiftHour = New Welvotro.Libs.JS_CalcEdit()
        Me.txtModelID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.nudWorkShift = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudShiftEmp = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.txtMacCateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudMacCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModelID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftEmp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 570)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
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
        Me.SplitContainerControl1.SplitterPosition = 300
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 63)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(296, 500)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.txtMacCateName)
        Me.JS_PanelControl2.Controls.Add(Me.txtMacCateID)
        Me.JS_PanelControl2.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(296, 63)
        Me.JS_PanelControl2.TabIndex = 0
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'txtMacCateName
        '
        Me.txtMacCateName.EditValue = ""
        Me.txtMacCateName.Enabled = False
        Me.txtMacCateName.EnterMoveNextControl = True
        Me.txtMacCateName.IsASCII = False
        Me.txtMacCateName.IsCanEdit = False
        Me.txtMacCateName.Location = New System.Drawing.Point(85, 33)
        Me.txtMacCateName.Name = "txtMacCateName"
        Me.txtMacCateName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacCateName.Properties.Appearance.Options.UseFont = True
        Me.txtMacCateName.Size = New System.Drawing.Size(201, 20)
        Me.txtMacCateName.TabIndex = 6
        '
        'txtMacCateID
        '
        Me.txtMacCateID.EditValue = ""
        Me.txtMacCateID.Enabled = False
        Me.txtMacCateID.EnterMoveNextControl = True
        Me.txtMacCateID.IsASCII = False
        Me.txtMacCateID.IsCanEdit = False
        Me.txtMacCateID.Location = New System.Drawing.Point(85, 10)
        Me.txtMacCateID.Name = "txtMacCateID"
        Me.txtMacCateID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacCateID.Properties.Appearance.Options.UseFont = True
        Me.txtMacCateID.Size = New System.Drawing.Size(70, 20)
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
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.btnCopy1)
        Me.flpTools.Controls.Add(Me.btnItemPlan)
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
        'btnCopy1
        '
        Me.btnCopy1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy1.Appearance.Options.UseFont = True
        Me.btnCopy1.Appearance.Options.UseTextOptions = True
        Me.btnCopy1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCopy1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCopy1.ImageOptions.Image = My.Resources.Resources.copy_16x16
        Me.btnCopy1.IsCanEdit = False
        Me.btnCopy1.Location = New System.Drawing.Point(10, 42)
        Me.btnCopy1.MenuStrip = Nothing
        Me.btnCopy1.Name = "btnCopy1"
        Me.btnCopy1.Size = New System.Drawing.Size(149, 23)
        Me.btnCopy1.TabIndex = 5
        Me.btnCopy1.Text = "Copy từ model khác"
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
        Me.btnItemPlan.Location = New System.Drawing.Point(10, 13)
        Me.btnItemPlan.MenuStrip = Nothing
        Me.btnItemPlan.Name = "btnItemPlan"
        Me.btnItemPlan.Size = New System.Drawing.Size(149, 23)
        Me.btnItemPlan.TabIndex = 1
        Me.btnItemPlan.Text = "Tải mặt hàng k.hoạch"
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
        Me.btnReload.Location = New System.Drawing.Point(10, 71)
        Me.btnReload.MenuStrip = Nothing
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(149, 23)
        Me.btnReload.TabIndex = 4
        Me.btnReload.Text = "Tải lại d.sách máy"
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(0, 63)
        Me.dgcItem.MainView = Me.dgvDetail
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(764, 500)
        Me.dgcItem.TabIndex = 1
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.GridControl = Me.dgcItem
        Me.dgvDetail.Name = "dgvDetail"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudMacCount)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudWorkDay)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.btnTools)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftHour)
        Me.JS_PanelControl1.Controls.Add(Me.txtModelID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.nudWorkShift)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftEmp)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(764, 63)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudMacCount
        '
        Me.nudMacCount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMacCount.Enabled = False
        Me.nudMacCount.EnterMoveNextControl = True
        Me.nudMacCount.FormatString = "N0"
        Me.nudMacCount.IsCanEdit = False
        Me.nudMacCount.Location = New System.Drawing.Point(234, 10)
        Me.nudMacCount.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMacCount.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMacCount.Name = "nudMacCount"
        Me.nudMacCount.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudMacCount.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMacCount.Properties.Appearance.Options.UseFont = True
        Me.nudMacCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudMacCount.Properties.DisplayFormat.FormatString = "N0"
        Me.nudMacCount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMacCount.Properties.EditFormat.FormatString = "N0"
        Me.nudMacCount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMacCount.Properties.ShowCloseButton = True
        Me.nudMacCount.Size = New System.Drawing.Size(75, 20)
        Me.nudMacCount.TabIndex = 16
        Me.nudMacCount.ToolTip = "Số ca có thể chạy trong 1 ngày (24h)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ở chế độ bình thường, không t" &
    "ăng ca.)"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(149, 13)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label5.TabIndex = 15
        Me.JS_Label5.Text = "Số lượng máy:"
        '
        'nudWorkDay
        '
        Me.nudWorkDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay.Enabled = False
        Me.nudWorkDay.EnterMoveNextControl = True
        Me.nudWorkDay.FormatString = "N0"
        Me.nudWorkDay.IsCanEdit = False
        Me.nudWorkDay.Location = New System.Drawing.Point(445, 33)
        Me.nudWorkDay.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay.Name = "nudWorkDay"
        Me.nudWorkDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay.Properties.DisplayFormat.FormatString = "N0"
        Me.nudWorkDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay.Properties.EditFormat.FormatString = "N0"
        Me.nudWorkDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay.Properties.ShowCloseButton = True
        Me.nudWorkDay.Size = New System.Drawing.Size(50, 20)
        Me.nudWorkDay.TabIndex = 14
        Me.nudWorkDay.ToolTip = "Số ca có thể chạy trong 1 ngày (24h)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ở chế độ bình thường, không t" &
    "ăng ca.)"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(315, 36)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(124, 14)
        Me.JS_Label3.TabIndex = 13
        Me.JS_Label3.Text = "Số ngày chạy 1 tháng:"
        '
        'btnTools
        '
        Me.btnTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTools.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTools.Appearance.Options.UseFont = True
        Me.btnTools.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTools.ImageOptions.Image = My.Resources.Resources.Left_16x16
        Me.btnTools.IsCanEdit = False
        Me.btnTools.Location = New System.Drawing.Point(738, 9)
        Me.btnTools.MenuStrip = Nothing
        Me.btnTools.Name = "btnTools"
        Me.btnTools.Size = New System.Drawing.Size(23, 23)
        Me.btnTools.TabIndex = 12
        Me.btnTools.TabStop = False
        Me.btnTools.ToolTip = "Chọn mặt hàng"
        '
        'nudShiftHour
        '
        Me.nudShiftHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftHour.Enabled = False
        Me.nudShiftHour.EnterMoveNextControl = True
        Me.nudShiftHour.FormatString = "N1"
        Me.nudShiftHour.IsCanEdit = False
        Me.nudShiftHour.Location = New System.Drawing.Point(81, 33)
        Me.nudShiftHour.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudShiftHour.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudShiftHour.Name = "nudShiftHour"
        Me.nudShiftHour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftHour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftHour.Properties.Appearance.Options.UseFont = True
        Me.nudShiftHour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudShiftHour.Properties.DisplayFormat.FormatString = "N1"
        Me.nudShiftHour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.EditFormat.FormatString = "N1"
        Me.nudShiftHour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.ShowCloseButton = True
        Me.nudShiftHour.Size = New System.Drawing.Size(62, 20)
        Me.nudShiftHour.TabIndex = 7
        Me.nudShiftHour.ToolTip = "Số giờ chạy/ca"
        '
        'txtModelID
        '
        Me.txtModelID.EditValue = ""
        Me.txtModelID.Enabled = False
        Me.txtModelID.EnterMoveNextControl = True
        Me.txtModelID.IsASCII = False
        Me.txtModelID.IsCanEdit = False
        Me.txtModelID.Location = New System.Drawing.Point(71, 10)
        Me.txtModelID.Name = "txtModelID"
        Me.txtModelID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModelID.Properties.Appearance.Options.UseFont = True
        Me.txtModelID.Size = New System.Drawing.Size(72, 20)
        Me.txtModelID.TabIndex = 1
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(12, 13)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label4.TabIndex = 0
        Me.JS_Label4.Text = "Kiểu máy:"
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(12, 36)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(65, 14)
        Me.JS_Label9.TabIndex = 6
        Me.JS_Label9.Text = "Số giờ 1 ca:"
        '
        'nudWorkShift
        '
        Me.nudWorkShift.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkShift.Enabled = False
        Me.nudWorkShift.EnterMoveNextControl = True
        Me.nudWorkShift.FormatString = "N0"
        Me.nudWorkShift.IsCanEdit = False
        Me.nudWorkShift.Location = New System.Drawing.Point(259, 33)
        Me.nudWorkShift.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkShift.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkShift.Name = "nudWorkShift"
        Me.nudWorkShift.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkShift.Properties.Appearance.Options.UseFont = True
        Me.nudWorkShift.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkShift.Properties.DisplayFormat.FormatString = "N0"
        Me.nudWorkShift.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkShift.Properties.EditFormat.FormatString = "N0"
        Me.nudWorkShift.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkShift.Properties.ShowCloseButton = True
        Me.nudWorkShift.Size = New System.Drawing.Size(50, 20)
        Me.nudWorkShift.TabIndex = 5
        Me.nudWorkShift.ToolTip = "Số ca có thể chạy trong 1 ngày (24h)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ở chế độ bình thường, không t" &
    "ăng ca.)"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(149, 36)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(104, 14)
        Me.JS_Label8.TabIndex = 4
        Me.JS_Label8.Text = "Số ca chạy 1 ngày:"
        '
        'nudShiftEmp
        '
        Me.nudShiftEmp.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftEmp.Enabled = False
        Me.nudShiftEmp.EnterMoveNextControl = True
        Me.nudShiftEmp.FormatString = "N2"
        Me.nudShiftEmp.IsCanEdit = False
        Me.nudShiftEmp.Location = New System.Drawing.Point(445, 13)
        Me.nudShiftEmp.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudShiftEmp.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudShiftEmp.Name = "nudShiftEmp"
        Me.nudShiftEmp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftEmp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftEmp.Properties.Appearance.Options.UseFont = True
        Me.nudShiftEmp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudShiftEmp.Properties.DisplayFormat.FormatString = "N2"
        Me.nudShiftEmp.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftEmp.Properties.EditFormat.FormatString = "N2"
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
        Me.JS_Label7.Location = New System.Drawing.Point(315, 16)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(128, 14)
        Me.JS_Label7.TabIndex = 2
        Me.JS_Label7.Text = "Nhân viên đứng 1 máy:"
        '
        'MM_frmCapModel
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "MM_frmCapModel"
        Me.Text = "Năng suất máy"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.txtMacCateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudMacCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModelID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtModelID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents btnReload As Welvotro.Libs.JS_Button
    Friend WithEvents nudShiftHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents nudWorkShift As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents nudShiftEmp As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnItemPlan As Welvotro.Libs.JS_Button
    Friend WithEvents txtMacCateID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents btnTools As Welvotro.Libs.JS_Button
    Friend WithEvents btnCopy1 As Welvotro.Libs.JS_Button
    Friend WithEvents txtMacCateName As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudWorkDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudMacCount As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
End Class
