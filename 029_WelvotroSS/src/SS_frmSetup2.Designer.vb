<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmSetup2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmSetup2))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsPause2 = New Welvotro.Libs.JS_CheckBox()
        Me.nudiCountPrt = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtSplitID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.chkIsPause1 = New Welvotro.Libs.JS_CheckBox()
        Me.slkUserID = New Welvotro.Libs.JS_Search()
        Me.dgvUserID = New Welvotro.Libs.JS_GridView()
        Me.txtUserName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.nudStopBits = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label11 = New Welvotro.Libs.JS_Label()
        Me.nudParity = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label10 = New Welvotro.Libs.JS_Label()
        Me.nudDataBits = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label9 = New Welvotro.Libs.JS_Label()
        Me.chkIsRightToLeft = New Welvotro.Libs.JS_CheckBox()
        Me.nudBaudrate = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtPortName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsPause2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiCountPrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSplitID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPause1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStopBits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudParity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDataBits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsRightToLeft.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBaudrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 292)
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
        Me.JS_PanelControl1.Controls.Add(Me.nudiCountPrt)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtSplitID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPause1)
        Me.JS_PanelControl1.Controls.Add(Me.slkUserID)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.nudStopBits)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label11)
        Me.JS_PanelControl1.Controls.Add(Me.nudParity)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label10)
        Me.JS_PanelControl1.Controls.Add(Me.nudDataBits)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label9)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsRightToLeft)
        Me.JS_PanelControl1.Controls.Add(Me.nudBaudrate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtPortName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(424, 283)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsPause2
        '
        Me.chkIsPause2.EnterMoveNextControl = True
        Me.chkIsPause2.IsCanEdit = True
        Me.chkIsPause2.Location = New System.Drawing.Point(83, 223)
        Me.chkIsPause2.Name = "chkIsPause2"
        Me.chkIsPause2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPause2.Properties.Appearance.Options.UseFont = True
        Me.chkIsPause2.Properties.AutoHeight = False
        Me.chkIsPause2.Properties.AutoWidth = True
        Me.chkIsPause2.Properties.Caption = "Cho phép tự nhập số cân Xe ra"
        Me.chkIsPause2.Size = New System.Drawing.Size(195, 20)
        Me.chkIsPause2.TabIndex = 19
        Me.chkIsPause2.Value = 0
        '
        'nudiCountPrt
        '
        Me.nudiCountPrt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiCountPrt.EnterMoveNextControl = True
        Me.nudiCountPrt.FormatString = "N0"
        Me.nudiCountPrt.IsCanEdit = True
        Me.nudiCountPrt.Location = New System.Drawing.Point(193, 249)
        Me.nudiCountPrt.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudiCountPrt.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiCountPrt.Name = "nudiCountPrt"
        Me.nudiCountPrt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiCountPrt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiCountPrt.Properties.Appearance.Options.UseFont = True
        Me.nudiCountPrt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiCountPrt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiCountPrt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiCountPrt.Properties.EditFormat.FormatString = "N0"
        Me.nudiCountPrt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiCountPrt.Properties.ShowCloseButton = True
        Me.nudiCountPrt.Size = New System.Drawing.Size(53, 20)
        Me.nudiCountPrt.TabIndex = 18
        Me.nudiCountPrt.ToolTip = "0 - None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - One" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Two" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - OnePointFive"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(82, 252)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(105, 14)
        Me.JS_Label1.TabIndex = 17
        Me.JS_Label1.Text = "Số tờ/phiếu cần in:"
        '
        'txtSplitID
        '
        Me.txtSplitID.EditValue = ""
        Me.txtSplitID.EnterMoveNextControl = True
        Me.txtSplitID.IsASCII = False
        Me.txtSplitID.IsCanEdit = True
        Me.txtSplitID.Location = New System.Drawing.Point(178, 171)
        Me.txtSplitID.Name = "txtSplitID"
        Me.txtSplitID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSplitID.Properties.Appearance.Options.UseFont = True
        Me.txtSplitID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtSplitID.Properties.MaxLength = 10
        Me.txtSplitID.Size = New System.Drawing.Size(68, 20)
        Me.txtSplitID.TabIndex = 15
        Me.txtSplitID.ToolTip = "Cân trọng tải lớn: +" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cân trọng tải nhỏ: =" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cân tiểu ly (đvt l" & _
            "à Gam): g"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(82, 174)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label3.TabIndex = 14
        Me.JS_Label3.Text = "Ký tự đánh dấu:"
        '
        'chkIsPause1
        '
        Me.chkIsPause1.EnterMoveNextControl = True
        Me.chkIsPause1.IsCanEdit = True
        Me.chkIsPause1.Location = New System.Drawing.Point(82, 197)
        Me.chkIsPause1.Name = "chkIsPause1"
        Me.chkIsPause1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsPause1.Properties.Appearance.Options.UseFont = True
        Me.chkIsPause1.Properties.AutoHeight = False
        Me.chkIsPause1.Properties.AutoWidth = True
        Me.chkIsPause1.Properties.Caption = "Cho phép tự nhập số cân Xe vào"
        Me.chkIsPause1.Size = New System.Drawing.Size(204, 20)
        Me.chkIsPause1.TabIndex = 16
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
        Me.slkUserID.TabIndex = 1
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
        Me.txtUserName.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tài khoản:"
        '
        'nudStopBits
        '
        Me.nudStopBits.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudStopBits.EnterMoveNextControl = True
        Me.nudStopBits.FormatString = "N0"
        Me.nudStopBits.IsCanEdit = True
        Me.nudStopBits.Location = New System.Drawing.Point(178, 148)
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
        Me.nudStopBits.TabIndex = 13
        Me.nudStopBits.ToolTip = "0 - None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - One" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Two" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - OnePointFive"
        '
        'JS_Label11
        '
        Me.JS_Label11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label11.Appearance.Options.UseFont = True
        Me.JS_Label11.Location = New System.Drawing.Point(121, 151)
        Me.JS_Label11.Name = "JS_Label11"
        Me.JS_Label11.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label11.TabIndex = 12
        Me.JS_Label11.Text = "StopBits:"
        '
        'nudParity
        '
        Me.nudParity.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudParity.EnterMoveNextControl = True
        Me.nudParity.FormatString = "N0"
        Me.nudParity.IsCanEdit = True
        Me.nudParity.Location = New System.Drawing.Point(178, 125)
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
        Me.nudParity.TabIndex = 11
        Me.nudParity.ToolTip = "0 - None" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - Odd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Even" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - Mark" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 - Space"
        '
        'JS_Label10
        '
        Me.JS_Label10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label10.Appearance.Options.UseFont = True
        Me.JS_Label10.Location = New System.Drawing.Point(121, 128)
        Me.JS_Label10.Name = "JS_Label10"
        Me.JS_Label10.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label10.TabIndex = 10
        Me.JS_Label10.Text = "Parity:"
        '
        'nudDataBits
        '
        Me.nudDataBits.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDataBits.EnterMoveNextControl = True
        Me.nudDataBits.FormatString = "N0"
        Me.nudDataBits.IsCanEdit = True
        Me.nudDataBits.Location = New System.Drawing.Point(178, 102)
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
        Me.nudDataBits.TabIndex = 9
        Me.nudDataBits.ToolTip = "5, 6, 7, 8"
        '
        'JS_Label9
        '
        Me.JS_Label9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label9.Appearance.Options.UseFont = True
        Me.JS_Label9.Location = New System.Drawing.Point(121, 105)
        Me.JS_Label9.Name = "JS_Label9"
        Me.JS_Label9.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label9.TabIndex = 8
        Me.JS_Label9.Text = "DataBits:"
        '
        'chkIsRightToLeft
        '
        Me.chkIsRightToLeft.EnterMoveNextControl = True
        Me.chkIsRightToLeft.IsCanEdit = True
        Me.chkIsRightToLeft.Location = New System.Drawing.Point(82, 34)
        Me.chkIsRightToLeft.Name = "chkIsRightToLeft"
        Me.chkIsRightToLeft.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsRightToLeft.Properties.Appearance.Options.UseFont = True
        Me.chkIsRightToLeft.Properties.AutoHeight = False
        Me.chkIsRightToLeft.Properties.AutoWidth = True
        Me.chkIsRightToLeft.Properties.Caption = "Đảo dữ liệu nhận COM"
        Me.chkIsRightToLeft.Size = New System.Drawing.Size(145, 20)
        Me.chkIsRightToLeft.TabIndex = 3
        Me.chkIsRightToLeft.ToolTip = "Đảo ngược chuỗi nhận được từ cổng COM"
        Me.chkIsRightToLeft.Value = 0
        '
        'nudBaudrate
        '
        Me.nudBaudrate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBaudrate.EnterMoveNextControl = True
        Me.nudBaudrate.FormatString = "N0"
        Me.nudBaudrate.IsCanEdit = True
        Me.nudBaudrate.Location = New System.Drawing.Point(178, 79)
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
        Me.nudBaudrate.TabIndex = 7
        Me.nudBaudrate.ToolTip = "1200" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2400" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4800" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9600" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14400" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ". . . ." & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(121, 82)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label5.TabIndex = 6
        Me.JS_Label5.Text = "Baudrate:"
        '
        'txtPortName
        '
        Me.txtPortName.EditValue = ""
        Me.txtPortName.EnterMoveNextControl = True
        Me.txtPortName.IsASCII = False
        Me.txtPortName.IsCanEdit = True
        Me.txtPortName.Location = New System.Drawing.Point(178, 56)
        Me.txtPortName.Name = "txtPortName"
        Me.txtPortName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortName.Properties.Appearance.Options.UseFont = True
        Me.txtPortName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPortName.Properties.MaxLength = 10
        Me.txtPortName.Size = New System.Drawing.Size(68, 20)
        Me.txtPortName.TabIndex = 5
        Me.txtPortName.ToolTip = "Tên cổng COM"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(121, 59)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(55, 14)
        Me.JS_Label2.TabIndex = 4
        Me.JS_Label2.Text = "SerailPort:"
        '
        'SS_frmSetup2
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 333)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "SS_frmSetup2"
        Me.Text = "Thông số kết nối cân"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.chkIsPause2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiCountPrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSplitID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsPause1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStopBits.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudParity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDataBits.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsRightToLeft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBaudrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPortName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtPortName As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents nudBaudrate As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsRightToLeft As Welvotro.Libs.JS_CheckBox
    Friend WithEvents nudStopBits As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label11 As Welvotro.Libs.JS_Label
    Friend WithEvents nudParity As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label10 As Welvotro.Libs.JS_Label
    Friend WithEvents nudDataBits As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label9 As Welvotro.Libs.JS_Label
    Friend WithEvents slkUserID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvUserID As Welvotro.Libs.JS_GridView
    Friend WithEvents txtUserName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsPause1 As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtSplitID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiCountPrt As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsPause2 As Welvotro.Libs.JS_CheckBox
End Class
