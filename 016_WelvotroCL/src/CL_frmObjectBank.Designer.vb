<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmObjectBank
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmObjectBank))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgvControl = New Welvotro.Libs.JS_GridControl()
        Me.dgvView = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtBankCity = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtBankBranch = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtOwnerTel = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtOwnerCode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtOwnerAddr = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.txtOwnerName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.chkIsDefault = New Welvotro.Libs.JS_CheckBox()
        Me.txtObjectText = New Welvotro.Libs.JS_TextBox()
        Me.txtBankAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtBankName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtBankNo = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtObjectID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.txtBankSwift = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtBankCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankSwift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.dgvControl)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(918, 455)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Tài khoản ngân hàng"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgvControl
        '
        Me.dgvControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControl.Location = New System.Drawing.Point(2, 204)
        Me.dgvControl.MainView = Me.dgvView
        Me.dgvControl.Name = "dgvControl"
        Me.dgvControl.Size = New System.Drawing.Size(914, 249)
        Me.dgvControl.TabIndex = 2
        Me.dgvControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvView})
        '
        'dgvView
        '
        Me.dgvView.CheckSelection = Nothing
        Me.dgvView.ColumnCheck = CType(resources.GetObject("dgvView.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvView.GridControl = Me.dgvControl
        Me.dgvView.GridID = Nothing
        Me.dgvView.IsCopyRight = False
        Me.dgvView.IsCustomSelection = False
        Me.dgvView.IsEnterFocus = False
        Me.dgvView.IsRowHeader = True
        Me.dgvView.MenuID = ""
        Me.dgvView.MouseMoving = False
        Me.dgvView.Name = "dgvView"
        Me.dgvView.SetFocusCol = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = True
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 166)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(914, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtBankSwift)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankCity)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankBranch)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerTel)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerCode)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerAddr)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnOK)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsDefault)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectText)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankAddr)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankNo)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Controls.Add(Me.txtMRowID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(914, 136)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtBankCity
        '
        Me.txtBankCity.EditValue = ""
        Me.txtBankCity.EnterMoveNextControl = True
        Me.txtBankCity.IsASCII = False
        Me.txtBankCity.IsCanEdit = True
        Me.txtBankCity.Location = New System.Drawing.Point(353, 79)
        Me.txtBankCity.Name = "txtBankCity"
        Me.txtBankCity.Properties.MaxLength = 150
        Me.txtBankCity.Size = New System.Drawing.Size(150, 20)
        Me.txtBankCity.TabIndex = 14
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(299, 82)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label5.TabIndex = 13
        Me.JS_Label5.Text = "Tỉnh/Tp:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'txtBankBranch
        '
        Me.txtBankBranch.EditValue = ""
        Me.txtBankBranch.EnterMoveNextControl = True
        Me.txtBankBranch.IsASCII = False
        Me.txtBankBranch.IsCanEdit = True
        Me.txtBankBranch.Location = New System.Drawing.Point(93, 79)
        Me.txtBankBranch.Name = "txtBankBranch"
        Me.txtBankBranch.Properties.MaxLength = 150
        Me.txtBankBranch.Size = New System.Drawing.Size(200, 20)
        Me.txtBankBranch.TabIndex = 12
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label4.TabIndex = 11
        Me.JS_Label4.Text = "Phòng GD:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtOwnerTel
        '
        Me.txtOwnerTel.EditValue = ""
        Me.txtOwnerTel.EnterMoveNextControl = True
        Me.txtOwnerTel.IsASCII = False
        Me.txtOwnerTel.IsCanEdit = True
        Me.txtOwnerTel.Location = New System.Drawing.Point(612, 102)
        Me.txtOwnerTel.Name = "txtOwnerTel"
        Me.txtOwnerTel.Properties.MaxLength = 250
        Me.txtOwnerTel.Size = New System.Drawing.Size(288, 20)
        Me.txtOwnerTel.TabIndex = 24
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(527, 105)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label3.TabIndex = 23
        Me.JS_Label3.Text = "Điện thoại/Fax:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'txtOwnerCode
        '
        Me.txtOwnerCode.EditValue = ""
        Me.txtOwnerCode.EnterMoveNextControl = True
        Me.txtOwnerCode.IsASCII = False
        Me.txtOwnerCode.IsCanEdit = True
        Me.txtOwnerCode.Location = New System.Drawing.Point(612, 79)
        Me.txtOwnerCode.Name = "txtOwnerCode"
        Me.txtOwnerCode.Properties.MaxLength = 250
        Me.txtOwnerCode.Size = New System.Drawing.Size(288, 20)
        Me.txtOwnerCode.TabIndex = 22
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(527, 82)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(84, 14)
        Me.JS_Label2.TabIndex = 21
        Me.JS_Label2.Text = "MST/PP/CMND:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtOwnerAddr
        '
        Me.txtOwnerAddr.EditValue = ""
        Me.txtOwnerAddr.EnterMoveNextControl = True
        Me.txtOwnerAddr.IsASCII = False
        Me.txtOwnerAddr.IsCanEdit = True
        Me.txtOwnerAddr.Location = New System.Drawing.Point(612, 56)
        Me.txtOwnerAddr.Name = "txtOwnerAddr"
        Me.txtOwnerAddr.Properties.MaxLength = 250
        Me.txtOwnerAddr.Size = New System.Drawing.Size(288, 20)
        Me.txtOwnerAddr.TabIndex = 20
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(527, 59)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label1.TabIndex = 19
        Me.JS_Label1.Text = "Địa chỉ chủ tk:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'btnOK
        '
        Me.btnOK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Appearance.Options.UseFont = True
        Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOK.ImageOptions.Image = My.Resources.Apply_16x16
        Me.btnOK.IsCanEdit = False
        Me.btnOK.Location = New System.Drawing.Point(749, 10)
        Me.btnOK.MenuStrip = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(62, 20)
        Me.btnOK.TabIndex = 25
        Me.btnOK.Text = "Chọn"
        Me.btnOK.Text1 = Nothing
        Me.btnOK.Text2 = Nothing
        '
        'txtOwnerName
        '
        Me.txtOwnerName.EditValue = ""
        Me.txtOwnerName.EnterMoveNextControl = True
        Me.txtOwnerName.IsASCII = False
        Me.txtOwnerName.IsCanEdit = True
        Me.txtOwnerName.Location = New System.Drawing.Point(612, 33)
        Me.txtOwnerName.Name = "txtOwnerName"
        Me.txtOwnerName.Properties.MaxLength = 250
        Me.txtOwnerName.Size = New System.Drawing.Size(288, 20)
        Me.txtOwnerName.TabIndex = 18
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(527, 36)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(79, 14)
        Me.LabelControl4.TabIndex = 17
        Me.LabelControl4.Text = "Chủ tài khoản:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'chkIsDefault
        '
        Me.chkIsDefault.EnterMoveNextControl = True
        Me.chkIsDefault.IsCanEdit = True
        Me.chkIsDefault.Location = New System.Drawing.Point(673, 9)
        Me.chkIsDefault.Name = "chkIsDefault"
        Me.chkIsDefault.Properties.AutoHeight = False
        Me.chkIsDefault.Properties.AutoWidth = True
        Me.chkIsDefault.Properties.Caption = "Mặc định"
        Me.chkIsDefault.Size = New System.Drawing.Size(70, 22)
        Me.chkIsDefault.TabIndex = 4
        Me.chkIsDefault.Text1 = Nothing
        Me.chkIsDefault.Text2 = Nothing
        Me.chkIsDefault.Value = 0
        '
        'txtObjectText
        '
        Me.txtObjectText.EditValue = ""
        Me.txtObjectText.Enabled = False
        Me.txtObjectText.EnterMoveNextControl = True
        Me.txtObjectText.IsASCII = False
        Me.txtObjectText.IsCanEdit = False
        Me.txtObjectText.Location = New System.Drawing.Point(249, 10)
        Me.txtObjectText.Name = "txtObjectText"
        Me.txtObjectText.Size = New System.Drawing.Size(363, 20)
        Me.txtObjectText.TabIndex = 2
        '
        'txtBankAddr
        '
        Me.txtBankAddr.EditValue = ""
        Me.txtBankAddr.Enabled = False
        Me.txtBankAddr.EnterMoveNextControl = True
        Me.txtBankAddr.IsASCII = False
        Me.txtBankAddr.IsCanEdit = True
        Me.txtBankAddr.Location = New System.Drawing.Point(93, 102)
        Me.txtBankAddr.Name = "txtBankAddr"
        Me.txtBankAddr.Properties.MaxLength = 250
        Me.txtBankAddr.Size = New System.Drawing.Size(410, 20)
        Me.txtBankAddr.TabIndex = 16
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "Địa chỉ n.h:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'txtBankName
        '
        Me.txtBankName.EditValue = ""
        Me.txtBankName.EnterMoveNextControl = True
        Me.txtBankName.IsASCII = False
        Me.txtBankName.IsCanEdit = True
        Me.txtBankName.Location = New System.Drawing.Point(93, 56)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Properties.MaxLength = 250
        Me.txtBankName.Size = New System.Drawing.Size(410, 20)
        Me.txtBankName.TabIndex = 10
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Tên n.hàng:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtBankNo
        '
        Me.txtBankNo.EditValue = ""
        Me.txtBankNo.EnterMoveNextControl = True
        Me.txtBankNo.IsASCII = False
        Me.txtBankNo.IsCanEdit = True
        Me.txtBankNo.Location = New System.Drawing.Point(93, 33)
        Me.txtBankNo.Name = "txtBankNo"
        Me.txtBankNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBankNo.Properties.MaxLength = 20
        Me.txtBankNo.Size = New System.Drawing.Size(150, 20)
        Me.txtBankNo.TabIndex = 6
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(618, 9)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 22)
        Me.chkIsLocked.TabIndex = 3
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Số tài khoản:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtObjectID
        '
        Me.txtObjectID.EditValue = ""
        Me.txtObjectID.Enabled = False
        Me.txtObjectID.EnterMoveNextControl = True
        Me.txtObjectID.IsASCII = False
        Me.txtObjectID.IsCanEdit = False
        Me.txtObjectID.Location = New System.Drawing.Point(93, 10)
        Me.txtObjectID.Name = "txtObjectID"
        Me.txtObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObjectID.Properties.MaxLength = 20
        Me.txtObjectID.Size = New System.Drawing.Size(150, 20)
        Me.txtObjectID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(59, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Đối tượng:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = True
        Me.txtMRowID.Location = New System.Drawing.Point(870, 10)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 26
        '
        'txtBankSwift
        '
        Me.txtBankSwift.EditValue = ""
        Me.txtBankSwift.EnterMoveNextControl = True
        Me.txtBankSwift.IsASCII = True
        Me.txtBankSwift.IsCanEdit = True
        Me.txtBankSwift.Location = New System.Drawing.Point(318, 33)
        Me.txtBankSwift.Name = "txtBankSwift"
        Me.txtBankSwift.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBankSwift.Properties.MaxLength = 20
        Me.txtBankSwift.Size = New System.Drawing.Size(185, 20)
        Me.txtBankSwift.TabIndex = 8
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(249, 36)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(63, 14)
        Me.JS_Label6.TabIndex = 7
        Me.JS_Label6.Text = "Swift code:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        '
        'CL_frmObjectBank
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 461)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "CL_frmObjectBank"
        Me.Text = "Đối Tượng -> Tài Khoản Ngân Hàng"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtBankCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankSwift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents dgvControl As Libs.JS_GridControl
    Friend WithEvents dgvView As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtBankAddr As Libs.JS_TextBox
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents txtBankName As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtBankNo As Libs.JS_TextBox
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtObjectID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtObjectText As Libs.JS_TextBox
    Friend WithEvents chkIsDefault As Libs.JS_CheckBox
    Friend WithEvents txtOwnerName As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents btnOK As Libs.JS_Button
    Friend WithEvents txtOwnerTel As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtOwnerCode As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtOwnerAddr As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtBankBranch As Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents txtBankCity As Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents txtBankSwift As Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Libs.JS_Label
End Class
