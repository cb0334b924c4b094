<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpFamily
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpFamily))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtRelativeID = New Welvotro.Libs.JS_TextBox()
        Me.JS_GroupControl3 = New Welvotro.Libs.JS_GroupControl()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID1 = New Welvotro.Libs.JS_Combo()
        Me.chkIsPIT = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID2 = New Welvotro.Libs.JS_Combo()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.txtBirthFile = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtBirthNo = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbWardsID = New Welvotro.Libs.JS_Combo()
        Me.txtTel = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.txtRelative = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.txtAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.txtOccupation = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.txtTaxNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtIDCard = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtRemark2 = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cldBirthDay = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtFullName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtRelativeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPIT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.txtBirthFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBirthNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbWardsID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRelative.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIDCard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldBirthDay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldBirthDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFullName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_GroupControl1.Size = New System.Drawing.Size(978, 555)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "THÔNG TIN GIA ĐÌNH"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 267)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(974, 286)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 229)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(974, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtRelativeID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtTel)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl1.Controls.Add(Me.txtRelative)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.txtAddr)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.txtOccupation)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.txtTaxNo)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtIDCard)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.cldBirthDay)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtFullName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(974, 205)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtRelativeID
        '
        Me.txtRelativeID.EditValue = ""
        Me.txtRelativeID.Enabled = False
        Me.txtRelativeID.EnterMoveNextControl = True
        Me.txtRelativeID.IsASCII = True
        Me.txtRelativeID.IsCanEdit = True
        Me.txtRelativeID.Location = New System.Drawing.Point(95, 79)
        Me.txtRelativeID.Name = "txtRelativeID"
        Me.txtRelativeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRelativeID.Properties.MaxLength = 2
        Me.txtRelativeID.Size = New System.Drawing.Size(50, 20)
        Me.txtRelativeID.TabIndex = 32
        Me.txtRelativeID.ToolTip = "Mã mối quan hệ:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "01: Con" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "02: Vợ/Chồng" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "03: Cha/mẹ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "04: Khác"
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl11)
        Me.JS_GroupControl3.Controls.Add(Me.cmbPeriodID1)
        Me.JS_GroupControl3.Controls.Add(Me.chkIsPIT)
        Me.JS_GroupControl3.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl3.Controls.Add(Me.cmbPeriodID2)
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(693, 33)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(222, 158)
        Me.JS_GroupControl3.TabIndex = 31
        Me.JS_GroupControl3.Text = "Thông tin giảm trừ gia cảnh"
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(16, 56)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl11.TabIndex = 26
        Me.LabelControl11.Text = "Từ kỳ:"
        '
        'cmbPeriodID1
        '
        Me.cmbPeriodID1.ComboID = Nothing
        Me.cmbPeriodID1.DataSource = Nothing
        Me.cmbPeriodID1.EditValue = ""
        Me.cmbPeriodID1.EnterMoveNextControl = True
        Me.cmbPeriodID1.IsCanEdit = True
        Me.cmbPeriodID1.IsMenuHide = False
        Me.cmbPeriodID1.Location = New System.Drawing.Point(91, 53)
        Me.cmbPeriodID1.MenuID = ""
        Me.cmbPeriodID1.Name = "cmbPeriodID1"
        Me.cmbPeriodID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID1.Properties.MaxLength = 5
        Me.cmbPeriodID1.Properties.NullText = ""
        Me.cmbPeriodID1.Size = New System.Drawing.Size(115, 20)
        Me.cmbPeriodID1.TabIndex = 27
        '
        'chkIsPIT
        '
        Me.chkIsPIT.EnterMoveNextControl = True
        Me.chkIsPIT.IsCanEdit = True
        Me.chkIsPIT.Location = New System.Drawing.Point(16, 30)
        Me.chkIsPIT.Name = "chkIsPIT"
        Me.chkIsPIT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPIT.Properties.Appearance.Options.UseFont = True
        Me.chkIsPIT.Properties.AutoHeight = False
        Me.chkIsPIT.Properties.AutoWidth = True
        Me.chkIsPIT.Properties.Caption = "Giảm trừ gia cảnh"
        Me.chkIsPIT.Size = New System.Drawing.Size(119, 20)
        Me.chkIsPIT.TabIndex = 25
        Me.chkIsPIT.Value = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 79)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl1.TabIndex = 28
        Me.LabelControl1.Text = "Đến kỳ:"
        '
        'cmbPeriodID2
        '
        Me.cmbPeriodID2.ComboID = Nothing
        Me.cmbPeriodID2.DataSource = Nothing
        Me.cmbPeriodID2.EditValue = ""
        Me.cmbPeriodID2.EnterMoveNextControl = True
        Me.cmbPeriodID2.IsCanEdit = True
        Me.cmbPeriodID2.IsMenuHide = False
        Me.cmbPeriodID2.Location = New System.Drawing.Point(91, 76)
        Me.cmbPeriodID2.MenuID = ""
        Me.cmbPeriodID2.Name = "cmbPeriodID2"
        Me.cmbPeriodID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID2.Properties.MaxLength = 5
        Me.cmbPeriodID2.Properties.NullText = ""
        Me.cmbPeriodID2.Size = New System.Drawing.Size(115, 20)
        Me.cmbPeriodID2.TabIndex = 29
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.txtBirthFile)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl2.Controls.Add(Me.txtBirthNo)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl2.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl2.Controls.Add(Me.cmbWardsID)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(447, 33)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(234, 158)
        Me.JS_GroupControl2.TabIndex = 30
        Me.JS_GroupControl2.Text = "Thông tin giấy khai sinh (con)"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'txtBirthFile
        '
        Me.txtBirthFile.EditValue = ""
        Me.txtBirthFile.Enabled = False
        Me.txtBirthFile.EnterMoveNextControl = True
        Me.txtBirthFile.IsASCII = False
        Me.txtBirthFile.IsCanEdit = True
        Me.txtBirthFile.Location = New System.Drawing.Point(92, 53)
        Me.txtBirthFile.Name = "txtBirthFile"
        Me.txtBirthFile.Properties.MaxLength = 250
        Me.txtBirthFile.Size = New System.Drawing.Size(129, 20)
        Me.txtBirthFile.TabIndex = 28
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(10, 56)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label3.TabIndex = 27
        Me.JS_Label3.Text = "Quyển số:"
        '
        'txtBirthNo
        '
        Me.txtBirthNo.EditValue = ""
        Me.txtBirthNo.Enabled = False
        Me.txtBirthNo.EnterMoveNextControl = True
        Me.txtBirthNo.IsASCII = False
        Me.txtBirthNo.IsCanEdit = True
        Me.txtBirthNo.Location = New System.Drawing.Point(92, 30)
        Me.txtBirthNo.Name = "txtBirthNo"
        Me.txtBirthNo.Properties.MaxLength = 250
        Me.txtBirthNo.Size = New System.Drawing.Size(129, 20)
        Me.txtBirthNo.TabIndex = 26
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(10, 33)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label2.TabIndex = 25
        Me.JS_Label2.Text = "Mã số giấy KS:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(10, 79)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 13
        Me.JS_Label1.Text = "Mã địa chỉ:"
        '
        'cmbWardsID
        '
        Me.cmbWardsID.ComboID = Nothing
        Me.cmbWardsID.DataSource = Nothing
        Me.cmbWardsID.EditValue = ""
        Me.cmbWardsID.EnterMoveNextControl = True
        Me.cmbWardsID.IsCanEdit = True
        Me.cmbWardsID.IsMenuHide = False
        Me.cmbWardsID.Location = New System.Drawing.Point(92, 76)
        Me.cmbWardsID.MenuID = ""
        Me.cmbWardsID.Name = "cmbWardsID"
        Me.cmbWardsID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbWardsID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbWardsID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbWardsID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbWardsID.Properties.MaxLength = 5
        Me.cmbWardsID.Properties.NullText = ""
        Me.cmbWardsID.Size = New System.Drawing.Size(129, 20)
        Me.cmbWardsID.TabIndex = 14
        '
        'txtTel
        '
        Me.txtTel.EditValue = ""
        Me.txtTel.Enabled = False
        Me.txtTel.EnterMoveNextControl = True
        Me.txtTel.IsASCII = False
        Me.txtTel.IsCanEdit = True
        Me.txtTel.Location = New System.Drawing.Point(337, 79)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Properties.MaxLength = 250
        Me.txtTel.Size = New System.Drawing.Size(100, 20)
        Me.txtTel.TabIndex = 24
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(277, 82)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl10.TabIndex = 23
        Me.LabelControl10.Text = "Điện thoại:"
        '
        'txtRelative
        '
        Me.txtRelative.EditValue = ""
        Me.txtRelative.Enabled = False
        Me.txtRelative.EnterMoveNextControl = True
        Me.txtRelative.IsASCII = False
        Me.txtRelative.IsCanEdit = True
        Me.txtRelative.Location = New System.Drawing.Point(151, 79)
        Me.txtRelative.Name = "txtRelative"
        Me.txtRelative.Properties.MaxLength = 250
        Me.txtRelative.Size = New System.Drawing.Size(120, 20)
        Me.txtRelative.TabIndex = 22
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl7.TabIndex = 21
        Me.LabelControl7.Text = "Mối quan hệ:"
        '
        'txtAddr
        '
        Me.txtAddr.EditValue = ""
        Me.txtAddr.Enabled = False
        Me.txtAddr.EnterMoveNextControl = True
        Me.txtAddr.IsASCII = False
        Me.txtAddr.IsCanEdit = True
        Me.txtAddr.Location = New System.Drawing.Point(81, 125)
        Me.txtAddr.Name = "txtAddr"
        Me.txtAddr.Properties.MaxLength = 250
        Me.txtAddr.Size = New System.Drawing.Size(356, 20)
        Me.txtAddr.TabIndex = 16
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(15, 128)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl9.TabIndex = 15
        Me.LabelControl9.Text = "Địa chỉ:"
        '
        'txtOccupation
        '
        Me.txtOccupation.EditValue = ""
        Me.txtOccupation.Enabled = False
        Me.txtOccupation.EnterMoveNextControl = True
        Me.txtOccupation.IsASCII = False
        Me.txtOccupation.IsCanEdit = True
        Me.txtOccupation.Location = New System.Drawing.Point(95, 102)
        Me.txtOccupation.Name = "txtOccupation"
        Me.txtOccupation.Properties.MaxLength = 250
        Me.txtOccupation.Size = New System.Drawing.Size(342, 20)
        Me.txtOccupation.TabIndex = 12
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl8.TabIndex = 11
        Me.LabelControl8.Text = "Nghề nghiệp:"
        '
        'txtTaxNo
        '
        Me.txtTaxNo.EditValue = ""
        Me.txtTaxNo.Enabled = False
        Me.txtTaxNo.EnterMoveNextControl = True
        Me.txtTaxNo.IsASCII = False
        Me.txtTaxNo.IsCanEdit = True
        Me.txtTaxNo.Location = New System.Drawing.Point(337, 56)
        Me.txtTaxNo.Name = "txtTaxNo"
        Me.txtTaxNo.Properties.MaxLength = 250
        Me.txtTaxNo.Size = New System.Drawing.Size(100, 20)
        Me.txtTaxNo.TabIndex = 10
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(277, 59)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Mã số thuế:"
        '
        'txtIDCard
        '
        Me.txtIDCard.EditValue = ""
        Me.txtIDCard.Enabled = False
        Me.txtIDCard.EnterMoveNextControl = True
        Me.txtIDCard.IsASCII = False
        Me.txtIDCard.IsCanEdit = True
        Me.txtIDCard.Location = New System.Drawing.Point(81, 56)
        Me.txtIDCard.Name = "txtIDCard"
        Me.txtIDCard.Properties.MaxLength = 250
        Me.txtIDCard.Size = New System.Drawing.Size(190, 20)
        Me.txtIDCard.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Số CMND:"
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.Enabled = False
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsASCII = False
        Me.txtRemark2.IsCanEdit = True
        Me.txtRemark2.Location = New System.Drawing.Point(81, 171)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.MaxLength = 250
        Me.txtRemark2.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark2.TabIndex = 19
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.Enabled = False
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsASCII = False
        Me.txtRemark1.IsCanEdit = True
        Me.txtRemark1.Location = New System.Drawing.Point(81, 148)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.MaxLength = 250
        Me.txtRemark1.Size = New System.Drawing.Size(356, 20)
        Me.txtRemark1.TabIndex = 18
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 151)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl6.TabIndex = 17
        Me.LabelControl6.Text = "Ghi chú:"
        '
        'cldBirthDay
        '
        Me.cldBirthDay.EditValue = Nothing
        Me.cldBirthDay.EnterMoveNextControl = True
        Me.cldBirthDay.IsCanEdit = True
        Me.cldBirthDay.Location = New System.Drawing.Point(337, 33)
        Me.cldBirthDay.Name = "cldBirthDay"
        Me.cldBirthDay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldBirthDay.Properties.Appearance.Options.UseFont = True
        Me.cldBirthDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldBirthDay.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldBirthDay.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldBirthDay.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldBirthDay.Size = New System.Drawing.Size(100, 20)
        Me.cldBirthDay.TabIndex = 6
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(277, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl5.TabIndex = 5
        Me.LabelControl5.Text = "Ngày sinh:"
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.Enabled = False
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = False
        Me.txtEmpName.Location = New System.Drawing.Point(187, 10)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(250, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtFullName
        '
        Me.txtFullName.EditValue = ""
        Me.txtFullName.Enabled = False
        Me.txtFullName.EnterMoveNextControl = True
        Me.txtFullName.IsASCII = False
        Me.txtFullName.IsCanEdit = True
        Me.txtFullName.Location = New System.Drawing.Point(81, 33)
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Properties.MaxLength = 250
        Me.txtFullName.Size = New System.Drawing.Size(190, 20)
        Me.txtFullName.TabIndex = 4
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl3.TabIndex = 3
        Me.LabelControl3.Text = "Họ và tên:"
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.Enabled = False
        Me.txtEmpID.EnterMoveNextControl = True
        Me.txtEmpID.IsASCII = False
        Me.txtEmpID.IsCanEdit = False
        Me.txtEmpID.Location = New System.Drawing.Point(81, 10)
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
        'HR_frmEmpFamily
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpFamily"
        Me.Text = "Thông tin gia đình"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtRelativeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl3.ResumeLayout(False)
        Me.JS_GroupControl3.PerformLayout()
        CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPIT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.txtBirthFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBirthNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbWardsID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRelative.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIDCard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldBirthDay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldBirthDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFullName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtFullName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtEmpName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodID2 As Welvotro.Libs.JS_Combo
    Friend WithEvents txtRemark2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cldBirthDay As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents chkIsPIT As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtTel As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAddr As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents txtOccupation As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents txtTaxNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtIDCard As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRelative As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbWardsID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_GroupControl3 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_GroupControl2 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents txtBirthFile As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBirthNo As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRelativeID As Welvotro.Libs.JS_TextBox
End Class
