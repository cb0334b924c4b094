<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EM_frmModel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EM_frmModel))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.slkMacCateID = New Welvotro.Libs.JS_Search()
        Me.dgvMacCateID = New Welvotro.Libs.JS_GridView()
        Me.nudWorkDay = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.nudShiftHour = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.nudWorkShift = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudShiftEmp = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.btnTree = New Welvotro.Libs.JS_Button()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtModelName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtModelName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtModelID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.slkMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMacCateID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftEmp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModelName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModelName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModelID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.CaptionImageOptions.Image = CType(resources.GetObject("SplitContainerControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_ActionBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 555)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "KIỂU - MẪU MÁY"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 124)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(799, 405)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 86)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(799, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.slkMacCateID)
        Me.JS_PanelControl1.Controls.Add(Me.nudWorkDay)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftHour)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.nudWorkShift)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftEmp)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.btnTree)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtModelName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtModelName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtModelID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(799, 86)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'slkMacCateID
        '
        Me.slkMacCateID.EnterMoveNextControl = True
        Me.slkMacCateID.IsCanEdit = True
        Me.slkMacCateID.IsMenuHide = True
        Me.slkMacCateID.Location = New System.Drawing.Point(348, 10)
        Me.slkMacCateID.Name = "slkMacCateID"
        Me.slkMacCateID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMacCateID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMacCateID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkMacCateID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkMacCateID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMacCateID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMacCateID.Properties.NullText = ""
        Me.slkMacCateID.Properties.PopupView = Me.dgvMacCateID
        Me.slkMacCateID.Properties.ShowClearButton = False
        Me.slkMacCateID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkMacCateID.Properties.ValidateOnEnterKey = True
        Me.slkMacCateID.Size = New System.Drawing.Size(101, 20)
        Me.slkMacCateID.TabIndex = 5
        '
        'dgvMacCateID
        '
        Me.dgvMacCateID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvMacCateID.Name = "dgvMacCateID"
        Me.dgvMacCateID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvMacCateID.OptionsView.ShowGroupPanel = False
        '
        'nudWorkDay
        '
        Me.nudWorkDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay.EnterMoveNextControl = True
        Me.nudWorkDay.FormatString = "N0"
        Me.nudWorkDay.IsCanEdit = True
        Me.nudWorkDay.Location = New System.Drawing.Point(738, 56)
        Me.nudWorkDay.MaxValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudWorkDay.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.nudWorkDay.TabIndex = 17
        Me.nudWorkDay.ToolTip = "Số ca có thể chạy trong 1 ngày (24h)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ở chế độ bình thường, không tăng ca.)"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(628, 59)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(95, 14)
        Me.JS_Label2.TabIndex = 16
        Me.JS_Label2.Text = "Số ngày 1 tháng:"
        '
        'nudShiftHour
        '
        Me.nudShiftHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftHour.EnterMoveNextControl = True
        Me.nudShiftHour.FormatString = "N1"
        Me.nudShiftHour.IsCanEdit = True
        Me.nudShiftHour.Location = New System.Drawing.Point(568, 56)
        Me.nudShiftHour.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudShiftHour.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.nudShiftHour.Size = New System.Drawing.Size(50, 20)
        Me.nudShiftHour.TabIndex = 15
        Me.nudShiftHour.ToolTip = "Số giờ chạy/ca"
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(458, 59)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(94, 14)
        Me.JS_Label9.TabIndex = 14
        Me.JS_Label9.Text = "Số giờ chạy 1 ca:"
        '
        'nudWorkShift
        '
        Me.nudWorkShift.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkShift.EnterMoveNextControl = True
        Me.nudWorkShift.FormatString = "N0"
        Me.nudWorkShift.IsCanEdit = True
        Me.nudWorkShift.Location = New System.Drawing.Point(738, 33)
        Me.nudWorkShift.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudWorkShift.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.nudWorkShift.TabIndex = 13
        Me.nudWorkShift.ToolTip = "Số ca có thể chạy trong 1 ngày (24h)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ở chế độ bình thường, không tăng ca.)"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(628, 36)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(104, 14)
        Me.JS_Label8.TabIndex = 12
        Me.JS_Label8.Text = "Số ca chạy 1 ngày:"
        '
        'nudShiftEmp
        '
        Me.nudShiftEmp.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftEmp.EnterMoveNextControl = True
        Me.nudShiftEmp.FormatString = "N2"
        Me.nudShiftEmp.IsCanEdit = True
        Me.nudShiftEmp.Location = New System.Drawing.Point(568, 33)
        Me.nudShiftEmp.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudShiftEmp.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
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
        Me.nudShiftEmp.TabIndex = 11
        Me.nudShiftEmp.ToolTip = "Số lượng nhân viên vận hành trong 1 ca." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.00 -> 3 nv đứng 1 máy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.33 -> 1 nv" &
    " đứng 3 máy"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(458, 36)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(105, 14)
        Me.JS_Label7.TabIndex = 10
        Me.JS_Label7.Text = "Số nv đứng 1 máy:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(290, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label1.TabIndex = 4
        Me.JS_Label1.Text = "Phân loại:"
        '
        'btnID
        '
        Me.btnID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnID.Appearance.Options.UseFont = True
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(232, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'btnTree
        '
        Me.btnTree.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTree.Appearance.Options.UseFont = True
        Me.btnTree.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTree.ImageOptions.Image = CType(resources.GetObject("btnTree.ImageOptions.Image"), System.Drawing.Image)
        Me.btnTree.IsCanEdit = False
        Me.btnTree.Location = New System.Drawing.Point(258, 10)
        Me.btnTree.MenuStrip = Nothing
        Me.btnTree.Name = "btnTree"
        Me.btnTree.Size = New System.Drawing.Size(26, 20)
        Me.btnTree.TabIndex = 3
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(460, 10)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 6
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Value = 0
        '
        'txtModelName2
        '
        Me.txtModelName2.EditValue = ""
        Me.txtModelName2.EnterMoveNextControl = True
        Me.txtModelName2.IsASCII = False
        Me.txtModelName2.IsCanEdit = True
        Me.txtModelName2.Location = New System.Drawing.Point(109, 56)
        Me.txtModelName2.Name = "txtModelName2"
        Me.txtModelName2.Properties.MaxLength = 100
        Me.txtModelName2.Size = New System.Drawing.Size(340, 20)
        Me.txtModelName2.TabIndex = 9
        '
        'txtModelName1
        '
        Me.txtModelName1.EditValue = ""
        Me.txtModelName1.EnterMoveNextControl = True
        Me.txtModelName1.IsASCII = False
        Me.txtModelName1.IsCanEdit = True
        Me.txtModelName1.Location = New System.Drawing.Point(109, 33)
        Me.txtModelName1.Name = "txtModelName1"
        Me.txtModelName1.Properties.MaxLength = 100
        Me.txtModelName1.Size = New System.Drawing.Size(340, 20)
        Me.txtModelName1.TabIndex = 8
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(15, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(80, 14)
        Me.lbBankName.TabIndex = 7
        Me.lbBankName.Text = "Tên kiểu/mẫu:"
        '
        'txtModelID
        '
        Me.txtModelID.EditValue = ""
        Me.txtModelID.EnterMoveNextControl = True
        Me.txtModelID.IsASCII = True
        Me.txtModelID.IsCanEdit = True
        Me.txtModelID.Location = New System.Drawing.Point(109, 10)
        Me.txtModelID.Name = "txtModelID"
        Me.txtModelID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModelID.Properties.MaxLength = 10
        Me.txtModelID.Size = New System.Drawing.Size(120, 20)
        Me.txtModelID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(73, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã kiểu/mẫu:"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(265, 529)
        Me.JS_FindBar1.TabIndex = 0
        '
        'EM_frmModel
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "EM_frmModel"
        Me.Text = "Danh mục Kiểu/mẫu máy"
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.slkMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMacCateID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftEmp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModelName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModelName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModelID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtModelName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtModelName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbBankName As Welvotro.Libs.JS_Label
    Friend WithEvents txtModelID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents btnTree As Welvotro.Libs.JS_Button
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents nudShiftHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents nudWorkShift As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents nudShiftEmp As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudWorkDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents slkMacCateID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvMacCateID As Welvotro.Libs.JS_GridView
End Class
