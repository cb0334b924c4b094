<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EV_frmSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EV_frmSetup))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtInvRowID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.btnShow = New Welvotro.Libs.JS_Button()
        Me.txtPinCode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.txtSigner = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnToken = New Welvotro.Libs.JS_Button()
        Me.JS_Label14 = New Welvotro.Libs.JS_Label()
        Me.txtContainer = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label13 = New Welvotro.Libs.JS_Label()
        Me.txtProvider = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label12 = New Welvotro.Libs.JS_Label()
        Me.txtBranchID = New Welvotro.Libs.JS_TextBox()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.pageAdd = New DevExpress.XtraTab.XtraTabPage()
        Me.txtAddMsg = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtAddSubj = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.pageAdj = New DevExpress.XtraTab.XtraTabPage()
        Me.txtAdjMsg = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtAdjSubj = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.pageRep = New DevExpress.XtraTab.XtraTabPage()
        Me.txtRepMsg = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtRepSubj = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.pageDel = New DevExpress.XtraTab.XtraTabPage()
        Me.txtDelMsg = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.txtDelSubj = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.btnSign = New Welvotro.Libs.JS_Button()
        CType(Me.txtInvRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSigner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtContainer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProvider.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.pageAdd.SuspendLayout()
        CType(Me.txtAddMsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddSubj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageAdj.SuspendLayout()
        CType(Me.txtAdjMsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAdjSubj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRep.SuspendLayout()
        CType(Me.txtRepMsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRepSubj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDel.SuspendLayout()
        CType(Me.txtDelMsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDelSubj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 401)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(947, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'txtInvRowID
        '
        Me.txtInvRowID.EditValue = ""
        Me.txtInvRowID.Enabled = False
        Me.txtInvRowID.EnterMoveNextControl = True
        Me.txtInvRowID.IsASCII = False
        Me.txtInvRowID.IsCanEdit = False
        Me.txtInvRowID.Location = New System.Drawing.Point(116, 127)
        Me.txtInvRowID.Name = "txtInvRowID"
        Me.txtInvRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvRowID.Properties.Appearance.Options.UseFont = True
        Me.txtInvRowID.Properties.MaxLength = 20
        Me.txtInvRowID.Size = New System.Drawing.Size(273, 20)
        Me.txtInvRowID.TabIndex = 13
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(16, 130)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(95, 14)
        Me.JS_Label8.TabIndex = 12
        Me.JS_Label8.Text = "Mã mẫu hóa đơn:"
        '
        'btnShow
        '
        Me.btnShow.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShow.Appearance.Options.UseFont = True
        Me.btnShow.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnShow.ImageOptions.Image = CType(resources.GetObject("btnShow.ImageOptions.Image"), System.Drawing.Image)
        Me.btnShow.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnShow.IsCanEdit = True
        Me.btnShow.Location = New System.Drawing.Point(313, 58)
        Me.btnShow.MenuStrip = Nothing
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(20, 20)
        Me.btnShow.TabIndex = 6
        Me.btnShow.TabStop = False
        '
        'txtPinCode
        '
        Me.txtPinCode.EditValue = ""
        Me.txtPinCode.EnterMoveNextControl = True
        Me.txtPinCode.IsASCII = False
        Me.txtPinCode.IsCanEdit = True
        Me.txtPinCode.Location = New System.Drawing.Point(79, 58)
        Me.txtPinCode.Name = "txtPinCode"
        Me.txtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPinCode.Properties.Appearance.Options.UseFont = True
        Me.txtPinCode.Properties.MaxLength = 20
        Me.txtPinCode.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPinCode.Properties.UseSystemPasswordChar = True
        Me.txtPinCode.Size = New System.Drawing.Size(226, 20)
        Me.txtPinCode.TabIndex = 5
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(16, 61)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(62, 14)
        Me.JS_Label7.TabIndex = 4
        Me.JS_Label7.Text = "PIN Token:"
        '
        'txtSigner
        '
        Me.txtSigner.EditValue = ""
        Me.txtSigner.EnterMoveNextControl = True
        Me.txtSigner.IsASCII = False
        Me.txtSigner.IsCanEdit = True
        Me.txtSigner.Location = New System.Drawing.Point(79, 35)
        Me.txtSigner.Name = "txtSigner"
        Me.txtSigner.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigner.Properties.Appearance.Options.UseFont = True
        Me.txtSigner.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSigner.Properties.MaxLength = 150
        Me.txtSigner.Size = New System.Drawing.Size(226, 20)
        Me.txtSigner.TabIndex = 1
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(15, 38)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label6.TabIndex = 0
        Me.JS_Label6.Text = "Tên ký số:"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.btnSign)
        Me.JS_GroupControl1.Controls.Add(Me.btnToken)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label14)
        Me.JS_GroupControl1.Controls.Add(Me.txtContainer)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label13)
        Me.JS_GroupControl1.Controls.Add(Me.txtProvider)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label12)
        Me.JS_GroupControl1.Controls.Add(Me.txtBranchID)
        Me.JS_GroupControl1.Controls.Add(Me.txtInvRowID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label8)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label6)
        Me.JS_GroupControl1.Controls.Add(Me.btnShow)
        Me.JS_GroupControl1.Controls.Add(Me.txtSigner)
        Me.JS_GroupControl1.Controls.Add(Me.txtPinCode)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label7)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(947, 161)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Thông số chung"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnToken
        '
        Me.btnToken.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToken.Appearance.Options.UseFont = True
        Me.btnToken.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnToken.ImageOptions.Image = CType(resources.GetObject("btnToken.ImageOptions.Image"), System.Drawing.Image)
        Me.btnToken.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnToken.IsCanEdit = True
        Me.btnToken.Location = New System.Drawing.Point(395, 81)
        Me.btnToken.MenuStrip = Nothing
        Me.btnToken.Name = "btnToken"
        Me.btnToken.Size = New System.Drawing.Size(20, 43)
        Me.btnToken.TabIndex = 9
        Me.btnToken.TabStop = False
        Me.btnToken.ToolTip = "Cắm UBS token vào" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "và Click để lấy thông tin"
        '
        'JS_Label14
        '
        Me.JS_Label14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label14.Appearance.Options.UseFont = True
        Me.JS_Label14.Location = New System.Drawing.Point(16, 107)
        Me.JS_Label14.Name = "JS_Label14"
        Me.JS_Label14.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label14.TabIndex = 10
        Me.JS_Label14.Text = "Container:"
        '
        'txtContainer
        '
        Me.txtContainer.EditValue = ""
        Me.txtContainer.Enabled = False
        Me.txtContainer.EnterMoveNextControl = True
        Me.txtContainer.IsASCII = False
        Me.txtContainer.IsCanEdit = False
        Me.txtContainer.Location = New System.Drawing.Point(79, 104)
        Me.txtContainer.Name = "txtContainer"
        Me.txtContainer.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContainer.Properties.Appearance.Options.UseFont = True
        Me.txtContainer.Properties.MaxLength = 50
        Me.txtContainer.Size = New System.Drawing.Size(310, 20)
        Me.txtContainer.TabIndex = 11
        '
        'JS_Label13
        '
        Me.JS_Label13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label13.Appearance.Options.UseFont = True
        Me.JS_Label13.Location = New System.Drawing.Point(16, 84)
        Me.JS_Label13.Name = "JS_Label13"
        Me.JS_Label13.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label13.TabIndex = 7
        Me.JS_Label13.Text = "Provider:"
        '
        'txtProvider
        '
        Me.txtProvider.EditValue = ""
        Me.txtProvider.Enabled = False
        Me.txtProvider.EnterMoveNextControl = True
        Me.txtProvider.IsASCII = False
        Me.txtProvider.IsCanEdit = False
        Me.txtProvider.Location = New System.Drawing.Point(79, 81)
        Me.txtProvider.Name = "txtProvider"
        Me.txtProvider.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvider.Properties.Appearance.Options.UseFont = True
        Me.txtProvider.Properties.MaxLength = 50
        Me.txtProvider.Size = New System.Drawing.Size(310, 20)
        Me.txtProvider.TabIndex = 8
        '
        'JS_Label12
        '
        Me.JS_Label12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label12.Appearance.Options.UseFont = True
        Me.JS_Label12.Location = New System.Drawing.Point(311, 38)
        Me.JS_Label12.Name = "JS_Label12"
        Me.JS_Label12.Size = New System.Drawing.Size(38, 14)
        Me.JS_Label12.TabIndex = 2
        Me.JS_Label12.Text = "Đơn vị:"
        '
        'txtBranchID
        '
        Me.txtBranchID.EditValue = ""
        Me.txtBranchID.Enabled = False
        Me.txtBranchID.EnterMoveNextControl = True
        Me.txtBranchID.IsASCII = False
        Me.txtBranchID.IsCanEdit = False
        Me.txtBranchID.Location = New System.Drawing.Point(355, 35)
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranchID.Properties.Appearance.Options.UseFont = True
        Me.txtBranchID.Properties.MaxLength = 15
        Me.txtBranchID.Size = New System.Drawing.Size(60, 20)
        Me.txtBranchID.TabIndex = 3
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 164)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.pageAdd
        Me.XtraTabControl1.Size = New System.Drawing.Size(947, 237)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageAdd, Me.pageAdj, Me.pageRep, Me.pageDel})
        '
        'pageAdd
        '
        Me.pageAdd.Controls.Add(Me.txtAddMsg)
        Me.pageAdd.Controls.Add(Me.JS_Label2)
        Me.pageAdd.Controls.Add(Me.txtAddSubj)
        Me.pageAdd.Controls.Add(Me.JS_Label1)
        Me.pageAdd.Name = "pageAdd"
        Me.pageAdd.Size = New System.Drawing.Size(941, 208)
        Me.pageAdd.Text = "Hóa đơn mới"
        '
        'txtAddMsg
        '
        Me.txtAddMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAddMsg.Location = New System.Drawing.Point(112, 38)
        Me.txtAddMsg.Name = "txtAddMsg"
        Me.txtAddMsg.Properties.AcceptsTab = True
        Me.txtAddMsg.Size = New System.Drawing.Size(600, 157)
        Me.txtAddMsg.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label2.Location = New System.Drawing.Point(15, 41)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(89, 20)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Nội dung email:"
        '
        'txtAddSubj
        '
        Me.txtAddSubj.EditValue = ""
        Me.txtAddSubj.EnterMoveNextControl = True
        Me.txtAddSubj.IsASCII = False
        Me.txtAddSubj.IsCanEdit = True
        Me.txtAddSubj.Location = New System.Drawing.Point(112, 15)
        Me.txtAddSubj.Name = "txtAddSubj"
        Me.txtAddSubj.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddSubj.Properties.Appearance.Options.UseFont = True
        Me.txtAddSubj.Size = New System.Drawing.Size(600, 20)
        Me.txtAddSubj.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label1.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(78, 20)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Tiêu đề email:"
        '
        'pageAdj
        '
        Me.pageAdj.Controls.Add(Me.txtAdjMsg)
        Me.pageAdj.Controls.Add(Me.JS_Label3)
        Me.pageAdj.Controls.Add(Me.txtAdjSubj)
        Me.pageAdj.Controls.Add(Me.JS_Label4)
        Me.pageAdj.Name = "pageAdj"
        Me.pageAdj.Size = New System.Drawing.Size(941, 208)
        Me.pageAdj.Text = "Điều chỉnh"
        '
        'txtAdjMsg
        '
        Me.txtAdjMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAdjMsg.Location = New System.Drawing.Point(112, 38)
        Me.txtAdjMsg.Name = "txtAdjMsg"
        Me.txtAdjMsg.Properties.AcceptsTab = True
        Me.txtAdjMsg.Size = New System.Drawing.Size(600, 199)
        Me.txtAdjMsg.TabIndex = 3
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label3.Location = New System.Drawing.Point(15, 41)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(89, 20)
        Me.JS_Label3.TabIndex = 2
        Me.JS_Label3.Text = "Nội dung email:"
        '
        'txtAdjSubj
        '
        Me.txtAdjSubj.EditValue = ""
        Me.txtAdjSubj.EnterMoveNextControl = True
        Me.txtAdjSubj.IsASCII = False
        Me.txtAdjSubj.IsCanEdit = True
        Me.txtAdjSubj.Location = New System.Drawing.Point(112, 15)
        Me.txtAdjSubj.Name = "txtAdjSubj"
        Me.txtAdjSubj.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjSubj.Properties.Appearance.Options.UseFont = True
        Me.txtAdjSubj.Size = New System.Drawing.Size(600, 20)
        Me.txtAdjSubj.TabIndex = 1
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label4.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(78, 20)
        Me.JS_Label4.TabIndex = 0
        Me.JS_Label4.Text = "Tiêu đề email:"
        '
        'pageRep
        '
        Me.pageRep.Controls.Add(Me.txtRepMsg)
        Me.pageRep.Controls.Add(Me.JS_Label5)
        Me.pageRep.Controls.Add(Me.txtRepSubj)
        Me.pageRep.Controls.Add(Me.JS_Label9)
        Me.pageRep.Name = "pageRep"
        Me.pageRep.Size = New System.Drawing.Size(941, 208)
        Me.pageRep.Text = "Thay thế"
        '
        'txtRepMsg
        '
        Me.txtRepMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRepMsg.Location = New System.Drawing.Point(112, 38)
        Me.txtRepMsg.Name = "txtRepMsg"
        Me.txtRepMsg.Properties.AcceptsTab = True
        Me.txtRepMsg.Size = New System.Drawing.Size(600, 199)
        Me.txtRepMsg.TabIndex = 3
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label5.Location = New System.Drawing.Point(15, 41)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(89, 20)
        Me.JS_Label5.TabIndex = 2
        Me.JS_Label5.Text = "Nội dung email:"
        '
        'txtRepSubj
        '
        Me.txtRepSubj.EditValue = ""
        Me.txtRepSubj.EnterMoveNextControl = True
        Me.txtRepSubj.IsASCII = False
        Me.txtRepSubj.IsCanEdit = True
        Me.txtRepSubj.Location = New System.Drawing.Point(112, 15)
        Me.txtRepSubj.Name = "txtRepSubj"
        Me.txtRepSubj.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRepSubj.Properties.Appearance.Options.UseFont = True
        Me.txtRepSubj.Size = New System.Drawing.Size(600, 20)
        Me.txtRepSubj.TabIndex = 1
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label9.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(78, 20)
        Me.JS_Label9.TabIndex = 0
        Me.JS_Label9.Text = "Tiêu đề email:"
        '
        'pageDel
        '
        Me.pageDel.Controls.Add(Me.txtDelMsg)
        Me.pageDel.Controls.Add(Me.JS_Label10)
        Me.pageDel.Controls.Add(Me.txtDelSubj)
        Me.pageDel.Controls.Add(Me.JS_Label11)
        Me.pageDel.Name = "pageDel"
        Me.pageDel.Size = New System.Drawing.Size(941, 208)
        Me.pageDel.Text = "Xóa/hủy bỏ"
        '
        'txtDelMsg
        '
        Me.txtDelMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDelMsg.Location = New System.Drawing.Point(112, 38)
        Me.txtDelMsg.Name = "txtDelMsg"
        Me.txtDelMsg.Properties.AcceptsTab = True
        Me.txtDelMsg.Size = New System.Drawing.Size(600, 199)
        Me.txtDelMsg.TabIndex = 3
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label10.Location = New System.Drawing.Point(15, 41)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(89, 20)
        Me.JS_Label10.TabIndex = 2
        Me.JS_Label10.Text = "Nội dung email:"
        '
        'txtDelSubj
        '
        Me.txtDelSubj.EditValue = ""
        Me.txtDelSubj.EnterMoveNextControl = True
        Me.txtDelSubj.IsASCII = False
        Me.txtDelSubj.IsCanEdit = True
        Me.txtDelSubj.Location = New System.Drawing.Point(112, 15)
        Me.txtDelSubj.Name = "txtDelSubj"
        Me.txtDelSubj.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDelSubj.Properties.Appearance.Options.UseFont = True
        Me.txtDelSubj.Size = New System.Drawing.Size(600, 20)
        Me.txtDelSubj.TabIndex = 1
        '
        'JS_Label11
        '
        Me.JS_Label11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label11.Appearance.Options.UseFont = True
        Me.JS_Label11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.JS_Label11.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(78, 20)
        Me.JS_Label11.TabIndex = 0
        Me.JS_Label11.Text = "Tiêu đề email:"
        '
        'btnSign
        '
        Me.btnSign.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSign.Appearance.Options.UseFont = True
        Me.btnSign.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSign.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSign.IsCanEdit = False
        Me.btnSign.Location = New System.Drawing.Point(355, 58)
        Me.btnSign.MenuStrip = Nothing
        Me.btnSign.Name = "btnSign"
        Me.btnSign.Size = New System.Drawing.Size(60, 20)
        Me.btnSign.TabIndex = 14
        Me.btnSign.TabStop = False
        Me.btnSign.Text = "Ký thử"
        '
        'EV_frmSetup
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(953, 442)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "EV_frmSetup"
        Me.Text = "Thiết lập thông số"
        CType(Me.txtInvRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSigner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtContainer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProvider.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.pageAdd.ResumeLayout(False)
        CType(Me.txtAddMsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddSubj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageAdj.ResumeLayout(False)
        CType(Me.txtAdjMsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAdjSubj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRep.ResumeLayout(False)
        CType(Me.txtRepMsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRepSubj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDel.ResumeLayout(False)
        CType(Me.txtDelMsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDelSubj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents txtSigner As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents btnShow As Welvotro.Libs.JS_Button
    Friend WithEvents txtPinCode As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageAdd As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageAdj As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageRep As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageDel As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAddMsg As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAddSubj As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtAdjMsg As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAdjSubj As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRepMsg As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRepSubj As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDelMsg As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label10 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDelSubj As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label11 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBranchID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label12 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label14 As Welvotro.Libs.JS_Label
    Friend WithEvents txtContainer As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label13 As Welvotro.Libs.JS_Label
    Friend WithEvents txtProvider As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnToken As Welvotro.Libs.JS_Button
    Friend WithEvents btnSign As Welvotro.Libs.JS_Button
End Class
