<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpPunish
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpPunish))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.cmbAllowanceID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.nudPunishAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtRemark2 = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cldPunishDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtPunishNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbAllowanceID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPunishAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPunishDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPunishDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPunishNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Text = "KỶ LUẬT"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 173)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(714, 380)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 135)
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
        Me.JS_PanelControl1.Controls.Add(Me.cmbAllowanceID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.nudPunishAmt)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.cldPunishDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtPunishNo)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(714, 111)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cmbAllowanceID
        '
        Me.cmbAllowanceID.ComboID = Nothing
        Me.cmbAllowanceID.DataSource = Nothing
        Me.cmbAllowanceID.EditValue = ""
        Me.cmbAllowanceID.EnterMoveNextControl = True
        Me.cmbAllowanceID.IsCanEdit = True
        Me.cmbAllowanceID.IsMenuHide = False
        Me.cmbAllowanceID.Location = New System.Drawing.Point(598, 79)
        Me.cmbAllowanceID.MenuID = ""
        Me.cmbAllowanceID.Name = "cmbAllowanceID"
        Me.cmbAllowanceID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbAllowanceID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbAllowanceID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbAllowanceID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbAllowanceID.Properties.MaxLength = 5
        Me.cmbAllowanceID.Properties.NullText = ""
        Me.cmbAllowanceID.Size = New System.Drawing.Size(100, 20)
        Me.cmbAllowanceID.TabIndex = 14
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(514, 82)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 13
        Me.JS_Label1.Text = "Mã biệt lệ:"
        '
        'nudPunishAmt
        '
        Me.nudPunishAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPunishAmt.EnterMoveNextControl = True
        Me.nudPunishAmt.FormatString = "N0"
        Me.nudPunishAmt.IsCanEdit = True
        Me.nudPunishAmt.Location = New System.Drawing.Point(598, 56)
        Me.nudPunishAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudPunishAmt.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPunishAmt.Name = "nudPunishAmt"
        Me.nudPunishAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudPunishAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPunishAmt.Properties.Appearance.Options.UseFont = True
        Me.nudPunishAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudPunishAmt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudPunishAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPunishAmt.Properties.EditFormat.FormatString = "N0"
        Me.nudPunishAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudPunishAmt.Properties.ShowCloseButton = True
        Me.nudPunishAmt.Size = New System.Drawing.Size(100, 20)
        Me.nudPunishAmt.TabIndex = 12
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(514, 59)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "Số tiền phạt:"
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.Enabled = False
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsASCII = False
        Me.txtRemark2.IsCanEdit = True
        Me.txtRemark2.Location = New System.Drawing.Point(82, 56)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.MaxLength = 250
        Me.txtRemark2.Size = New System.Drawing.Size(422, 20)
        Me.txtRemark2.TabIndex = 6
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.Enabled = False
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsASCII = False
        Me.txtRemark1.IsCanEdit = True
        Me.txtRemark1.Location = New System.Drawing.Point(82, 33)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.MaxLength = 250
        Me.txtRemark1.Size = New System.Drawing.Size(422, 20)
        Me.txtRemark1.TabIndex = 4
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl6.TabIndex = 3
        Me.LabelControl6.Text = "Nội dung:"
        '
        'cldPunishDate
        '
        Me.cldPunishDate.EditValue = Nothing
        Me.cldPunishDate.EnterMoveNextControl = True
        Me.cldPunishDate.IsCanEdit = True
        Me.cldPunishDate.Location = New System.Drawing.Point(598, 33)
        Me.cldPunishDate.Name = "cldPunishDate"
        Me.cldPunishDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldPunishDate.Properties.Appearance.Options.UseFont = True
        Me.cldPunishDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPunishDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPunishDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldPunishDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldPunishDate.Size = New System.Drawing.Size(100, 20)
        Me.cldPunishDate.TabIndex = 10
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(514, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Ngày kỷ luật:"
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
        Me.txtEmpName.Size = New System.Drawing.Size(266, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtPunishNo
        '
        Me.txtPunishNo.EditValue = ""
        Me.txtPunishNo.Enabled = False
        Me.txtPunishNo.EnterMoveNextControl = True
        Me.txtPunishNo.IsASCII = False
        Me.txtPunishNo.IsCanEdit = True
        Me.txtPunishNo.Location = New System.Drawing.Point(598, 10)
        Me.txtPunishNo.Name = "txtPunishNo"
        Me.txtPunishNo.Properties.MaxLength = 250
        Me.txtPunishNo.Size = New System.Drawing.Size(100, 20)
        Me.txtPunishNo.TabIndex = 8
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(514, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl3.TabIndex = 7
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
        'HR_frmEmpPunish
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpPunish"
        Me.Text = "Kỷ luật"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cmbAllowanceID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPunishAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPunishDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPunishDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPunishNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtPunishNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cldPunishDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents nudPunishAmt As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbAllowanceID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
