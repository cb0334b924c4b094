Imports Welvotro.Libs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HT_frmPeriodList
    Inherits JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_frmPeriodList))
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtPeriodID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudWorkDay1 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudWorkDay2 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudWorkDay4 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.nudWorkDay3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.btnCalc1 = New Welvotro.Libs.JS_Button()
        Me.btnCalc2 = New Welvotro.Libs.JS_Button()
        Me.btnCalc3 = New Welvotro.Libs.JS_Button()
        Me.btnCalc4 = New Welvotro.Libs.JS_Button()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.nudWorkDay5 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.nudWorkDay6 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.btnCalc5 = New Welvotro.Libs.JS_Button()
        Me.btnCalc6 = New Welvotro.Libs.JS_Button()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkDay6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 3)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(564, 517)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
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
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(777, 38)
        Me.JS_ActionBar1.TabIndex = 18
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Kỳ tính lương:"
        '
        'txtPeriodID
        '
        Me.txtPeriodID.EditValue = ""
        Me.txtPeriodID.Enabled = False
        Me.txtPeriodID.EnterMoveNextControl = True
        Me.txtPeriodID.IsASCII = False
        Me.txtPeriodID.IsCanEdit = False
        Me.txtPeriodID.Location = New System.Drawing.Point(99, 30)
        Me.txtPeriodID.Name = "txtPeriodID"
        Me.txtPeriodID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeriodID.Properties.Appearance.Options.UseFont = True
        Me.txtPeriodID.Size = New System.Drawing.Size(100, 20)
        Me.txtPeriodID.TabIndex = 1
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 56)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Từ ngày:"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 79)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Đến ngày:"
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.Enabled = False
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = False
        Me.cldDate1.Location = New System.Drawing.Point(99, 53)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 3
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.Enabled = False
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(99, 76)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 5
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(15, 109)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label4.TabIndex = 6
        Me.JS_Label4.Text = "Công chuẩn 1:"
        '
        'nudWorkDay1
        '
        Me.nudWorkDay1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay1.EnterMoveNextControl = True
        Me.nudWorkDay1.FormatString = "N1"
        Me.nudWorkDay1.IsCanEdit = True
        Me.nudWorkDay1.Location = New System.Drawing.Point(99, 106)
        Me.nudWorkDay1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay1.Name = "nudWorkDay1"
        Me.nudWorkDay1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay1.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay1.Properties.DisplayFormat.FormatString = "N1"
        Me.nudWorkDay1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay1.Properties.EditFormat.FormatString = "N1"
        Me.nudWorkDay1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay1.Properties.ShowCloseButton = True
        Me.nudWorkDay1.Size = New System.Drawing.Size(52, 20)
        Me.nudWorkDay1.TabIndex = 7
        Me.nudWorkDay1.ToolTip = "Công chuẩn cho NV nghỉ Thứ 7 và Chủ nhật." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ứng với mã Ngày nghỉ = 1 trong Quyết định lương."
        '
        'nudWorkDay2
        '
        Me.nudWorkDay2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay2.EnterMoveNextControl = True
        Me.nudWorkDay2.FormatString = "N1"
        Me.nudWorkDay2.IsCanEdit = True
        Me.nudWorkDay2.Location = New System.Drawing.Point(99, 129)
        Me.nudWorkDay2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay2.Name = "nudWorkDay2"
        Me.nudWorkDay2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay2.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay2.Properties.DisplayFormat.FormatString = "N1"
        Me.nudWorkDay2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay2.Properties.EditFormat.FormatString = "N1"
        Me.nudWorkDay2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay2.Properties.ShowCloseButton = True
        Me.nudWorkDay2.Size = New System.Drawing.Size(52, 20)
        Me.nudWorkDay2.TabIndex = 10
        Me.nudWorkDay2.ToolTip = "Công chuẩn cho NV nghỉ chiều thứ 7 + Chủ nhật." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ứng với mã Ngày nghỉ = 2 trong Quyết định lương." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(15, 132)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label5.TabIndex = 9
        Me.JS_Label5.Text = "Công chuẩn 2:"
        '
        'nudWorkDay4
        '
        Me.nudWorkDay4.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay4.EnterMoveNextControl = True
        Me.nudWorkDay4.FormatString = "N1"
        Me.nudWorkDay4.IsCanEdit = True
        Me.nudWorkDay4.Location = New System.Drawing.Point(99, 175)
        Me.nudWorkDay4.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay4.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay4.Name = "nudWorkDay4"
        Me.nudWorkDay4.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay4.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay4.Properties.DisplayFormat.FormatString = "N1"
        Me.nudWorkDay4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay4.Properties.EditFormat.FormatString = "N1"
        Me.nudWorkDay4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay4.Properties.ShowCloseButton = True
        Me.nudWorkDay4.Size = New System.Drawing.Size(52, 20)
        Me.nudWorkDay4.TabIndex = 16
        Me.nudWorkDay4.ToolTip = "Công chuẩn cho NV nghỉ Chủ nhật." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ứng với mã Ngày nghỉ = 4 trong Quyết định lương." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(15, 178)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label6.TabIndex = 15
        Me.JS_Label6.Text = "Công chuẩn 4:"
        '
        'nudWorkDay3
        '
        Me.nudWorkDay3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay3.EnterMoveNextControl = True
        Me.nudWorkDay3.FormatString = "N1"
        Me.nudWorkDay3.IsCanEdit = True
        Me.nudWorkDay3.Location = New System.Drawing.Point(99, 152)
        Me.nudWorkDay3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay3.Name = "nudWorkDay3"
        Me.nudWorkDay3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay3.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay3.Properties.DisplayFormat.FormatString = "N1"
        Me.nudWorkDay3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay3.Properties.EditFormat.FormatString = "N1"
        Me.nudWorkDay3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay3.Properties.ShowCloseButton = True
        Me.nudWorkDay3.Size = New System.Drawing.Size(52, 20)
        Me.nudWorkDay3.TabIndex = 13
        Me.nudWorkDay3.ToolTip = "Công chuẩn cho NV nghỉ thứ 7 luân phiên + Chủ nhật." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ứng với mã Ngày nghỉ = 3 trong Quyết định lương." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(15, 155)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label7.TabIndex = 12
        Me.JS_Label7.Text = "Công chuẩn 3:"
        '
        'btnCalc1
        '
        Me.btnCalc1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc1.Appearance.Options.UseFont = True
        Me.btnCalc1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc1.ImageOptions.Image = CType(resources.GetObject("btnCalc1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc1.IsCanEdit = True
        Me.btnCalc1.Location = New System.Drawing.Point(155, 106)
        Me.btnCalc1.MenuStrip = Nothing
        Me.btnCalc1.Name = "btnCalc1"
        Me.btnCalc1.Size = New System.Drawing.Size(20, 20)
        Me.btnCalc1.TabIndex = 8
        '
        'btnCalc2
        '
        Me.btnCalc2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc2.Appearance.Options.UseFont = True
        Me.btnCalc2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc2.ImageOptions.Image = CType(resources.GetObject("btnCalc2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc2.IsCanEdit = True
        Me.btnCalc2.Location = New System.Drawing.Point(155, 129)
        Me.btnCalc2.MenuStrip = Nothing
        Me.btnCalc2.Name = "btnCalc2"
        Me.btnCalc2.Size = New System.Drawing.Size(20, 20)
        Me.btnCalc2.TabIndex = 11
        '
        'btnCalc3
        '
        Me.btnCalc3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc3.Appearance.Options.UseFont = True
        Me.btnCalc3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc3.ImageOptions.Image = CType(resources.GetObject("btnCalc3.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc3.IsCanEdit = True
        Me.btnCalc3.Location = New System.Drawing.Point(155, 152)
        Me.btnCalc3.MenuStrip = Nothing
        Me.btnCalc3.Name = "btnCalc3"
        Me.btnCalc3.Size = New System.Drawing.Size(20, 20)
        Me.btnCalc3.TabIndex = 14
        '
        'btnCalc4
        '
        Me.btnCalc4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc4.Appearance.Options.UseFont = True
        Me.btnCalc4.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc4.ImageOptions.Image = CType(resources.GetObject("btnCalc4.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc4.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc4.IsCanEdit = True
        Me.btnCalc4.Location = New System.Drawing.Point(155, 175)
        Me.btnCalc4.MenuStrip = Nothing
        Me.btnCalc4.Name = "btnCalc4"
        Me.btnCalc4.Size = New System.Drawing.Size(20, 20)
        Me.btnCalc4.TabIndex = 17
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = CType(resources.GetObject("btnCalc.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc.IsCanEdit = True
        Me.btnCalc.Location = New System.Drawing.Point(179, 106)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(20, 135)
        Me.btnCalc.TabIndex = 24
        '
        'nudWorkDay5
        '
        Me.nudWorkDay5.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay5.EnterMoveNextControl = True
        Me.nudWorkDay5.FormatString = "N1"
        Me.nudWorkDay5.IsCanEdit = True
        Me.nudWorkDay5.Location = New System.Drawing.Point(99, 198)
        Me.nudWorkDay5.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay5.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay5.Name = "nudWorkDay5"
        Me.nudWorkDay5.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay5.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay5.Properties.DisplayFormat.FormatString = "N1"
        Me.nudWorkDay5.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay5.Properties.EditFormat.FormatString = "N1"
        Me.nudWorkDay5.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay5.Properties.ShowCloseButton = True
        Me.nudWorkDay5.Size = New System.Drawing.Size(52, 20)
        Me.nudWorkDay5.TabIndex = 19
        Me.nudWorkDay5.ToolTip = "Công chuẩn cho NV nghỉ 2 Chủ nhật/tháng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ứng với mã Ngày nghỉ = 5 trong Quyết định lương." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(15, 201)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label8.TabIndex = 18
        Me.JS_Label8.Text = "Công chuẩn 5:"
        '
        'nudWorkDay6
        '
        Me.nudWorkDay6.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWorkDay6.EnterMoveNextControl = True
        Me.nudWorkDay6.FormatString = "N1"
        Me.nudWorkDay6.IsCanEdit = True
        Me.nudWorkDay6.Location = New System.Drawing.Point(99, 221)
        Me.nudWorkDay6.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay6.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWorkDay6.Name = "nudWorkDay6"
        Me.nudWorkDay6.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWorkDay6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWorkDay6.Properties.Appearance.Options.UseFont = True
        Me.nudWorkDay6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWorkDay6.Properties.DisplayFormat.FormatString = "N1"
        Me.nudWorkDay6.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay6.Properties.EditFormat.FormatString = "N1"
        Me.nudWorkDay6.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWorkDay6.Properties.ShowCloseButton = True
        Me.nudWorkDay6.Size = New System.Drawing.Size(52, 20)
        Me.nudWorkDay6.TabIndex = 22
        Me.nudWorkDay6.ToolTip = "Công chuẩn cho NV không nghỉ ngày nào cả." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ứng với mã Ngày nghỉ = 6trong Quyết định lương." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(15, 224)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label9.TabIndex = 21
        Me.JS_Label9.Text = "Công chuẩn 6:"
        '
        'btnCalc5
        '
        Me.btnCalc5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc5.Appearance.Options.UseFont = True
        Me.btnCalc5.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc5.ImageOptions.Image = CType(resources.GetObject("btnCalc5.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc5.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc5.IsCanEdit = True
        Me.btnCalc5.Location = New System.Drawing.Point(155, 198)
        Me.btnCalc5.MenuStrip = Nothing
        Me.btnCalc5.Name = "btnCalc5"
        Me.btnCalc5.Size = New System.Drawing.Size(20, 20)
        Me.btnCalc5.TabIndex = 20
        '
        'btnCalc6
        '
        Me.btnCalc6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc6.Appearance.Options.UseFont = True
        Me.btnCalc6.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc6.ImageOptions.Image = CType(resources.GetObject("btnCalc6.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCalc6.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc6.IsCanEdit = True
        Me.btnCalc6.Location = New System.Drawing.Point(155, 221)
        Me.btnCalc6.MenuStrip = Nothing
        Me.btnCalc6.Name = "btnCalc6"
        Me.btnCalc6.Size = New System.Drawing.Size(20, 20)
        Me.btnCalc6.TabIndex = 23
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc6)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc5)
        Me.JS_GroupControl1.Controls.Add(Me.nudWorkDay6)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label9)
        Me.JS_GroupControl1.Controls.Add(Me.nudWorkDay5)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label8)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc4)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc3)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc2)
        Me.JS_GroupControl1.Controls.Add(Me.btnCalc1)
        Me.JS_GroupControl1.Controls.Add(Me.nudWorkDay4)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl1.Controls.Add(Me.nudWorkDay3)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label7)
        Me.JS_GroupControl1.Controls.Add(Me.nudWorkDay2)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label5)
        Me.JS_GroupControl1.Controls.Add(Me.nudWorkDay1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl1.Controls.Add(Me.cldDate2)
        Me.JS_GroupControl1.Controls.Add(Me.cldDate1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.txtPeriodID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(567, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(213, 517)
        Me.JS_GroupControl1.TabIndex = 25
        Me.JS_GroupControl1.Text = "Công chuẩn/tháng"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'HT_frmPeriodList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(783, 561)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "HT_frmPeriodList"
        Me.Text = "Khai báo công chuẩn tháng"
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkDay6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcList As JS_GridControl
    Friend WithEvents dgvList As JS_GridView
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents txtPeriodID As JS_TextBox
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents JS_Label3 As JS_Label
    Friend WithEvents cldDate1 As JS_DateEdit
    Friend WithEvents cldDate2 As JS_DateEdit
    Friend WithEvents JS_Label4 As JS_Label
    Friend WithEvents nudWorkDay1 As JS_CalcEdit
    Friend WithEvents nudWorkDay2 As JS_CalcEdit
    Friend WithEvents JS_Label5 As JS_Label
    Friend WithEvents nudWorkDay4 As JS_CalcEdit
    Friend WithEvents JS_Label6 As JS_Label
    Friend WithEvents nudWorkDay3 As JS_CalcEdit
    Friend WithEvents JS_Label7 As JS_Label
    Friend WithEvents btnCalc1 As JS_Button
    Friend WithEvents btnCalc2 As JS_Button
    Friend WithEvents btnCalc3 As JS_Button
    Friend WithEvents btnCalc4 As JS_Button
    Friend WithEvents btnCalc As JS_Button
    Friend WithEvents nudWorkDay5 As JS_CalcEdit
    Friend WithEvents JS_Label8 As JS_Label
    Friend WithEvents nudWorkDay6 As JS_CalcEdit
    Friend WithEvents JS_Label9 As JS_Label
    Friend WithEvents btnCalc5 As JS_Button
    Friend WithEvents btnCalc6 As JS_Button
    Friend WithEvents JS_GroupControl1 As JS_GroupControl
End Class
