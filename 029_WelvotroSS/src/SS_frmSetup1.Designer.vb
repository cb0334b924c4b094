<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmSetup1
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmSetup1))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsPause2 = New Welvotro.Libs.JS_CheckBox()
        Me.txtSplitID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.chkIsQuant = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsPause1 = New Welvotro.Libs.JS_CheckBox()
        Me.slkUserID = New Welvotro.Libs.JS_Search()
        Me.dgvUserID = New Welvotro.Libs.JS_GridView()
        Me.txtUserName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsPack = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsMac = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsEmp = New Welvotro.Libs.JS_CheckBox()
        Me.nudStopBits = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.nudParity = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.nudDataBits = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.chkIsRightToLeft = New Welvotro.Libs.JS_CheckBox()
        Me.nudiLabelPrt = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label8 = New Welvotro.Libs.JS_Label()
        Me.cmbReportID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.chkIsScrap = New Welvotro.Libs.JS_CheckBox()
        Me.nudBaudrate = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtTagsName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtPortName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsPause2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSplitID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsQuant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPause1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMac.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsEmp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStopBits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudParity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDataBits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsRightToLeft.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiLabelPrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsScrap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBaudrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTagsName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPortName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 263)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(424, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPause2)
        Me.JS_PanelControl1.Controls.Add(Me.txtSplitID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsQuant)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPause1)
        Me.JS_PanelControl1.Controls.Add(Me.slkUserID)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPack)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsMac)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsEmp)
        Me.JS_PanelControl1.Controls.Add(Me.nudStopBits)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label11)
        Me.JS_PanelControl1.Controls.Add(Me.nudParity)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl1.Controls.Add(Me.nudDataBits)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsRightToLeft)
        Me.JS_PanelControl1.Controls.Add(Me.nudiLabelPrt)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label8)
        Me.JS_PanelControl1.Controls.Add(Me.cmbReportID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsScrap)
        Me.JS_PanelControl1.Controls.Add(Me.nudBaudrate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtTagsName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtPortName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(424, 254)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsPause2
        '
        Me.chkIsPause2.EnterMoveNextControl = True
        Me.chkIsPause2.IsCanEdit = True
        Me.chkIsPause2.Location = New System.Drawing.Point(186, 220)
        Me.chkIsPause2.Name = "chkIsPause2"
        Me.chkIsPause2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPause2.Properties.Appearance.Options.UseFont = True
        Me.chkIsPause2.Properties.AutoHeight = False
        Me.chkIsPause2.Properties.AutoWidth = True
        Me.chkIsPause2.Properties.Caption = "Cho phép tự nhập số cân khi Cấp"
        Me.chkIsPause2.Size = New System.Drawing.Size(206, 20)
        Me.chkIsPause2.TabIndex = 29
        Me.chkIsPause2.ToolTip = "Cho phép tự nhập số cân Cấp mã định danh"
        Me.chkIsPause2.Value = 0
        '
        'txtSplitID
        '
        Me.txtSplitID.EditValue = ""
        Me.txtSplitID.EnterMoveNextControl = True
        Me.txtSplitID.IsASCII = False
        Me.txtSplitID.IsCanEdit = True
        Me.txtSplitID.Location = New System.Drawing.Point(333, 171)
        Me.txtSplitID.Name = "txtSplitID"
        Me.txtSplitID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSplitID.Properties.Appearance.Options.UseFont = True
        Me.txtSplitID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtSplitID.Properties.MaxLength = 10
        Me.txtSplitID.Size = New System.Drawing.Size(68, 20)
        Me.txtSplitID.TabIndex = 28
        Me.txtSplitID.ToolTip = "Cân trọng tải lớn: +" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cân trọng tải nhỏ: =" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cân tiểu ly (đvt là Gam): g"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(237, 174)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label3.TabIndex = 27
        Me.JS_Label3.Text = "Ký tự đánh dấu:"
        '
        'chkIsQuant
        '
        Me.chkIsQuant.EnterMoveNextControl = True
        Me.chkIsQuant.IsCanEdit = True
        Me.chkIsQuant.Location = New System.Drawing.Point(22, 194)
        Me.chkIsQuant.Name = "chkIsQuant"
        Me.chkIsQuant.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsQuant.Properties.Appearance.Options.UseFont = True
        Me.chkIsQuant.Properties.AutoHeight = False
        Me.chkIsQuant.Properties.AutoWidth = True
        Me.chkIsQuant.Properties.Caption = "Nhắc nhập định lượng QC"
        Me.chkIsQuant.Size = New System.Drawing.Size(163, 20)
        Me.chkIsQuant.TabIndex = 26
        Me.chkIsQuant.Value = 0
        '
        'chkIsPause1
        '
        Me.chkIsPause1.EnterMoveNextControl = True
        Me.chkIsPause1.IsCanEdit = True
        Me.chkIsPause1.Location = New System.Drawing.Point(186, 194)
        Me.chkIsPause1.Name = "chkIsPause1"
        Me.chkIsPause1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPause1.Properties.Appearance.Options.UseFont = True
        Me.chkIsPause1.Properties.AutoHeight = False
        Me.chkIsPause1.Properties.AutoWidth = True
        Me.chkIsPause1.Properties.Caption = "Cho phép tự nhập số cân khi Quét"
        Me.chkIsPause1.Size = New System.Drawing.Size(214, 20)
        Me.chkIsPause1.TabIndex = 25
        Me.chkIsPause1.ToolTip = "Cho phép tự nhập số cân khi Quét mã định danh"
        Me.chkIsPause1.Value = 0
        '
        'slkUserID
        '
        Me.slkUserID.EnterMoveNextControl = True
        Me.slkUserID.IsCanEdit = False
        Me.slkUserID.IsMenuHide = True
        Me.slkUserID.Location = New System.Drawing.Point(83, 10)
        Me.slkUserID.Name = "slkUserID"
        Me.slkUserID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUserID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUserID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkUserID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkUserID.Properties.NullText = ""
        Me.slkUserID.Properties.PopupView = Me.dgvUserID
        Me.slkUserID.Properties.ShowClearButton = False
        Me.slkUserID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkUserID.Properties.ValidateOnEnterKey = True
        Me.slkUserID.Size = New System.Drawing.Size(120, 20)
        Me.slkUserID.TabIndex = 24
        Me.slkUserID.ToolTip = "Admin có thể chỉnh cho User khác"
        '
        'dgvUserID
        '
        Me.dgvUserID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvUserID.Name = "dgvUserID"
        Me.dgvUserID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvUserID.OptionsView.ShowGroupPanel = False
        '
        'txtUserName
        '
        Me.txtUserName.EditValue = ""
        Me.txtUserName.Enabled = False
        Me.txtUserName.EnterMoveNextControl = True
        Me.txtUserName.IsASCII = False
        Me.txtUserName.IsCanEdit = False
        Me.txtUserName.Location = New System.Drawing.Point(209, 10)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(192, 20)
        Me.txtUserName.TabIndex = 23
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 21
        Me.LabelControl1.Text = "Tài khoản:"
        '
        'chkIsPack
        '
        Me.chkIsPack.EnterMoveNextControl = True
        Me.chkIsPack.IsCanEdit = True
        Me.chkIsPack.Location = New System.Drawing.Point(20, 79)
        Me.chkIsPack.Name = "chkIsPack"
        Me.chkIsPack.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPack.Properties.Appearance.Options.UseFont = True
        Me.chkIsPack.Properties.AutoHeight = False
        Me.chkIsPack.Properties.AutoWidth = True
        Me.chkIsPack.Properties.Caption = "Trọng lượng cân luôn có bao bì"
        Me.chkIsPack.Size = New System.Drawing.Size(195, 20)
        Me.chkIsPack.TabIndex = 2
        Me.chkIsPack.ToolTip = "Đảo ngược chuỗi nhận được từ cổng COM"
        Me.chkIsPack.Value = 0
        '
        'chkIsMac
        '
        Me.chkIsMac.EnterMoveNextControl = True
        Me.chkIsMac.IsCanEdit = True
        Me.chkIsMac.Location = New System.Drawing.Point(20, 56)
        Me.chkIsMac.Name = "chkIsMac"
        Me.chkIsMac.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMac.Properties.Appearance.Options.UseFont = True
        Me.chkIsMac.Properties.AutoHeight = False
        Me.chkIsMac.Properties.AutoWidth = True
        Me.chkIsMac.Properties.Caption = "Nhắc chọn máy sản xuất"
        Me.chkIsMac.Size = New System.Drawing.Size(157, 20)
        Me.chkIsMac.TabIndex = 1
        Me.chkIsMac.ToolTip = "Đảo ngược chuỗi nhận được từ cổng COM"
        Me.chkIsMac.Value = 0
        '
        'chkIsEmp
        '
        Me.chkIsEmp.EnterMoveNextControl = True
        Me.chkIsEmp.IsCanEdit = True
        Me.chkIsEmp.Location = New System.Drawing.Point(20, 34)
        Me.chkIsEmp.Name = "chkIsEmp"
        Me.chkIsEmp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsEmp.Properties.Appearance.Options.UseFont = True
        Me.chkIsEmp.Properties.AutoHeight = False
        Me.chkIsEmp.Properties.AutoWidth = True
        Me.chkIsEmp.Properties.Caption = "Nhắc chọn nhân viên sản xuất"
        Me.chkIsEmp.Size = New System.Drawing.Size(188, 20)
        Me.chkIsEmp.TabIndex = 0
        Me.chkIsEmp.ToolTip = "Đảo ngược chuỗi nhận được từ cổng COM"
        Me.chkIsEmp.Value = 0
        '
        'nudStopBits
        '
        Me.nudStopBits.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudStopBits.EnterMoveNextControl = True
        Me.nudStopBits.FormatString = "N0"
        Me.nudStopBits.IsCanEdit = True
        Me.nudStopBits.Location = New System.Drawing.Point(333, 148)
        Me.nudStopBits.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudStopBits.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudStopBits.Name = "nudStopBits"
        Me.nudStopBits.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudStopBits.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudStopBits.Properties.Appearance.Options.UseFont = True
        Me.nudStopBits.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudStopBits.Properties.DisplayFormat.FormatString = "N0"
        Me.nudStopBits.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudStopBits.Properties.EditFormat.FormatString = "N0"
        Me.nudStopBits.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudStopBits.Properties.ShowCloseButton = True
        Me.nudStopBits.Size = New System.Drawing.Size(68, 20)
        Me.nudStopBits.TabIndex = 20
        Me.nudStopBits.ToolTip = "0 - None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - One" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Two" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - OnePoin" & _
    "tFive"
        '
        'JS_Label11
        '
        Me.JS_Label11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label11.Appearance.Options.UseFont = True
        Me.JS_Label11.Location = New System.Drawing.Point(276, 151)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label11.TabIndex = 19
        Me.JS_Label11.Text = "StopBits:"
        '
        'nudParity
        '
        Me.nudParity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudParity.EnterMoveNextControl = True
        Me.nudParity.FormatString = "N0"
        Me.nudParity.IsCanEdit = True
        Me.nudParity.Location = New System.Drawing.Point(333, 125)
        Me.nudParity.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudParity.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudParity.Name = "nudParity"
        Me.nudParity.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudParity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudParity.Properties.Appearance.Options.UseFont = True
        Me.nudParity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudParity.Properties.DisplayFormat.FormatString = "N0"
        Me.nudParity.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudParity.Properties.EditFormat.FormatString = "N0"
        Me.nudParity.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudParity.Properties.ShowCloseButton = True
        Me.nudParity.Size = New System.Drawing.Size(68, 20)
        Me.nudParity.TabIndex = 18
        Me.nudParity.ToolTip = "0 - None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - Odd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Even" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - Mark" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 - Space"
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.Location = New System.Drawing.Point(276, 128)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label10.TabIndex = 17
        Me.JS_Label10.Text = "Parity:"
        '
        'nudDataBits
        '
        Me.nudDataBits.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDataBits.EnterMoveNextControl = True
        Me.nudDataBits.FormatString = "N0"
        Me.nudDataBits.IsCanEdit = True
        Me.nudDataBits.Location = New System.Drawing.Point(333, 102)
        Me.nudDataBits.MaxValue = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudDataBits.MinValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudDataBits.Name = "nudDataBits"
        Me.nudDataBits.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudDataBits.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDataBits.Properties.Appearance.Options.UseFont = True
        Me.nudDataBits.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudDataBits.Properties.DisplayFormat.FormatString = "N0"
        Me.nudDataBits.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDataBits.Properties.EditFormat.FormatString = "N0"
        Me.nudDataBits.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudDataBits.Properties.ShowCloseButton = True
        Me.nudDataBits.Size = New System.Drawing.Size(68, 20)
        Me.nudDataBits.TabIndex = 16
        Me.nudDataBits.ToolTip = "5, 6, 7, 8"
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(276, 105)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label9.TabIndex = 15
        Me.JS_Label9.Text = "DataBits:"
        '
        'chkIsRightToLeft
        '
        Me.chkIsRightToLeft.EnterMoveNextControl = True
        Me.chkIsRightToLeft.IsCanEdit = True
        Me.chkIsRightToLeft.Location = New System.Drawing.Point(237, 34)
        Me.chkIsRightToLeft.Name = "chkIsRightToLeft"
        Me.chkIsRightToLeft.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsRightToLeft.Properties.Appearance.Options.UseFont = True
        Me.chkIsRightToLeft.Properties.AutoHeight = False
        Me.chkIsRightToLeft.Properties.AutoWidth = True
        Me.chkIsRightToLeft.Properties.Caption = "Đảo dữ liệu nhận COM"
        Me.chkIsRightToLeft.Size = New System.Drawing.Size(145, 20)
        Me.chkIsRightToLeft.TabIndex = 10
        Me.chkIsRightToLeft.ToolTip = "Đảo ngược chuỗi nhận được từ cổng COM"
        Me.chkIsRightToLeft.Value = 0
        '
        'nudiLabelPrt
        '
        Me.nudiLabelPrt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLabelPrt.EnterMoveNextControl = True
        Me.nudiLabelPrt.FormatString = "N0"
        Me.nudiLabelPrt.IsCanEdit = True
        Me.nudiLabelPrt.Location = New System.Drawing.Point(98, 171)
        Me.nudiLabelPrt.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiLabelPrt.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLabelPrt.Name = "nudiLabelPrt"
        Me.nudiLabelPrt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiLabelPrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiLabelPrt.Properties.Appearance.Options.UseFont = True
        Me.nudiLabelPrt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiLabelPrt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiLabelPrt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLabelPrt.Properties.EditFormat.FormatString = "N0"
        Me.nudiLabelPrt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLabelPrt.Properties.ShowCloseButton = True
        Me.nudiLabelPrt.Size = New System.Drawing.Size(68, 20)
        Me.nudiLabelPrt.TabIndex = 9
        Me.nudiLabelPrt.ToolTip = "Kiểu in nhãn:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0-Không in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Xem trước khi in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-In ngay" & _
    " ra máy in"
        '
        'JS_Label8
        '
        Me.JS_Label8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label8.Appearance.Options.UseFont = True
        Me.JS_Label8.Location = New System.Drawing.Point(22, 174)
        Me.JS_Label8.Name = "JS_Label8"
        Me.JS_Label8.Size = New System.Drawing.Size(71, 14)
        Me.JS_Label8.TabIndex = 8
        Me.JS_Label8.Text = "Kiểu in nhãn:"
        '
        'cmbReportID
        '
        Me.cmbReportID.EditValue = ""
        Me.cmbReportID.EnterMoveNextControl = True
        Me.cmbReportID.IsCanEdit = True
        Me.cmbReportID.IsMenuHide = False
        Me.cmbReportID.Location = New System.Drawing.Point(98, 148)
        Me.cmbReportID.Name = "cmbReportID"
        Me.cmbReportID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbReportID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportID.Properties.Appearance.Options.UseFont = True
        Me.cmbReportID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbReportID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbReportID.Properties.DropDownRows = 10
        Me.cmbReportID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbReportID.Size = New System.Drawing.Size(151, 20)
        Me.cmbReportID.TabIndex = 7
        Me.cmbReportID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(22, 151)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(70, 14)
        Me.JS_Label6.TabIndex = 6
        Me.JS_Label6.Text = "Mẫu in nhãn:"
        '
        'chkIsScrap
        '
        Me.chkIsScrap.EnterMoveNextControl = True
        Me.chkIsScrap.IsCanEdit = True
        Me.chkIsScrap.Location = New System.Drawing.Point(20, 102)
        Me.chkIsScrap.Name = "chkIsScrap"
        Me.chkIsScrap.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsScrap.Properties.Appearance.Options.UseFont = True
        Me.chkIsScrap.Properties.AutoHeight = False
        Me.chkIsScrap.Properties.AutoWidth = True
        Me.chkIsScrap.Properties.Caption = "Có cân cả phế liệu"
        Me.chkIsScrap.Size = New System.Drawing.Size(123, 20)
        Me.chkIsScrap.TabIndex = 3
        Me.chkIsScrap.Value = 0
        '
        'nudBaudrate
        '
        Me.nudBaudrate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBaudrate.EnterMoveNextControl = True
        Me.nudBaudrate.FormatString = "N0"
        Me.nudBaudrate.IsCanEdit = True
        Me.nudBaudrate.Location = New System.Drawing.Point(333, 79)
        Me.nudBaudrate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudBaudrate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBaudrate.Name = "nudBaudrate"
        Me.nudBaudrate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudBaudrate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudBaudrate.Properties.Appearance.Options.UseFont = True
        Me.nudBaudrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudBaudrate.Properties.DisplayFormat.FormatString = "N0"
        Me.nudBaudrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBaudrate.Properties.EditFormat.FormatString = "N0"
        Me.nudBaudrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBaudrate.Properties.ShowCloseButton = True
        Me.nudBaudrate.Size = New System.Drawing.Size(68, 20)
        Me.nudBaudrate.TabIndex = 14
        Me.nudBaudrate.ToolTip = "1200" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2400" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4800" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9600" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "144" & _
    "00" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ". . . ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(276, 82)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label5.TabIndex = 13
        Me.JS_Label5.Text = "Baudrate:"
        '
        'txtTagsName
        '
        Me.txtTagsName.EditValue = ""
        Me.txtTagsName.EnterMoveNextControl = True
        Me.txtTagsName.IsASCII = False
        Me.txtTagsName.IsCanEdit = True
        Me.txtTagsName.Location = New System.Drawing.Point(118, 125)
        Me.txtTagsName.Name = "txtTagsName"
        Me.txtTagsName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTagsName.Properties.Appearance.Options.UseFont = True
        Me.txtTagsName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTagsName.Properties.MaxLength = 10
        Me.txtTagsName.Size = New System.Drawing.Size(131, 20)
        Me.txtTagsName.TabIndex = 5
        Me.txtTagsName.ToolTip = "Nhập từ khóa bao bì, phụ kiện, để phần mềm lọc mặc định."
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(22, 128)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(92, 14)
        Me.JS_Label1.TabIndex = 4
        Me.JS_Label1.Text = "Bao bì, phụ kiện:"
        '
        'txtPortName
        '
        Me.txtPortName.EditValue = ""
        Me.txtPortName.EnterMoveNextControl = True
        Me.txtPortName.IsASCII = False
        Me.txtPortName.IsCanEdit = True
        Me.txtPortName.Location = New System.Drawing.Point(333, 56)
        Me.txtPortName.Name = "txtPortName"
        Me.txtPortName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortName.Properties.Appearance.Options.UseFont = True
        Me.txtPortName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPortName.Properties.MaxLength = 10
        Me.txtPortName.Size = New System.Drawing.Size(68, 20)
        Me.txtPortName.TabIndex = 12
        Me.txtPortName.ToolTip = "Tên cổng COM"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(276, 59)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label2.TabIndex = 11
        Me.JS_Label2.Text = "SerailPort:"
        '
        'SS_frmSetup1
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 304)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmSetup1"
        Me.Text = "Thông số kết nối"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.chkIsPause2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSplitID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsQuant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPause1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMac.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsEmp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStopBits.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudParity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDataBits.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsRightToLeft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiLabelPrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsScrap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBaudrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTagsName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPortName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtPortName As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtTagsName As Libs.JS_TextBox
    Friend WithEvents nudBaudrate As Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents chkIsScrap As Libs.JS_CheckBox
    Friend WithEvents cmbReportID As Libs.JS_Combo
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents nudiLabelPrt As Libs.JS_CalcEdit
    Friend WithEvents JS_Label8 As Libs.JS_Label
    Friend WithEvents chkIsRightToLeft As Libs.JS_CheckBox
    Friend WithEvents nudStopBits As Libs.JS_CalcEdit
    Friend WithEvents JS_Label11 As Libs.JS_Label
    Friend WithEvents nudParity As Libs.JS_CalcEdit
    Friend WithEvents JS_Label10 As Libs.JS_Label
    Friend WithEvents nudDataBits As Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Libs.JS_Label
    Friend WithEvents chkIsPack As Libs.JS_CheckBox
    Friend WithEvents chkIsMac As Libs.JS_CheckBox
    Friend WithEvents chkIsEmp As Libs.JS_CheckBox
    Friend WithEvents slkUserID As Libs.JS_Search
    Friend WithEvents dgvUserID As Libs.JS_GridView
    Friend WithEvents txtUserName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents chkIsPause1 As Libs.JS_CheckBox
    Friend WithEvents chkIsQuant As Libs.JS_CheckBox
    Friend WithEvents txtSplitID As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents chkIsPause2 As Libs.JS_CheckBox
End Class
