<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PM_frmReceiveCP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_frmReceiveCP))
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.cmbPRTypeID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtPayer = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbCashAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtDocumentID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsPrintCP = New Welvotro.Libs.JS_CheckBox()
        Me.nudOrglAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtBranchID = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectID = New Welvotro.Libs.JS_TextBox()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.bgrWorker = New System.ComponentModel.BackgroundWorker()
        Me.slkPayerID = New Welvotro.Libs.JS_Search()
        Me.dgvDebtObjID = New Welvotro.Libs.JS_GridView()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPRTypeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPayer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCashAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsPrintCP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkPayerID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(112, 127)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(468, 20)
        Me.txtMemo2.TabIndex = 19
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(112, 104)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(468, 20)
        Me.txtMemo1.TabIndex = 18
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(12, 107)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl17.TabIndex = 17
        Me.LabelControl17.Text = "Diễn giải:"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(12, 61)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl15.TabIndex = 11
        Me.LabelControl15.Text = "Đơn vị nhận tiền:"
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.EditValue = New Date(2017, 10, 3, 0, 0, 0, 0)
        Me.cldDocumentDate.EnterMoveNextControl = True
        Me.cldDocumentDate.IsCanEdit = True
        Me.cldDocumentDate.Location = New System.Drawing.Point(303, 12)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDocumentDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDocumentDate.TabIndex = 4
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(411, 15)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl13.TabIndex = 5
        Me.LabelControl13.Text = "Đơn vị:"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(244, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl12.TabIndex = 3
        Me.LabelControl12.Text = "Ngày lập:"
        '
        'cmbPRTypeID
        '
        Me.cmbPRTypeID.EditValue = ""
        Me.cmbPRTypeID.EnterMoveNextControl = True
        Me.cmbPRTypeID.IsCanEdit = True
        Me.cmbPRTypeID.IsMenuHide = False
        Me.cmbPRTypeID.Location = New System.Drawing.Point(303, 35)
        Me.cmbPRTypeID.Name = "cmbPRTypeID"
        Me.cmbPRTypeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPRTypeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPRTypeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPRTypeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPRTypeID.Properties.MaxLength = 10
        Me.cmbPRTypeID.Properties.NullText = ""
        Me.cmbPRTypeID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPRTypeID.TabIndex = 10
        Me.cmbPRTypeID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(244, 39)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl5.TabIndex = 9
        Me.LabelControl5.Text = "Lý do chi:"
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = True
        Me.btnAutoID.Location = New System.Drawing.Point(217, 12)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtPayer
        '
        Me.txtPayer.EditValue = ""
        Me.txtPayer.EnterMoveNextControl = True
        Me.txtPayer.IsASCII = False
        Me.txtPayer.IsCanEdit = True
        Me.txtPayer.Location = New System.Drawing.Point(244, 81)
        Me.txtPayer.Name = "txtPayer"
        Me.txtPayer.Properties.MaxLength = 250
        Me.txtPayer.Size = New System.Drawing.Size(336, 20)
        Me.txtPayer.TabIndex = 16
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 84)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(92, 14)
        Me.LabelControl2.TabIndex = 14
        Me.LabelControl2.Text = "Người nhận tiền:"
        '
        'cmbCashAcctID
        '
        Me.cmbCashAcctID.EditValue = ""
        Me.cmbCashAcctID.EnterMoveNextControl = True
        Me.cmbCashAcctID.IsCanEdit = True
        Me.cmbCashAcctID.IsMenuHide = False
        Me.cmbCashAcctID.Location = New System.Drawing.Point(112, 35)
        Me.cmbCashAcctID.Name = "cmbCashAcctID"
        Me.cmbCashAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCashAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCashAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCashAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCashAcctID.Properties.MaxLength = 20
        Me.cmbCashAcctID.Properties.NullText = ""
        Me.cmbCashAcctID.Size = New System.Drawing.Size(125, 20)
        Me.cmbCashAcctID.TabIndex = 8
        Me.cmbCashAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Tài khoản tiền:"
        '
        'txtDocumentID
        '
        Me.txtDocumentID.EditValue = ""
        Me.txtDocumentID.EnterMoveNextControl = True
        Me.txtDocumentID.IsASCII = True
        Me.txtDocumentID.IsCanEdit = False
        Me.txtDocumentID.Location = New System.Drawing.Point(112, 12)
        Me.txtDocumentID.Name = "txtDocumentID"
        Me.txtDocumentID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDocumentID.Properties.MaxLength = 15
        Me.txtDocumentID.Size = New System.Drawing.Size(102, 20)
        Me.txtDocumentID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(12, 15)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(74, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Số chứng từ:"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.slkPayerID)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPrintCP)
        Me.JS_PanelControl1.Controls.Add(Me.nudOrglAmt)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectName)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectID)
        Me.JS_PanelControl1.Controls.Add(Me.txtMemo2)
        Me.JS_PanelControl1.Controls.Add(Me.txtMemo1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl17)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl15)
        Me.JS_PanelControl1.Controls.Add(Me.cldDocumentDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl13)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPRTypeID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.btnAutoID)
        Me.JS_PanelControl1.Controls.Add(Me.txtPayer)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbCashAcctID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtDocumentID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(10, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(594, 212)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsPrintCP
        '
        Me.chkIsPrintCP.EnterMoveNextControl = True
        Me.chkIsPrintCP.IsCanEdit = False
        Me.chkIsPrintCP.Location = New System.Drawing.Point(409, 168)
        Me.chkIsPrintCP.Name = "chkIsPrintCP"
        Me.chkIsPrintCP.Properties.AutoHeight = False
        Me.chkIsPrintCP.Properties.AutoWidth = True
        Me.chkIsPrintCP.Properties.Caption = "In phiếu chi ngay sau khi lưu"
        Me.chkIsPrintCP.Size = New System.Drawing.Size(179, 20)
        Me.chkIsPrintCP.TabIndex = 22
        Me.chkIsPrintCP.Value = 0I
        '
        'nudOrglAmt
        '
        Me.nudOrglAmt.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglAmt.EnterMoveNextControl = True
        Me.nudOrglAmt.FormatString = "N0"
        Me.nudOrglAmt.IsCanEdit = True
        Me.nudOrglAmt.Location = New System.Drawing.Point(112, 162)
        Me.nudOrglAmt.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglAmt.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglAmt.Name = "nudOrglAmt"
        Me.nudOrglAmt.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglAmt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOrglAmt.Properties.Appearance.Options.UseFont = True
        Me.nudOrglAmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglAmt.Properties.DisplayFormat.FormatString = "N0"
        Me.nudOrglAmt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglAmt.Properties.EditFormat.FormatString = "N0"
        Me.nudOrglAmt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglAmt.Properties.ShowCloseButton = True
        Me.nudOrglAmt.Size = New System.Drawing.Size(291, 32)
        Me.nudOrglAmt.TabIndex = 21
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 171)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl4.TabIndex = 20
        Me.LabelControl4.Text = "Số tiền (VNĐ):"
        '
        'txtBranchID
        '
        Me.txtBranchID.EditValue = ""
        Me.txtBranchID.Enabled = False
        Me.txtBranchID.EnterMoveNextControl = True
        Me.txtBranchID.IsASCII = False
        Me.txtBranchID.IsCanEdit = False
        Me.txtBranchID.Location = New System.Drawing.Point(455, 12)
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Properties.ReadOnly = True
        Me.txtBranchID.Size = New System.Drawing.Size(125, 20)
        Me.txtBranchID.TabIndex = 6
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(244, 58)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.ReadOnly = True
        Me.txtObjectName.Size = New System.Drawing.Size(336, 20)
        Me.txtObjectName.TabIndex = 13
        '
        'txtObjectID
        '
        Me.txtObjectID.EditValue = ""
        Me.txtObjectID.Enabled = False
        Me.txtObjectID.EnterMoveNextControl = True
        Me.txtObjectID.IsASCII = False
        Me.txtObjectID.IsCanEdit = False
        Me.txtObjectID.Location = New System.Drawing.Point(112, 58)
        Me.txtObjectID.Name = "txtObjectID"
        Me.txtObjectID.Properties.ReadOnly = True
        Me.txtObjectID.Size = New System.Drawing.Size(125, 20)
        Me.txtObjectID.TabIndex = 12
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
        Me.JS_ActionBar1.CloseVisible = False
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
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(10, 232)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(594, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Không lưu"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'bgrWorker
        '
        '
        'slkPayerID
        '
        Me.slkPayerID.EnterMoveNextControl = True
        Me.slkPayerID.IsCanEdit = True
        Me.slkPayerID.IsMenuHide = False
        Me.slkPayerID.Location = New System.Drawing.Point(112, 81)
        Me.slkPayerID.Name = "slkPayerID"
        Me.slkPayerID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkPayerID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkPayerID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkPayerID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkPayerID.Properties.NullText = ""
        Me.slkPayerID.Properties.PopupView = Me.dgvDebtObjID
        Me.slkPayerID.Size = New System.Drawing.Size(125, 20)
        Me.slkPayerID.TabIndex = 15
        '
        'dgvDebtObjID
        '
        Me.dgvDebtObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDebtObjID.Name = "dgvDebtObjID"
        Me.dgvDebtObjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDebtObjID.OptionsView.ShowGroupPanel = False
        '
        'PM_frmReceiveCP
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 280)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "PM_frmReceiveCP"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "Thanh toán ngay"
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPRTypeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPayer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCashAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.chkIsPrintCP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkPayerID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl15 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPRTypeID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents btnAutoID As Welvotro.Libs.JS_Button
    Friend WithEvents txtPayer As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbCashAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtBranchID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtObjectName As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtObjectID As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudOrglAmt As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents chkIsPrintCP As Welvotro.Libs.JS_CheckBox
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkPayerID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDebtObjID As Welvotro.Libs.JS_GridView
End Class
