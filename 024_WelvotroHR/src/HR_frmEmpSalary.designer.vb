<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpSalary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpSalary))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnHRA = New Welvotro.Libs.JS_Button()
        Me.txtRowID = New Welvotro.Libs.JS_TextBox()
        Me.nudAdvanceBonus = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudAdvanceAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudAbcRate = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudSkillRate = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbPITID = New Welvotro.Libs.JS_Combo()
        Me.nudiDayOff = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.chkIsTrial = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsUF = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsJL = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsHI = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsSI = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsPIT = New Welvotro.Libs.JS_CheckBox()
        Me.nudSalaryBonus = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.nudSalaryBasic = New Welvotro.Libs.JS_CalcEdit()
        Me.nudSalaryInsur = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.nudiHourStd = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.nudiDayStd = New Welvotro.Libs.JS_CalcEdit()
        Me.nudiDueDay = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.cmbSalaryID = New Welvotro.Libs.JS_Combo()
        Me.txtSalaryName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAdvanceBonus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAdvanceAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAbcRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSkillRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPITID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDayOff.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsTrial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsUF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsJL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsHI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPIT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalaryBonus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalaryBasic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalaryInsur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiHourStd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDayStd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDueDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSalaryID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalaryName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Size = New System.Drawing.Size(878, 555)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "THIẾT LẬP LƯƠNG"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 241)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(874, 312)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 203)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(874, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnHRA)
        Me.JS_PanelControl1.Controls.Add(Me.txtRowID)
        Me.JS_PanelControl1.Controls.Add(Me.nudAdvanceBonus)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudAdvanceAmt)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.nudAbcRate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudSkillRate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPITID)
        Me.JS_PanelControl1.Controls.Add(Me.nudiDayOff)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl13)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsTrial)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsUF)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsJL)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsHI)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsSI)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPIT)
        Me.JS_PanelControl1.Controls.Add(Me.nudSalaryBonus)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl1.Controls.Add(Me.nudSalaryBasic)
        Me.JS_PanelControl1.Controls.Add(Me.nudSalaryInsur)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl11)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.nudiHourStd)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.nudiDayStd)
        Me.JS_PanelControl1.Controls.Add(Me.nudiDueDay)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.cldDocumentDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbSalaryID)
        Me.JS_PanelControl1.Controls.Add(Me.txtSalaryName)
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
        Me.JS_PanelControl1.Size = New System.Drawing.Size(874, 179)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnHRA
        '
        Me.btnHRA.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRA.Appearance.Options.UseFont = True
        Me.btnHRA.Appearance.Options.UseTextOptions = True
        Me.btnHRA.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRA.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnHRA.ImageOptions.Image = Global.Welvotro.HR.My.Resources.Resources.Notes2
        Me.btnHRA.IsCanEdit = False
        Me.btnHRA.Location = New System.Drawing.Point(286, 147)
        Me.btnHRA.MenuStrip = Nothing
        Me.btnHRA.Name = "btnHRA"
        Me.btnHRA.Size = New System.Drawing.Size(186, 23)
        Me.btnHRA.TabIndex = 47
        Me.btnHRA.Text = "Phụ cấp theo Lương"
        '
        'txtRowID
        '
        Me.txtRowID.EditValue = ""
        Me.txtRowID.Enabled = False
        Me.txtRowID.EnterMoveNextControl = True
        Me.txtRowID.IsASCII = False
        Me.txtRowID.IsCanEdit = False
        Me.txtRowID.Location = New System.Drawing.Point(809, 10)
        Me.txtRowID.Name = "txtRowID"
        Me.txtRowID.Properties.MaxLength = 250
        Me.txtRowID.Size = New System.Drawing.Size(40, 20)
        Me.txtRowID.TabIndex = 46
        '
        'nudAdvanceBonus
        '
        Me.nudAdvanceBonus.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAdvanceBonus.EnterMoveNextControl = True
        Me.nudAdvanceBonus.FormatString = "N1"
        Me.nudAdvanceBonus.IsCanEdit = True
        Me.nudAdvanceBonus.Location = New System.Drawing.Point(388, 102)
        Me.nudAdvanceBonus.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudAdvanceBonus.MinValue = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudAdvanceBonus.Name = "nudAdvanceBonus"
        Me.nudAdvanceBonus.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAdvanceBonus.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAdvanceBonus.Properties.Appearance.Options.UseFont = True
        Me.nudAdvanceBonus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAdvanceBonus.Properties.DisplayFormat.FormatString = "N1"
        Me.nudAdvanceBonus.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvanceBonus.Properties.EditFormat.FormatString = "N1"
        Me.nudAdvanceBonus.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvanceBonus.Properties.ShowCloseButton = True
        Me.nudAdvanceBonus.Size = New System.Drawing.Size(84, 20)
        Me.nudAdvanceBonus.TabIndex = 19
        Me.nudAdvanceBonus.ToolTip = "% hoặc số tiền lương BSC được tính " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ứng trước vào lương tháng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(286, 105)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(92, 14)
        Me.JS_Label5.TabIndex = 18
        Me.JS_Label5.Text = "Tạm ứng lg BSC:"
        Me.JS_Label5.ToolTip = "Mức tạm ứng lương BSC (% hoặc số tiền cố định)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tám tính trước tiền lương BSC khi chưa đánh " & _
            "giá được" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Lương tính theo tháng, BSC đánh giá theo Quý)"
        '
        'nudAdvanceAmt
        '
        Me.nudAdvanceAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAdvanceAmt.EnterMoveNextControl = True
        Me.nudAdvanceAmt.FormatString = "N0"
        Me.nudAdvanceAmt.IsCanEdit = True
        Me.nudAdvanceAmt.Location = New System.Drawing.Point(188, 125)
        Me.nudAdvanceAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudAdvanceAmt.MinValue = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudAdvanceAmt.Name = "nudAdvanceAmt"
        Me.nudAdvanceAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAdvanceAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAdvanceAmt.Properties.Appearance.Options.UseFont = True
        Me.nudAdvanceAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAdvanceAmt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudAdvanceAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvanceAmt.Properties.EditFormat.FormatString = "N0"
        Me.nudAdvanceAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAdvanceAmt.Properties.ShowCloseButton = True
        Me.nudAdvanceAmt.Size = New System.Drawing.Size(90, 20)
        Me.nudAdvanceAmt.TabIndex = 13
        Me.nudAdvanceAmt.ToolTip = resources.GetString("nudAdvanceAmt.ToolTip")
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(15, 128)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(166, 14)
        Me.JS_Label4.TabIndex = 12
        Me.JS_Label4.Text = "Số tiền tạm ứng lương c.định:"
        '
        'nudAbcRate
        '
        Me.nudAbcRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAbcRate.EnterMoveNextControl = True
        Me.nudAbcRate.FormatString = "N4"
        Me.nudAbcRate.IsCanEdit = True
        Me.nudAbcRate.Location = New System.Drawing.Point(388, 79)
        Me.nudAbcRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudAbcRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAbcRate.Name = "nudAbcRate"
        Me.nudAbcRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudAbcRate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAbcRate.Properties.Appearance.Options.UseFont = True
        Me.nudAbcRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudAbcRate.Properties.DisplayFormat.FormatString = "N4"
        Me.nudAbcRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAbcRate.Properties.EditFormat.FormatString = "N4"
        Me.nudAbcRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudAbcRate.Properties.ShowCloseButton = True
        Me.nudAbcRate.Size = New System.Drawing.Size(84, 20)
        Me.nudAbcRate.TabIndex = 17
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(286, 82)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(102, 14)
        Me.JS_Label3.TabIndex = 16
        Me.JS_Label3.Text = "Hệ số chuyên cần:"
        '
        'nudSkillRate
        '
        Me.nudSkillRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSkillRate.EnterMoveNextControl = True
        Me.nudSkillRate.FormatString = "N4"
        Me.nudSkillRate.IsCanEdit = True
        Me.nudSkillRate.Location = New System.Drawing.Point(388, 56)
        Me.nudSkillRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSkillRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSkillRate.Name = "nudSkillRate"
        Me.nudSkillRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSkillRate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSkillRate.Properties.Appearance.Options.UseFont = True
        Me.nudSkillRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSkillRate.Properties.DisplayFormat.FormatString = "N4"
        Me.nudSkillRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSkillRate.Properties.EditFormat.FormatString = "N4"
        Me.nudSkillRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSkillRate.Properties.ShowCloseButton = True
        Me.nudSkillRate.Size = New System.Drawing.Size(84, 20)
        Me.nudSkillRate.TabIndex = 15
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(286, 59)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(88, 14)
        Me.JS_Label2.TabIndex = 14
        Me.JS_Label2.Text = "Hệ số tay nghề:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(286, 128)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label1.TabIndex = 20
        Me.JS_Label1.Text = "Biểu thuế TN:"
        '
        'cmbPITID
        '
        Me.cmbPITID.ComboID = Nothing
        Me.cmbPITID.DataSource = Nothing
        Me.cmbPITID.EditValue = ""
        Me.cmbPITID.EnterMoveNextControl = True
        Me.cmbPITID.IsCanEdit = True
        Me.cmbPITID.IsMenuHide = False
        Me.cmbPITID.Location = New System.Drawing.Point(388, 125)
        Me.cmbPITID.MenuID = ""
        Me.cmbPITID.Name = "cmbPITID"
        Me.cmbPITID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPITID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPITID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPITID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPITID.Properties.MaxLength = 5
        Me.cmbPITID.Properties.NullText = ""
        Me.cmbPITID.Size = New System.Drawing.Size(84, 20)
        Me.cmbPITID.TabIndex = 21
        '
        'nudiDayOff
        '
        Me.nudiDayOff.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDayOff.EnterMoveNextControl = True
        Me.nudiDayOff.FormatString = "N0"
        Me.nudiDayOff.IsCanEdit = True
        Me.nudiDayOff.Location = New System.Drawing.Point(749, 148)
        Me.nudiDayOff.MaxValue = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudiDayOff.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDayOff.Name = "nudiDayOff"
        Me.nudiDayOff.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDayOff.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiDayOff.Properties.Appearance.Options.UseFont = True
        Me.nudiDayOff.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiDayOff.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDayOff.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDayOff.Properties.EditFormat.FormatString = "N0"
        Me.nudiDayOff.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDayOff.Properties.ShowCloseButton = True
        Me.nudiDayOff.Size = New System.Drawing.Size(50, 20)
        Me.nudiDayOff.TabIndex = 45
        Me.nudiDayOff.ToolTip = "1- Nghỉ thứ 7 + chủ nhật" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Nghỉ chiều thứ 7 + chủ nhật" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "3- Nghỉ thứ 7 luân phiên + chủ nhật." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- Nghỉ chủ nhật" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5- Th" & _
            "áng nghỉ 2 ngày" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6- Không nghỉ ngày nào" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9- Theo cô" & _
            "ng phân ca từng NV"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(685, 151)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl13.TabIndex = 44
        Me.LabelControl13.Text = "Ngày nghỉ:"
        Me.LabelControl13.ToolTip = "Nghỉ cuối tuần:"
        '
        'chkIsTrial
        '
        Me.chkIsTrial.EnterMoveNextControl = True
        Me.chkIsTrial.IsCanEdit = True
        Me.chkIsTrial.Location = New System.Drawing.Point(685, 10)
        Me.chkIsTrial.Name = "chkIsTrial"
        Me.chkIsTrial.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsTrial.Properties.Appearance.Options.UseFont = True
        Me.chkIsTrial.Properties.AutoHeight = False
        Me.chkIsTrial.Properties.AutoWidth = True
        Me.chkIsTrial.Properties.Caption = "Thử/Học việc"
        Me.chkIsTrial.Size = New System.Drawing.Size(97, 20)
        Me.chkIsTrial.TabIndex = 38
        Me.chkIsTrial.Value = 0
        '
        'chkIsUF
        '
        Me.chkIsUF.EnterMoveNextControl = True
        Me.chkIsUF.IsCanEdit = True
        Me.chkIsUF.Location = New System.Drawing.Point(685, 125)
        Me.chkIsUF.Name = "chkIsUF"
        Me.chkIsUF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsUF.Properties.Appearance.Options.UseFont = True
        Me.chkIsUF.Properties.AutoHeight = False
        Me.chkIsUF.Properties.AutoWidth = True
        Me.chkIsUF.Properties.Caption = "Tham gia CĐ"
        Me.chkIsUF.Size = New System.Drawing.Size(92, 20)
        Me.chkIsUF.TabIndex = 43
        Me.chkIsUF.Value = 0
        '
        'chkIsJL
        '
        Me.chkIsJL.EnterMoveNextControl = True
        Me.chkIsJL.IsCanEdit = True
        Me.chkIsJL.Location = New System.Drawing.Point(685, 102)
        Me.chkIsJL.Name = "chkIsJL"
        Me.chkIsJL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsJL.Properties.Appearance.Options.UseFont = True
        Me.chkIsJL.Properties.AutoHeight = False
        Me.chkIsJL.Properties.AutoWidth = True
        Me.chkIsJL.Properties.Caption = "Tham gia BHTN"
        Me.chkIsJL.Size = New System.Drawing.Size(108, 20)
        Me.chkIsJL.TabIndex = 42
        Me.chkIsJL.Value = 0
        '
        'chkIsHI
        '
        Me.chkIsHI.EnterMoveNextControl = True
        Me.chkIsHI.IsCanEdit = True
        Me.chkIsHI.Location = New System.Drawing.Point(685, 79)
        Me.chkIsHI.Name = "chkIsHI"
        Me.chkIsHI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsHI.Properties.Appearance.Options.UseFont = True
        Me.chkIsHI.Properties.AutoHeight = False
        Me.chkIsHI.Properties.AutoWidth = True
        Me.chkIsHI.Properties.Caption = "Tham gia BHYT"
        Me.chkIsHI.Size = New System.Drawing.Size(108, 20)
        Me.chkIsHI.TabIndex = 41
        Me.chkIsHI.Value = 0
        '
        'chkIsSI
        '
        Me.chkIsSI.EnterMoveNextControl = True
        Me.chkIsSI.IsCanEdit = True
        Me.chkIsSI.Location = New System.Drawing.Point(685, 56)
        Me.chkIsSI.Name = "chkIsSI"
        Me.chkIsSI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSI.Properties.Appearance.Options.UseFont = True
        Me.chkIsSI.Properties.AutoHeight = False
        Me.chkIsSI.Properties.AutoWidth = True
        Me.chkIsSI.Properties.Caption = "Tham gia BHXH"
        Me.chkIsSI.Size = New System.Drawing.Size(107, 20)
        Me.chkIsSI.TabIndex = 40
        Me.chkIsSI.Value = 0
        '
        'chkIsPIT
        '
        Me.chkIsPIT.EnterMoveNextControl = True
        Me.chkIsPIT.IsCanEdit = True
        Me.chkIsPIT.Location = New System.Drawing.Point(685, 33)
        Me.chkIsPIT.Name = "chkIsPIT"
        Me.chkIsPIT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPIT.Properties.Appearance.Options.UseFont = True
        Me.chkIsPIT.Properties.AutoHeight = False
        Me.chkIsPIT.Properties.AutoWidth = True
        Me.chkIsPIT.Properties.Caption = "Tính thuế TNCN"
        Me.chkIsPIT.Size = New System.Drawing.Size(112, 20)
        Me.chkIsPIT.TabIndex = 39
        Me.chkIsPIT.Value = 0
        '
        'nudSalaryBonus
        '
        Me.nudSalaryBonus.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryBonus.EnterMoveNextControl = True
        Me.nudSalaryBonus.FormatString = "N0"
        Me.nudSalaryBonus.IsCanEdit = True
        Me.nudSalaryBonus.Location = New System.Drawing.Point(188, 102)
        Me.nudSalaryBonus.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalaryBonus.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryBonus.Name = "nudSalaryBonus"
        Me.nudSalaryBonus.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalaryBonus.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalaryBonus.Properties.Appearance.Options.UseFont = True
        Me.nudSalaryBonus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSalaryBonus.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalaryBonus.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryBonus.Properties.EditFormat.FormatString = "N0"
        Me.nudSalaryBonus.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryBonus.Properties.ShowCloseButton = True
        Me.nudSalaryBonus.Size = New System.Drawing.Size(90, 20)
        Me.nudSalaryBonus.TabIndex = 11
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(147, 14)
        Me.LabelControl10.TabIndex = 10
        Me.LabelControl10.Text = "Mức lương đánh giá (BSC):"
        '
        'nudSalaryBasic
        '
        Me.nudSalaryBasic.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryBasic.EnterMoveNextControl = True
        Me.nudSalaryBasic.FormatString = "N0"
        Me.nudSalaryBasic.IsCanEdit = True
        Me.nudSalaryBasic.Location = New System.Drawing.Point(188, 79)
        Me.nudSalaryBasic.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalaryBasic.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryBasic.Name = "nudSalaryBasic"
        Me.nudSalaryBasic.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalaryBasic.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalaryBasic.Properties.Appearance.Options.UseFont = True
        Me.nudSalaryBasic.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSalaryBasic.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalaryBasic.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryBasic.Properties.EditFormat.FormatString = "N0"
        Me.nudSalaryBasic.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryBasic.Properties.ShowCloseButton = True
        Me.nudSalaryBasic.Size = New System.Drawing.Size(90, 20)
        Me.nudSalaryBasic.TabIndex = 9
        '
        'nudSalaryInsur
        '
        Me.nudSalaryInsur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryInsur.EnterMoveNextControl = True
        Me.nudSalaryInsur.FormatString = "N0"
        Me.nudSalaryInsur.IsCanEdit = True
        Me.nudSalaryInsur.Location = New System.Drawing.Point(188, 56)
        Me.nudSalaryInsur.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalaryInsur.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalaryInsur.Name = "nudSalaryInsur"
        Me.nudSalaryInsur.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalaryInsur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalaryInsur.Properties.Appearance.Options.UseFont = True
        Me.nudSalaryInsur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSalaryInsur.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalaryInsur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryInsur.Properties.EditFormat.FormatString = "N0"
        Me.nudSalaryInsur.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalaryInsur.Properties.ShowCloseButton = True
        Me.nudSalaryInsur.Size = New System.Drawing.Size(90, 20)
        Me.nudSalaryInsur.TabIndex = 7
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl11.TabIndex = 8
        Me.LabelControl11.Text = "Mức lương thời gian:"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(141, 14)
        Me.LabelControl12.TabIndex = 6
        Me.LabelControl12.Text = "Mức lương tính bảo hiểm:"
        '
        'nudiHourStd
        '
        Me.nudiHourStd.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiHourStd.EnterMoveNextControl = True
        Me.nudiHourStd.FormatString = "N2"
        Me.nudiHourStd.IsCanEdit = True
        Me.nudiHourStd.Location = New System.Drawing.Point(592, 148)
        Me.nudiHourStd.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudiHourStd.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiHourStd.Name = "nudiHourStd"
        Me.nudiHourStd.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiHourStd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiHourStd.Properties.Appearance.Options.UseFont = True
        Me.nudiHourStd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiHourStd.Properties.DisplayFormat.FormatString = "N2"
        Me.nudiHourStd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiHourStd.Properties.EditFormat.FormatString = "N2"
        Me.nudiHourStd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiHourStd.Properties.ShowCloseButton = True
        Me.nudiHourStd.Size = New System.Drawing.Size(80, 20)
        Me.nudiHourStd.TabIndex = 37
        Me.nudiHourStd.ToolTip = "Giờ làm việc/Công." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nhập = 0, nếu theo giờ công theo mã ca."
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(482, 151)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(89, 14)
        Me.LabelControl9.TabIndex = 36
        Me.LabelControl9.Text = "Giờ công chuẩn:"
        '
        'nudiDayStd
        '
        Me.nudiDayStd.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDayStd.EnterMoveNextControl = True
        Me.nudiDayStd.FormatString = "N2"
        Me.nudiDayStd.IsCanEdit = True
        Me.nudiDayStd.Location = New System.Drawing.Point(592, 125)
        Me.nudiDayStd.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudiDayStd.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDayStd.Name = "nudiDayStd"
        Me.nudiDayStd.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDayStd.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiDayStd.Properties.Appearance.Options.UseFont = True
        Me.nudiDayStd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiDayStd.Properties.DisplayFormat.FormatString = "N2"
        Me.nudiDayStd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDayStd.Properties.EditFormat.FormatString = "N2"
        Me.nudiDayStd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDayStd.Properties.ShowCloseButton = True
        Me.nudiDayStd.Size = New System.Drawing.Size(80, 20)
        Me.nudiDayStd.TabIndex = 35
        Me.nudiDayStd.ToolTip = "Số ngày công ứng với mức lương (>0 cố định)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nhập = 0, nếu lấy theo công chuẩn hàng tháng."
        '
        'nudiDueDay
        '
        Me.nudiDueDay.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDueDay.EnterMoveNextControl = True
        Me.nudiDueDay.FormatString = "N1"
        Me.nudiDueDay.IsCanEdit = True
        Me.nudiDueDay.Location = New System.Drawing.Point(592, 102)
        Me.nudiDueDay.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiDueDay.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDueDay.Name = "nudiDueDay"
        Me.nudiDueDay.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDueDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiDueDay.Properties.Appearance.Options.UseFont = True
        Me.nudiDueDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiDueDay.Properties.DisplayFormat.FormatString = "N1"
        Me.nudiDueDay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDueDay.Properties.EditFormat.FormatString = "N1"
        Me.nudiDueDay.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDueDay.Properties.ShowCloseButton = True
        Me.nudiDueDay.Size = New System.Drawing.Size(80, 20)
        Me.nudiDueDay.TabIndex = 33
        Me.nudiDueDay.ToolTip = "Số ngày hẹn tăng lương, kể từ Từ ngày"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(482, 128)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(99, 14)
        Me.LabelControl8.TabIndex = 34
        Me.LabelControl8.Text = "Ngày công chuẩn:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(482, 105)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(89, 14)
        Me.LabelControl7.TabIndex = 32
        Me.LabelControl7.Text = "Hạn tăng lương:"
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.Enabled = False
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(572, 79)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 31
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(482, 82)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl4.TabIndex = 30
        Me.LabelControl4.Text = "Đến ngày:"
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = True
        Me.cldDate1.Location = New System.Drawing.Point(572, 56)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 29
        Me.cldDate1.ToolTip = "Ngày bắt đầu tính lương theo quyết định lương mới"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(482, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl2.TabIndex = 28
        Me.LabelControl2.Text = "Từ ngày:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.Enabled = False
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(82, 148)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.MaxLength = 250
        Me.txtRemark.Size = New System.Drawing.Size(196, 20)
        Me.txtRemark.TabIndex = 23
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 151)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl6.TabIndex = 22
        Me.LabelControl6.Text = "Ghi chú:"
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = Nothing
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(572, 33)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDocumentDate.Properties.Appearance.Options.UseFont = True
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDocumentDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDocumentDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDocumentDate.TabIndex = 27
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(482, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl5.TabIndex = 26
        Me.LabelControl5.Text = "Ngày ký duyệt:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Loại lương:"
        '
        'cmbSalaryID
        '
        Me.cmbSalaryID.ComboID = Nothing
        Me.cmbSalaryID.DataSource = Nothing
        Me.cmbSalaryID.EditValue = ""
        Me.cmbSalaryID.EnterMoveNextControl = True
        Me.cmbSalaryID.IsCanEdit = True
        Me.cmbSalaryID.IsMenuHide = False
        Me.cmbSalaryID.Location = New System.Drawing.Point(82, 33)
        Me.cmbSalaryID.MenuID = ""
        Me.cmbSalaryID.Name = "cmbSalaryID"
        Me.cmbSalaryID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSalaryID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSalaryID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSalaryID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbSalaryID.Properties.MaxLength = 5
        Me.cmbSalaryID.Properties.NullText = ""
        Me.cmbSalaryID.Size = New System.Drawing.Size(100, 20)
        Me.cmbSalaryID.TabIndex = 4
        '
        'txtSalaryName
        '
        Me.txtSalaryName.EditValue = ""
        Me.txtSalaryName.Enabled = False
        Me.txtSalaryName.EnterMoveNextControl = True
        Me.txtSalaryName.IsASCII = False
        Me.txtSalaryName.IsCanEdit = False
        Me.txtSalaryName.Location = New System.Drawing.Point(188, 33)
        Me.txtSalaryName.Name = "txtSalaryName"
        Me.txtSalaryName.Properties.MaxLength = 200
        Me.txtSalaryName.Size = New System.Drawing.Size(284, 20)
        Me.txtSalaryName.TabIndex = 5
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
        Me.txtEmpName.Size = New System.Drawing.Size(284, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.Enabled = False
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = False
        Me.txtDocumentID.IsCanEdit = True
        Me.txtDocumentID.Location = New System.Drawing.Point(572, 10)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.MaxLength = 250
        Me.txtDocumentID.Size = New System.Drawing.Size(100, 20)
        Me.txtDocumentID.TabIndex = 25
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(482, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl3.TabIndex = 24
        Me.LabelControl3.Text = "Quyết định số:"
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
        Me.txtEmpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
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
        'HR_frmEmpSalary
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpSalary"
        Me.Text = "Thiết lập lương"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAdvanceBonus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAdvanceAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAbcRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSkillRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPITID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDayOff.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsTrial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsUF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsJL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsHI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPIT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalaryBonus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalaryBasic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalaryInsur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiHourStd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDayStd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDueDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSalaryID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalaryName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbSalaryID As Welvotro.Libs.JS_Combo
    Friend WithEvents txtSalaryName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiDayStd As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudiDueDay As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiHourStd As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSalaryBonus As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSalaryInsur As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsTrial As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsUF As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsJL As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsHI As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsSI As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsPIT As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudSalaryBasic As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudiDayOff As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPITID As Welvotro.Libs.JS_Combo
    Friend WithEvents nudAbcRate As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSkillRate As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudAdvanceAmt As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudAdvanceBonus As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnHRA As Welvotro.Libs.JS_Button
End Class
