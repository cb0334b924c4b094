<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CS_frmTransferFlow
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
        Me.grbStep1 = New Welvotro.Libs.JS_GroupControl()
        Me.AP_iData1 = New Welvotro.AP.AP_iData()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.chkIsOnlyAT = New Welvotro.Libs.JS_CheckBox()
        Me.txtDataName = New Welvotro.Libs.JS_TextBox()
        Me.cmbDataID = New Welvotro.Libs.JS_Combo()
        Me.grbERP = New Welvotro.Libs.JS_GroupControl()
        Me.btnERP8 = New Welvotro.Libs.JS_Button()
        Me.btnERP7 = New Welvotro.Libs.JS_Button()
        Me.btnERP6 = New Welvotro.Libs.JS_Button()
        Me.btnERP5 = New Welvotro.Libs.JS_Button()
        Me.btnERP9 = New Welvotro.Libs.JS_Button()
        Me.btnERP1 = New Welvotro.Libs.JS_Button()
        Me.btnERP4 = New Welvotro.Libs.JS_Button()
        Me.btnERP3 = New Welvotro.Libs.JS_Button()
        Me.btnERP2 = New Welvotro.Libs.JS_Button()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.btnDel3 = New Welvotro.Libs.JS_Button()
        Me.btnDel1 = New Welvotro.Libs.JS_Button()
        Me.btnDel2 = New Welvotro.Libs.JS_Button()
        Me.grbHRM = New Welvotro.Libs.JS_GroupControl()
        Me.btnHRM6 = New Welvotro.Libs.JS_Button()
        Me.btnHRM5 = New Welvotro.Libs.JS_Button()
        Me.btnHRM7 = New Welvotro.Libs.JS_Button()
        Me.btnHRM1 = New Welvotro.Libs.JS_Button()
        Me.btnHRM4 = New Welvotro.Libs.JS_Button()
        Me.btnHRM3 = New Welvotro.Libs.JS_Button()
        Me.btnHRM2 = New Welvotro.Libs.JS_Button()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.grbStep1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbStep1.SuspendLayout()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkIsOnlyAT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDataID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbERP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbERP.SuspendLayout()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.grbHRM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbHRM.SuspendLayout()
        Me.SuspendLayout()
        '
        'grbStep1
        '
        Me.grbStep1.Controls.Add(Me.AP_iData1)
        Me.grbStep1.Controls.Add(Me.AP_PeriodDate1)
        Me.grbStep1.Controls.Add(Me.JS_GroupControl1)
        Me.grbStep1.IsCanEdit = False
        Me.grbStep1.Location = New System.Drawing.Point(15, 15)
        Me.grbStep1.Name = "grbStep1"
        Me.grbStep1.Size = New System.Drawing.Size(371, 213)
        Me.grbStep1.TabIndex = 0
        Me.grbStep1.Text = "Khai báo thông số"
        Me.grbStep1.Text1 = Nothing
        Me.grbStep1.Text2 = Nothing
        Me.grbStep1.Value = CType(0, Byte)
        '
        'AP_iData1
        '
        Me.AP_iData1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Appearance.Options.UseFont = True
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(2, 158)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Size = New System.Drawing.Size(367, 54)
        Me.AP_iData1.TabIndex = 2
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(1, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(2, 100)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(367, 58)
        Me.AP_PeriodDate1.TabIndex = 1
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkIsOnlyAT)
        Me.JS_GroupControl1.Controls.Add(Me.txtDataName)
        Me.JS_GroupControl1.Controls.Add(Me.cmbDataID)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(2, 21)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(367, 79)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Dữ liệu nguồn"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkIsOnlyAT
        '
        Me.chkIsOnlyAT.EnterMoveNextControl = True
        Me.chkIsOnlyAT.IsCanEdit = False
        Me.chkIsOnlyAT.Location = New System.Drawing.Point(101, 50)
        Me.chkIsOnlyAT.Name = "chkIsOnlyAT"
        Me.chkIsOnlyAT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsOnlyAT.Properties.Appearance.Options.UseFont = True
        Me.chkIsOnlyAT.Properties.AutoHeight = False
        Me.chkIsOnlyAT.Properties.AutoWidth = True
        Me.chkIsOnlyAT.Properties.Caption = "Chỉ chuyển nghiệp vụ kế toán"
        Me.chkIsOnlyAT.Size = New System.Drawing.Size(186, 20)
        Me.chkIsOnlyAT.TabIndex = 2
        Me.chkIsOnlyAT.Text1 = Nothing
        Me.chkIsOnlyAT.Text2 = Nothing
        Me.chkIsOnlyAT.Value = 0
        '
        'txtDataName
        '
        Me.txtDataName.EditValue = ""
        Me.txtDataName.Enabled = False
        Me.txtDataName.EnterMoveNextControl = True
        Me.txtDataName.IsASCII = False
        Me.txtDataName.IsCanEdit = False
        Me.txtDataName.Location = New System.Drawing.Point(101, 24)
        Me.txtDataName.Name = "txtDataName"
        Me.txtDataName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataName.Properties.Appearance.Options.UseFont = True
        Me.txtDataName.Size = New System.Drawing.Size(250, 20)
        Me.txtDataName.TabIndex = 1
        '
        'cmbDataID
        '
        Me.cmbDataID.ComboID = ""
        Me.cmbDataID.DataSource = Nothing
        Me.cmbDataID.EditValue = ""
        Me.cmbDataID.EnterMoveNextControl = True
        Me.cmbDataID.IsCanEdit = False
        Me.cmbDataID.IsMenuHide = False
        Me.cmbDataID.Location = New System.Drawing.Point(15, 24)
        Me.cmbDataID.MenuID = ""
        Me.cmbDataID.Name = "cmbDataID"
        Me.cmbDataID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDataID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDataID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDataID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDataID.Properties.Appearance.Options.UseFont = True
        Me.cmbDataID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDataID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDataID.Properties.DropDownRows = 10
        Me.cmbDataID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbDataID.Size = New System.Drawing.Size(80, 20)
        Me.cmbDataID.TabIndex = 0
        '
        'grbERP
        '
        Me.grbERP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grbERP.Controls.Add(Me.btnERP8)
        Me.grbERP.Controls.Add(Me.btnERP7)
        Me.grbERP.Controls.Add(Me.btnERP6)
        Me.grbERP.Controls.Add(Me.btnERP5)
        Me.grbERP.Controls.Add(Me.btnERP9)
        Me.grbERP.Controls.Add(Me.btnERP1)
        Me.grbERP.Controls.Add(Me.btnERP4)
        Me.grbERP.Controls.Add(Me.btnERP3)
        Me.grbERP.Controls.Add(Me.btnERP2)
        Me.grbERP.Controls.Add(Me.JS_Label2)
        Me.grbERP.IsCanEdit = False
        Me.grbERP.Location = New System.Drawing.Point(392, 15)
        Me.grbERP.Name = "grbERP"
        Me.grbERP.Size = New System.Drawing.Size(300, 612)
        Me.grbERP.TabIndex = 2
        Me.grbERP.Text = "Trình tự chuyển ERP"
        Me.grbERP.Text1 = Nothing
        Me.grbERP.Text2 = Nothing
        Me.grbERP.Value = CType(0, Byte)
        '
        'btnERP8
        '
        Me.btnERP8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP8.Appearance.Options.UseFont = True
        Me.btnERP8.Appearance.Options.UseTextOptions = True
        Me.btnERP8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP8.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP8.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnERP8.IsCanEdit = False
        Me.btnERP8.Location = New System.Drawing.Point(64, 460)
        Me.btnERP8.MenuStrip = Nothing
        Me.btnERP8.Name = "btnERP8"
        Me.btnERP8.Size = New System.Drawing.Size(180, 23)
        Me.btnERP8.TabIndex = 8
        Me.btnERP8.Text = "8. Cập nhật lại số dư"
        Me.btnERP8.Text1 = Nothing
        Me.btnERP8.Text2 = Nothing
        '
        'btnERP7
        '
        Me.btnERP7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP7.Appearance.Options.UseFont = True
        Me.btnERP7.Appearance.Options.UseTextOptions = True
        Me.btnERP7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP7.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP7.ImageOptions.Image = My.Resources.Resources.forcetesting_16x16
        Me.btnERP7.IsCanEdit = False
        Me.btnERP7.Location = New System.Drawing.Point(64, 400)
        Me.btnERP7.MenuStrip = Nothing
        Me.btnERP7.Name = "btnERP7"
        Me.btnERP7.Size = New System.Drawing.Size(180, 23)
        Me.btnERP7.TabIndex = 7
        Me.btnERP7.Text = "7. Cập nhật lại sổ cái"
        Me.btnERP7.Text1 = Nothing
        Me.btnERP7.Text2 = Nothing
        '
        'btnERP6
        '
        Me.btnERP6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP6.Appearance.Options.UseFont = True
        Me.btnERP6.Appearance.Options.UseTextOptions = True
        Me.btnERP6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP6.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP6.ImageOptions.Image = My.Resources.Resources.expandcollapse_16x16
        Me.btnERP6.IsCanEdit = False
        Me.btnERP6.Location = New System.Drawing.Point(64, 340)
        Me.btnERP6.MenuStrip = Nothing
        Me.btnERP6.Name = "btnERP6"
        Me.btnERP6.Size = New System.Drawing.Size(180, 23)
        Me.btnERP6.TabIndex = 6
        Me.btnERP6.Text = "6. Sửa mã ViewID trùng"
        Me.btnERP6.Text1 = Nothing
        Me.btnERP6.Text2 = Nothing
        '
        'btnERP5
        '
        Me.btnERP5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP5.Appearance.Options.UseFont = True
        Me.btnERP5.Appearance.Options.UseTextOptions = True
        Me.btnERP5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP5.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP5.ImageOptions.Image = My.Resources.Resources.gettingstarted_16x16
        Me.btnERP5.IsCanEdit = False
        Me.btnERP5.Location = New System.Drawing.Point(64, 280)
        Me.btnERP5.MenuStrip = Nothing
        Me.btnERP5.Name = "btnERP5"
        Me.btnERP5.Size = New System.Drawing.Size(180, 23)
        Me.btnERP5.TabIndex = 5
        Me.btnERP5.Text = "5. Đổi lớp dữ liệu 2 -> 1"
        Me.btnERP5.Text1 = Nothing
        Me.btnERP5.Text2 = Nothing
        '
        'btnERP9
        '
        Me.btnERP9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP9.Appearance.Options.UseFont = True
        Me.btnERP9.Appearance.Options.UseTextOptions = True
        Me.btnERP9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP9.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP9.ImageOptions.Image = My.Resources.Resources.bopermission_16x16
        Me.btnERP9.IsCanEdit = False
        Me.btnERP9.Location = New System.Drawing.Point(64, 520)
        Me.btnERP9.MenuStrip = Nothing
        Me.btnERP9.Name = "btnERP9"
        Me.btnERP9.Size = New System.Drawing.Size(180, 23)
        Me.btnERP9.TabIndex = 9
        Me.btnERP9.Text = "9. Đóng Khóa kiểm soát."
        Me.btnERP9.Text1 = Nothing
        Me.btnERP9.Text2 = Nothing
        '
        'btnERP1
        '
        Me.btnERP1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP1.Appearance.Options.UseFont = True
        Me.btnERP1.Appearance.Options.UseTextOptions = True
        Me.btnERP1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP1.ImageOptions.Image = My.Resources.Resources.bouser_16x16
        Me.btnERP1.IsCanEdit = False
        Me.btnERP1.Location = New System.Drawing.Point(64, 40)
        Me.btnERP1.MenuStrip = Nothing
        Me.btnERP1.Name = "btnERP1"
        Me.btnERP1.Size = New System.Drawing.Size(180, 23)
        Me.btnERP1.TabIndex = 1
        Me.btnERP1.Text = "1. Mở Khóa kiểm soát"
        Me.btnERP1.Text1 = Nothing
        Me.btnERP1.Text2 = Nothing
        '
        'btnERP4
        '
        Me.btnERP4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP4.Appearance.Options.UseFont = True
        Me.btnERP4.Appearance.Options.UseTextOptions = True
        Me.btnERP4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP4.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP4.ImageOptions.Image = My.Resources.Resources.addparagraphtotableofcontents_16x16
        Me.btnERP4.IsCanEdit = False
        Me.btnERP4.Location = New System.Drawing.Point(64, 220)
        Me.btnERP4.MenuStrip = Nothing
        Me.btnERP4.Name = "btnERP4"
        Me.btnERP4.Size = New System.Drawing.Size(180, 23)
        Me.btnERP4.TabIndex = 4
        Me.btnERP4.Text = "4. Nghiệp vụ thuần kế toán "
        Me.btnERP4.Text1 = Nothing
        Me.btnERP4.Text2 = Nothing
        '
        'btnERP3
        '
        Me.btnERP3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP3.Appearance.Options.UseFont = True
        Me.btnERP3.Appearance.Options.UseTextOptions = True
        Me.btnERP3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP3.ImageOptions.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnERP3.IsCanEdit = False
        Me.btnERP3.Location = New System.Drawing.Point(64, 160)
        Me.btnERP3.MenuStrip = Nothing
        Me.btnERP3.Name = "btnERP3"
        Me.btnERP3.Size = New System.Drawing.Size(180, 23)
        Me.btnERP3.TabIndex = 3
        Me.btnERP3.Text = "3. Nghiệp vụ trước kế toán "
        Me.btnERP3.Text1 = Nothing
        Me.btnERP3.Text2 = Nothing
        '
        'btnERP2
        '
        Me.btnERP2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnERP2.Appearance.Options.UseFont = True
        Me.btnERP2.Appearance.Options.UseTextOptions = True
        Me.btnERP2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnERP2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnERP2.ImageOptions.Image = My.Resources.Resources.addgroupfooter_16x16
        Me.btnERP2.IsCanEdit = False
        Me.btnERP2.Location = New System.Drawing.Point(64, 100)
        Me.btnERP2.MenuStrip = Nothing
        Me.btnERP2.Name = "btnERP2"
        Me.btnERP2.Size = New System.Drawing.Size(180, 23)
        Me.btnERP2.TabIndex = 2
        Me.btnERP2.Text = "2. Hệ thống danh mục"
        Me.btnERP2.Text1 = Nothing
        Me.btnERP2.Text2 = Nothing
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label2.LineColor = System.Drawing.Color.Red
        Me.JS_Label2.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.JS_Label2.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Vertical
        Me.JS_Label2.LineVisible = True
        Me.JS_Label2.Location = New System.Drawing.Point(144, 58)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.ShowLineShadow = False
        Me.JS_Label2.Size = New System.Drawing.Size(20, 478)
        Me.JS_Label2.TabIndex = 0
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.JS_GroupControl2.Controls.Add(Me.btnDel3)
        Me.JS_GroupControl2.Controls.Add(Me.btnDel1)
        Me.JS_GroupControl2.Controls.Add(Me.btnDel2)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(15, 235)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(371, 392)
        Me.JS_GroupControl2.TabIndex = 1
        Me.JS_GroupControl2.Text = "Xóa dữ liệu chuyển lại"
        Me.JS_GroupControl2.Text1 = Nothing
        Me.JS_GroupControl2.Text2 = Nothing
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'btnDel3
        '
        Me.btnDel3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel3.Appearance.Options.UseFont = True
        Me.btnDel3.Appearance.Options.UseTextOptions = True
        Me.btnDel3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDel3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnDel3.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.btnDel3.IsCanEdit = False
        Me.btnDel3.Location = New System.Drawing.Point(100, 160)
        Me.btnDel3.MenuStrip = Nothing
        Me.btnDel3.Name = "btnDel3"
        Me.btnDel3.Size = New System.Drawing.Size(180, 23)
        Me.btnDel3.TabIndex = 2
        Me.btnDel3.Text = "3. Dữ liệu Công - Lương"
        Me.btnDel3.Text1 = Nothing
        Me.btnDel3.Text2 = Nothing
        '
        'btnDel1
        '
        Me.btnDel1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel1.Appearance.Options.UseFont = True
        Me.btnDel1.Appearance.Options.UseTextOptions = True
        Me.btnDel1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDel1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnDel1.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.btnDel1.IsCanEdit = False
        Me.btnDel1.Location = New System.Drawing.Point(100, 40)
        Me.btnDel1.MenuStrip = Nothing
        Me.btnDel1.Name = "btnDel1"
        Me.btnDel1.Size = New System.Drawing.Size(180, 23)
        Me.btnDel1.TabIndex = 0
        Me.btnDel1.Text = "1. Nghiệp vụ thuần kế toán "
        Me.btnDel1.Text1 = Nothing
        Me.btnDel1.Text2 = Nothing
        '
        'btnDel2
        '
        Me.btnDel2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel2.Appearance.Options.UseFont = True
        Me.btnDel2.Appearance.Options.UseTextOptions = True
        Me.btnDel2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDel2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnDel2.ImageOptions.Image = My.Resources.Resources.cancel_16x16
        Me.btnDel2.IsCanEdit = False
        Me.btnDel2.Location = New System.Drawing.Point(100, 100)
        Me.btnDel2.MenuStrip = Nothing
        Me.btnDel2.Name = "btnDel2"
        Me.btnDel2.Size = New System.Drawing.Size(180, 23)
        Me.btnDel2.TabIndex = 1
        Me.btnDel2.Text = "2. Nghiệp vụ trước kế toán "
        Me.btnDel2.Text1 = Nothing
        Me.btnDel2.Text2 = Nothing
        '
        'grbHRM
        '
        Me.grbHRM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grbHRM.Controls.Add(Me.btnHRM6)
        Me.grbHRM.Controls.Add(Me.btnHRM5)
        Me.grbHRM.Controls.Add(Me.btnHRM7)
        Me.grbHRM.Controls.Add(Me.btnHRM1)
        Me.grbHRM.Controls.Add(Me.btnHRM4)
        Me.grbHRM.Controls.Add(Me.btnHRM3)
        Me.grbHRM.Controls.Add(Me.btnHRM2)
        Me.grbHRM.Controls.Add(Me.JS_Label1)
        Me.grbHRM.IsCanEdit = False
        Me.grbHRM.Location = New System.Drawing.Point(698, 15)
        Me.grbHRM.Name = "grbHRM"
        Me.grbHRM.Size = New System.Drawing.Size(300, 612)
        Me.grbHRM.TabIndex = 3
        Me.grbHRM.Text = "Trình tự chuyển HRM"
        Me.grbHRM.Text1 = Nothing
        Me.grbHRM.Text2 = Nothing
        Me.grbHRM.Value = CType(0, Byte)
        '
        'btnHRM6
        '
        Me.btnHRM6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM6.Appearance.Options.UseFont = True
        Me.btnHRM6.Appearance.Options.UseTextOptions = True
        Me.btnHRM6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM6.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnHRM6.ImageOptions.Image = My.Resources.Resources.expandcollapse_16x16
        Me.btnHRM6.IsCanEdit = False
        Me.btnHRM6.Location = New System.Drawing.Point(64, 340)
        Me.btnHRM6.MenuStrip = Nothing
        Me.btnHRM6.Name = "btnHRM6"
        Me.btnHRM6.Size = New System.Drawing.Size(180, 23)
        Me.btnHRM6.TabIndex = 6
        Me.btnHRM6.Text = "6. Sửa mã ViewID trùng"
        Me.btnHRM6.Text1 = Nothing
        Me.btnHRM6.Text2 = Nothing
        '
        'btnHRM5
        '
        Me.btnHRM5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM5.Appearance.Options.UseFont = True
        Me.btnHRM5.Appearance.Options.UseTextOptions = True
        Me.btnHRM5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM5.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnHRM5.ImageOptions.Image = My.Resources.Resources.gettingstarted_16x16
        Me.btnHRM5.IsCanEdit = False
        Me.btnHRM5.Location = New System.Drawing.Point(64, 280)
        Me.btnHRM5.MenuStrip = Nothing
        Me.btnHRM5.Name = "btnHRM5"
        Me.btnHRM5.Size = New System.Drawing.Size(180, 23)
        Me.btnHRM5.TabIndex = 5
        Me.btnHRM5.Text = "5. Dữ liệu lương tự nhập"
        Me.btnHRM5.Text1 = Nothing
        Me.btnHRM5.Text2 = Nothing
        '
        'btnHRM7
        '
        Me.btnHRM7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM7.Appearance.Options.UseFont = True
        Me.btnHRM7.Appearance.Options.UseTextOptions = True
        Me.btnHRM7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM7.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnHRM7.ImageOptions.Image = My.Resources.Resources.bopermission_16x16
        Me.btnHRM7.IsCanEdit = False
        Me.btnHRM7.Location = New System.Drawing.Point(64, 520)
        Me.btnHRM7.MenuStrip = Nothing
        Me.btnHRM7.Name = "btnHRM7"
        Me.btnHRM7.Size = New System.Drawing.Size(180, 23)
        Me.btnHRM7.TabIndex = 5
        Me.btnHRM7.Text = "7. Đóng Khóa kiểm soát."
        Me.btnHRM7.Text1 = Nothing
        Me.btnHRM7.Text2 = Nothing
        '
        'btnHRM1
        '
        Me.btnHRM1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM1.Appearance.Options.UseFont = True
        Me.btnHRM1.Appearance.Options.UseTextOptions = True
        Me.btnHRM1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnHRM1.ImageOptions.Image = My.Resources.Resources.bouser_16x16
        Me.btnHRM1.IsCanEdit = False
        Me.btnHRM1.Location = New System.Drawing.Point(64, 40)
        Me.btnHRM1.MenuStrip = Nothing
        Me.btnHRM1.Name = "btnHRM1"
        Me.btnHRM1.Size = New System.Drawing.Size(180, 23)
        Me.btnHRM1.TabIndex = 1
        Me.btnHRM1.Text = "1. Mở Khóa kiểm soát"
        Me.btnHRM1.Text1 = Nothing
        Me.btnHRM1.Text2 = Nothing
        '
        'btnHRM4
        '
        Me.btnHRM4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM4.Appearance.Options.UseFont = True
        Me.btnHRM4.Appearance.Options.UseTextOptions = True
        Me.btnHRM4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM4.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnHRM4.ImageOptions.Image = My.Resources.Resources.addparagraphtotableofcontents_16x16
        Me.btnHRM4.IsCanEdit = False
        Me.btnHRM4.Location = New System.Drawing.Point(64, 220)
        Me.btnHRM4.MenuStrip = Nothing
        Me.btnHRM4.Name = "btnHRM4"
        Me.btnHRM4.Size = New System.Drawing.Size(180, 23)
        Me.btnHRM4.TabIndex = 4
        Me.btnHRM4.Text = "4. Dữ liệu chấm công"
        Me.btnHRM4.Text1 = Nothing
        Me.btnHRM4.Text2 = Nothing
        '
        'btnHRM3
        '
        Me.btnHRM3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM3.Appearance.Options.UseFont = True
        Me.btnHRM3.Appearance.Options.UseTextOptions = True
        Me.btnHRM3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnHRM3.ImageOptions.Image = My.Resources.Resources.addgroupheader_16x16
        Me.btnHRM3.IsCanEdit = False
        Me.btnHRM3.Location = New System.Drawing.Point(64, 160)
        Me.btnHRM3.MenuStrip = Nothing
        Me.btnHRM3.Name = "btnHRM3"
        Me.btnHRM3.Size = New System.Drawing.Size(180, 23)
        Me.btnHRM3.TabIndex = 3
        Me.btnHRM3.Text = "3. Thông tin nhân sự"
        Me.btnHRM3.Text1 = Nothing
        Me.btnHRM3.Text2 = Nothing
        '
        'btnHRM2
        '
        Me.btnHRM2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHRM2.Appearance.Options.UseFont = True
        Me.btnHRM2.Appearance.Options.UseTextOptions = True
        Me.btnHRM2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnHRM2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnHRM2.ImageOptions.Image = My.Resources.Resources.addgroupfooter_16x16
        Me.btnHRM2.IsCanEdit = False
        Me.btnHRM2.Location = New System.Drawing.Point(64, 100)
        Me.btnHRM2.MenuStrip = Nothing
        Me.btnHRM2.Name = "btnHRM2"
        Me.btnHRM2.Size = New System.Drawing.Size(180, 23)
        Me.btnHRM2.TabIndex = 2
        Me.btnHRM2.Text = "2. Hệ thống danh mục"
        Me.btnHRM2.Text1 = Nothing
        Me.btnHRM2.Text2 = Nothing
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label1.LineColor = System.Drawing.Color.Red
        Me.JS_Label1.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.JS_Label1.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Vertical
        Me.JS_Label1.LineVisible = True
        Me.JS_Label1.Location = New System.Drawing.Point(144, 48)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.ShowLineShadow = False
        Me.JS_Label1.Size = New System.Drawing.Size(20, 478)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'CS_frmTransferFlow
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbHRM)
        Me.Controls.Add(Me.JS_GroupControl2)
        Me.Controls.Add(Me.grbERP)
        Me.Controls.Add(Me.grbStep1)
        Me.Name = "CS_frmTransferFlow"
        Me.Text = "Quy trình chuyển dữ liệu"
        CType(Me.grbStep1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbStep1.ResumeLayout(False)
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkIsOnlyAT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDataID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbERP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbERP.ResumeLayout(False)
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        CType(Me.grbHRM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbHRM.ResumeLayout(False)
        Me.ResumeLayout(False)

End Sub

    Friend WithEvents grbStep1 As Libs.JS_GroupControl
    Friend WithEvents txtDataName As Libs.JS_TextBox
    Friend WithEvents cmbDataID As Libs.JS_Combo
    Friend WithEvents AP_PeriodDate1 As AP.AP_PeriodDate
    Friend WithEvents AP_iData1 As AP.AP_iData
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents chkIsOnlyAT As Libs.JS_CheckBox
    Friend WithEvents btnERP2 As Libs.JS_Button
    Friend WithEvents grbERP As Libs.JS_GroupControl
    Friend WithEvents btnERP4 As Libs.JS_Button
    Friend WithEvents btnERP3 As Libs.JS_Button
    Friend WithEvents btnERP9 As Libs.JS_Button
    Friend WithEvents btnERP1 As Libs.JS_Button
    Friend WithEvents btnERP6 As Libs.JS_Button
    Friend WithEvents btnERP5 As Libs.JS_Button
    Friend WithEvents btnERP8 As Libs.JS_Button
    Friend WithEvents btnERP7 As Libs.JS_Button
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents btnDel1 As Libs.JS_Button
    Friend WithEvents btnDel2 As Libs.JS_Button
    Friend WithEvents grbHRM As Libs.JS_GroupControl
    Friend WithEvents btnHRM5 As Libs.JS_Button
    Friend WithEvents btnHRM7 As Libs.JS_Button
    Friend WithEvents btnHRM1 As Libs.JS_Button
    Friend WithEvents btnHRM4 As Libs.JS_Button
    Friend WithEvents btnHRM3 As Libs.JS_Button
    Friend WithEvents btnHRM2 As Libs.JS_Button
    Friend WithEvents btnHRM6 As Libs.JS_Button
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents btnDel3 As Libs.JS_Button
End Class
