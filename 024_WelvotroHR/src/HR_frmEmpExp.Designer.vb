<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpExp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpExp))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtDuty = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.txtCompany = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtTitle = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.nudSalary = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtReason = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtDuty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSalary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReason.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Size = New System.Drawing.Size(718, 555)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "KINH NGHIỆM LÀM VIỆC"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 195)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(714, 358)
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 157)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(714, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtDuty)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.txtCompany)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtTitle)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtAddr)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.nudSalary)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtReason)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(714, 133)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtDuty
        '
        Me.txtDuty.EditValue = ""
        Me.txtDuty.Enabled = False
        Me.txtDuty.EnterMoveNextControl = True
        Me.txtDuty.IsASCII = False
        Me.txtDuty.IsCanEdit = True
        Me.txtDuty.Location = New System.Drawing.Point(332, 79)
        Me.txtDuty.Name = "txtDuty"
        Me.txtDuty.Properties.MaxLength = 250
        Me.txtDuty.Size = New System.Drawing.Size(285, 20)
        Me.txtDuty.TabIndex = 10
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(238, 82)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl8.TabIndex = 9
        Me.LabelControl8.Text = "Nhiệm vụ chính:"
        '
        'txtCompany
        '
        Me.txtCompany.EditValue = ""
        Me.txtCompany.Enabled = False
        Me.txtCompany.EnterMoveNextControl = True
        Me.txtCompany.IsASCII = False
        Me.txtCompany.IsCanEdit = True
        Me.txtCompany.Location = New System.Drawing.Point(82, 33)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Properties.MaxLength = 250
        Me.txtCompany.Size = New System.Drawing.Size(361, 20)
        Me.txtCompany.TabIndex = 4
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl7.TabIndex = 3
        Me.LabelControl7.Text = "Công ty:"
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = Nothing
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = True
        Me.cldDate2.Location = New System.Drawing.Point(517, 33)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 16
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(449, 36)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "Đến ngày:"
        '
        'txtTitle
        '
        Me.txtTitle.EditValue = ""
        Me.txtTitle.Enabled = False
        Me.txtTitle.EnterMoveNextControl = True
        Me.txtTitle.IsASCII = False
        Me.txtTitle.IsCanEdit = True
        Me.txtTitle.Location = New System.Drawing.Point(82, 79)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Properties.MaxLength = 250
        Me.txtTitle.Size = New System.Drawing.Size(150, 20)
        Me.txtTitle.TabIndex = 8
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Chức vụ:"
        '
        'txtAddr
        '
        Me.txtAddr.EditValue = ""
        Me.txtAddr.Enabled = False
        Me.txtAddr.EnterMoveNextControl = True
        Me.txtAddr.IsASCII = False
        Me.txtAddr.IsCanEdit = True
        Me.txtAddr.Location = New System.Drawing.Point(82, 56)
        Me.txtAddr.Name = "txtAddr"
        Me.txtAddr.Properties.MaxLength = 250
        Me.txtAddr.Size = New System.Drawing.Size(361, 20)
        Me.txtAddr.TabIndex = 6
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Địa chỉ:"
        '
        'nudSalary
        '
        Me.nudSalary.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalary.EnterMoveNextControl = True
        Me.nudSalary.FormatString = "N0"
        Me.nudSalary.IsCanEdit = True
        Me.nudSalary.Location = New System.Drawing.Point(517, 56)
        Me.nudSalary.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSalary.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudSalary.Name = "nudSalary"
        Me.nudSalary.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudSalary.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSalary.Properties.Appearance.Options.UseFont = True
        Me.nudSalary.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudSalary.Properties.DisplayFormat.FormatString = "N0"
        Me.nudSalary.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalary.Properties.EditFormat.FormatString = "N0"
        Me.nudSalary.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudSalary.Properties.ShowCloseButton = True
        Me.nudSalary.Size = New System.Drawing.Size(100, 20)
        Me.nudSalary.TabIndex = 18
        Me.nudSalary.ToolTip = "Phụ cấp nhà trọ (nếu có)"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(449, 59)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Mức lương:"
        '
        'txtReason
        '
        Me.txtReason.EditValue = ""
        Me.txtReason.Enabled = False
        Me.txtReason.EnterMoveNextControl = True
        Me.txtReason.IsASCII = False
        Me.txtReason.IsCanEdit = True
        Me.txtReason.Location = New System.Drawing.Point(82, 102)
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Properties.MaxLength = 250
        Me.txtReason.Size = New System.Drawing.Size(535, 20)
        Me.txtReason.TabIndex = 12
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl6.TabIndex = 11
        Me.LabelControl6.Text = "Lý do nghỉ:"
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = Nothing
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = True
        Me.cldDate1.Location = New System.Drawing.Point(517, 10)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 14
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(449, 13)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Từ ngày:"
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.Enabled = False
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = False
        Me.txtEmpName.Location = New System.Drawing.Point(238, 10)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(205, 20)
        Me.txtEmpName.TabIndex = 2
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
        Me.txtEmpID.Size = New System.Drawing.Size(150, 20)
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
        'HR_frmEmpExp
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpExp"
        Me.Text = "Kinh nghiệm làm việc"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSalary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReason.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtEmpID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtReason As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudSalary As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtTitle As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAddr As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtCompany As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDuty As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
End Class
