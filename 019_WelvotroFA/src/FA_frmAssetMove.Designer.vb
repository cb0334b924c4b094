<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FA_frmAssetMove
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FA_frmAssetMove))
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtAssetID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.txtAssetName1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.txtRemark2 = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbCostID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbJobID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.cmbProjID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbExpAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtBranchID = New Welvotro.Libs.JS_TextBox()
        Me.cmbDepartID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.cldMoveDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.txtRowID = New Welvotro.Libs.JS_TextBox()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssetID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssetName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMoveDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMoveDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 155)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(778, 403)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = CType(0, Byte)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 117)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(778, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'txtAssetID
        '
        Me.txtAssetID.EditValue = ""
        Me.txtAssetID.Enabled = False
        Me.txtAssetID.EnterMoveNextControl = True
        Me.txtAssetID.IsASCII = True
        Me.txtAssetID.IsCanEdit = False
        Me.txtAssetID.Location = New System.Drawing.Point(108, 12)
        Me.txtAssetID.Name = "txtAssetID"
        Me.txtAssetID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssetID.Properties.MaxLength = 15
        Me.txtAssetID.Size = New System.Drawing.Size(100, 20)
        Me.txtAssetID.TabIndex = 1
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(13, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Mã (thẻ )tài sản:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(13, 38)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl8.TabIndex = 3
        Me.LabelControl8.Text = "Ngày di chuyển:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'txtAssetName1
        '
        Me.txtAssetName1.EditValue = ""
        Me.txtAssetName1.Enabled = False
        Me.txtAssetName1.EnterMoveNextControl = True
        Me.txtAssetName1.IsASCII = False
        Me.txtAssetName1.IsCanEdit = False
        Me.txtAssetName1.Location = New System.Drawing.Point(216, 12)
        Me.txtAssetName1.Name = "txtAssetName1"
        Me.txtAssetName1.Properties.MaxLength = 250
        Me.txtAssetName1.Size = New System.Drawing.Size(321, 20)
        Me.txtAssetName1.TabIndex = 2
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.txtRowID)
        Me.JS_PanelControl2.Controls.Add(Me.txtRemark2)
        Me.JS_PanelControl2.Controls.Add(Me.txtRemark1)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl2.Controls.Add(Me.cmbCostID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl2.Controls.Add(Me.cmbJobID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl2.Controls.Add(Me.cmbProjID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl2.Controls.Add(Me.cmbExpAcctID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl2.Controls.Add(Me.txtBranchID)
        Me.JS_PanelControl2.Controls.Add(Me.cmbDepartID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl2.Controls.Add(Me.cldMoveDate1)
        Me.JS_PanelControl2.Controls.Add(Me.txtAssetName1)
        Me.JS_PanelControl2.Controls.Add(Me.txtAssetID)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl2.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(778, 114)
        Me.JS_PanelControl2.TabIndex = 0
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsASCII = False
        Me.txtRemark2.IsCanEdit = True
        Me.txtRemark2.Location = New System.Drawing.Point(108, 81)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.MaxLength = 250
        Me.txtRemark2.Size = New System.Drawing.Size(429, 20)
        Me.txtRemark2.TabIndex = 11
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsASCII = False
        Me.txtRemark1.IsCanEdit = True
        Me.txtRemark1.Location = New System.Drawing.Point(108, 58)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.MaxLength = 250
        Me.txtRemark1.Size = New System.Drawing.Size(429, 20)
        Me.txtRemark1.TabIndex = 10
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(13, 61)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl7.TabIndex = 9
        Me.LabelControl7.Text = "Ghi chú:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'cmbCostID
        '
        Me.cmbCostID.ComboID = ""
        Me.cmbCostID.DataSource = Nothing
        Me.cmbCostID.EditValue = ""
        Me.cmbCostID.EnterMoveNextControl = True
        Me.cmbCostID.IsCanEdit = True
        Me.cmbCostID.IsMenuHide = False
        Me.cmbCostID.Location = New System.Drawing.Point(649, 81)
        Me.cmbCostID.MenuID = ""
        Me.cmbCostID.Name = "cmbCostID"
        Me.cmbCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCostID.Size = New System.Drawing.Size(100, 20)
        Me.cmbCostID.TabIndex = 19
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(545, 84)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl6.TabIndex = 18
        Me.LabelControl6.Text = "Khoản mục phí:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'cmbJobID
        '
        Me.cmbJobID.ComboID = ""
        Me.cmbJobID.DataSource = Nothing
        Me.cmbJobID.EditValue = ""
        Me.cmbJobID.EnterMoveNextControl = True
        Me.cmbJobID.IsCanEdit = True
        Me.cmbJobID.IsMenuHide = False
        Me.cmbJobID.Location = New System.Drawing.Point(649, 58)
        Me.cmbJobID.MenuID = ""
        Me.cmbJobID.Name = "cmbJobID"
        Me.cmbJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbJobID.Size = New System.Drawing.Size(100, 20)
        Me.cmbJobID.TabIndex = 17
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(545, 61)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl5.TabIndex = 16
        Me.LabelControl5.Text = "Trung tâm chi phí:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'cmbProjID
        '
        Me.cmbProjID.ComboID = ""
        Me.cmbProjID.DataSource = Nothing
        Me.cmbProjID.EditValue = ""
        Me.cmbProjID.EnterMoveNextControl = True
        Me.cmbProjID.IsCanEdit = True
        Me.cmbProjID.IsMenuHide = False
        Me.cmbProjID.Location = New System.Drawing.Point(649, 35)
        Me.cmbProjID.MenuID = ""
        Me.cmbProjID.Name = "cmbProjID"
        Me.cmbProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbProjID.Size = New System.Drawing.Size(100, 20)
        Me.cmbProjID.TabIndex = 15
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(545, 38)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "Dự án:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'cmbExpAcctID
        '
        Me.cmbExpAcctID.ComboID = ""
        Me.cmbExpAcctID.DataSource = Nothing
        Me.cmbExpAcctID.EditValue = ""
        Me.cmbExpAcctID.EnterMoveNextControl = True
        Me.cmbExpAcctID.IsCanEdit = True
        Me.cmbExpAcctID.IsMenuHide = False
        Me.cmbExpAcctID.Location = New System.Drawing.Point(649, 12)
        Me.cmbExpAcctID.MenuID = ""
        Me.cmbExpAcctID.Name = "cmbExpAcctID"
        Me.cmbExpAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbExpAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbExpAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbExpAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbExpAcctID.TabIndex = 13
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(545, 15)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Tài khoản chi phí:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(411, 38)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Đơn vị:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtBranchID
        '
        Me.txtBranchID.EditValue = ""
        Me.txtBranchID.Enabled = False
        Me.txtBranchID.EnterMoveNextControl = True
        Me.txtBranchID.IsASCII = False
        Me.txtBranchID.IsCanEdit = False
        Me.txtBranchID.Location = New System.Drawing.Point(475, 35)
        Me.txtBranchID.Name = "txtBranchID"
        Me.txtBranchID.Size = New System.Drawing.Size(62, 20)
        Me.txtBranchID.TabIndex = 8
        '
        'cmbDepartID
        '
        Me.cmbDepartID.ComboID = ""
        Me.cmbDepartID.DataSource = Nothing
        Me.cmbDepartID.EditValue = ""
        Me.cmbDepartID.EnterMoveNextControl = True
        Me.cmbDepartID.IsCanEdit = True
        Me.cmbDepartID.IsMenuHide = False
        Me.cmbDepartID.Location = New System.Drawing.Point(305, 35)
        Me.cmbDepartID.MenuID = ""
        Me.cmbDepartID.Name = "cmbDepartID"
        Me.cmbDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDepartID.Size = New System.Drawing.Size(100, 20)
        Me.cmbDepartID.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(216, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Bộ phận (mới):"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'cldMoveDate1
        '
        Me.cldMoveDate1.EditValue = Nothing
        Me.cldMoveDate1.EnterMoveNextControl = True
        Me.cldMoveDate1.IsCanEdit = True
        Me.cldMoveDate1.Location = New System.Drawing.Point(108, 35)
        Me.cldMoveDate1.Name = "cldMoveDate1"
        Me.cldMoveDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldMoveDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldMoveDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldMoveDate1.TabIndex = 4
        '
        'txtRowID
        '
        Me.txtRowID.EditValue = ""
        Me.txtRowID.Enabled = False
        Me.txtRowID.EnterMoveNextControl = True
        Me.txtRowID.IsASCII = False
        Me.txtRowID.IsCanEdit = False
        Me.txtRowID.Location = New System.Drawing.Point(5, 81)
        Me.txtRowID.Name = "txtRowID"
        Me.txtRowID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRowID.Properties.MaxLength = 15
        Me.txtRowID.Size = New System.Drawing.Size(100, 20)
        Me.txtRowID.TabIndex = 20
        '
        'FA_frmAssetMove
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl2)
        Me.Name = "FA_frmAssetMove"
        Me.Text = "Bộ phận sử dụng"
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbExpAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMoveDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMoveDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents txtAssetName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAssetID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_PanelControl2 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents cmbCostID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbJobID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbProjID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbExpAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBranchID As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbDepartID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents cldMoveDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents txtRemark2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRowID As Welvotro.Libs.JS_TextBox
End Class
