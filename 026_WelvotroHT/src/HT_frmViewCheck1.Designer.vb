<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HT_frmViewCheck1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_frmViewCheck1))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.txtEmpID = New Welvotro.Libs.JS_TextButton()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtDepartID = New Welvotro.Libs.JS_TextButton()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.tabCheck = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.JS_GroupControl1.SuspendLayout
        CType(Me.txtEmpID.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtDepartID.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbBranchID.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.cmbPeriodID.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgcList,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.tabCheck,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tabCheck.SuspendLayout
        Me.page1.SuspendLayout
        Me.page2.SuspendLayout
        CType(Me.dgcDetail,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgvDetail,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.txtEmpID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label4)
        Me.JS_GroupControl1.Controls.Add(Me.txtDepartID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label3)
        Me.JS_GroupControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl1.Controls.Add(Me.cmbPeriodID)
        Me.JS_GroupControl1.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = false
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1078, 69)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Value = CType(0,Byte)
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.EnterMoveNextControl = true
        Me.txtEmpID.IsASCII = false
        Me.txtEmpID.IsCanEdit = false
        Me.txtEmpID.Location = New System.Drawing.Point(534, 35)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtEmpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmpID.Properties.MaxLength = 20
        Me.txtEmpID.Size = New System.Drawing.Size(120, 20)
        Me.txtEmpID.TabIndex = 7
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_Label4.Appearance.Options.UseFont = true
        Me.JS_Label4.Location = New System.Drawing.Point(470, 38)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label4.TabIndex = 6
        Me.JS_Label4.Text = "Nhân viên:"
        '
        'txtDepartID
        '
        Me.txtDepartID.EditValue = ""
        Me.txtDepartID.EnterMoveNextControl = true
        Me.txtDepartID.IsASCII = false
        Me.txtDepartID.IsCanEdit = false
        Me.txtDepartID.Location = New System.Drawing.Point(244, 35)
        Me.txtDepartID.Name = "txtDepartID"
        Me.txtDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepartID.Properties.MaxLength = 20
        Me.txtDepartID.Size = New System.Drawing.Size(100, 20)
        Me.txtDepartID.TabIndex = 3
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_Label3.Appearance.Options.UseFont = true
        Me.JS_Label3.Location = New System.Drawing.Point(189, 38)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label3.TabIndex = 2
        Me.JS_Label3.Text = "Bộ phận:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = ""
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = true
        Me.cmbBranchID.IsCanEdit = false
        Me.cmbBranchID.IsMenuHide = false
        Me.cmbBranchID.Location = New System.Drawing.Point(394, 35)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbBranchID.Properties.Appearance.Options.UseFont = true
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.DropDownRows = 10
        Me.cmbBranchID.Properties.UseDropDownRowsAsMaxCount = true
        Me.cmbBranchID.Size = New System.Drawing.Size(70, 20)
        Me.cmbBranchID.TabIndex = 5
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_Label2.Appearance.Options.UseFont = true
        Me.JS_Label2.Location = New System.Drawing.Point(350, 38)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(38, 14)
        Me.JS_Label2.TabIndex = 4
        Me.JS_Label2.Text = "Đơn vị:"
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.ComboID = ""
        Me.cmbPeriodID.DataSource = Nothing
        Me.cmbPeriodID.EditValue = ""
        Me.cmbPeriodID.EnterMoveNextControl = true
        Me.cmbPeriodID.IsCanEdit = false
        Me.cmbPeriodID.IsMenuHide = false
        Me.cmbPeriodID.Location = New System.Drawing.Point(84, 35)
        Me.cmbPeriodID.MenuID = ""
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbPeriodID.Properties.Appearance.Options.UseFont = true
        Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID.Properties.DropDownRows = 10
        Me.cmbPeriodID.Properties.UseDropDownRowsAsMaxCount = true
        Me.cmbPeriodID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_Label1.Appearance.Options.UseFont = true
        Me.JS_Label1.Location = New System.Drawing.Point(25, 38)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Kỳ lương:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = true
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"),System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Kiểm tra"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = true
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = true
        Me.JS_ActionBar1.CloseEnable = true
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"),System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = true
        Me.JS_ActionBar1.DelEnable = true
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"),System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = false
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = true
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"),System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = false
        Me.JS_ActionBar1.IsShowAlert = true
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 72)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = true
        Me.JS_ActionBar1.NaviVisible = true
        Me.JS_ActionBar1.PrintEnable = true
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"),System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = false
        Me.JS_ActionBar1.SaveEnable = true
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"),System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = false
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = true
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"),System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = false
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(37, 34)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(400, 200)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'tabCheck
        '
        Me.tabCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCheck.Location = New System.Drawing.Point(3, 110)
        Me.tabCheck.Name = "tabCheck"
        Me.tabCheck.SelectedTabPage = Me.page1
        Me.tabCheck.Size = New System.Drawing.Size(1078, 498)
        Me.tabCheck.TabIndex = 3
        Me.tabCheck.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcList)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(1076, 472)
        Me.page1.Text = "Lỗi chấm công"
        '
        'page2
        '
        Me.page2.Controls.Add(Me.dgcDetail)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(1076, 472)
        Me.page2.Text = "Chi tiết chấm công"
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(103, 48)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(400, 200)
        Me.dgcDetail.TabIndex = 3
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.Name = "dgvDetail"
        '
        'HT_frmViewCheck1
        '
        Me.Appearance.Options.UseFont = true
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.tabCheck)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HT_frmViewCheck1"
        Me.Text = "Kiểm tra công thời gian"
        CType(Me.JS_GroupControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.JS_GroupControl1.ResumeLayout(false)
        Me.JS_GroupControl1.PerformLayout
        CType(Me.txtEmpID.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtDepartID.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbBranchID.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cmbPeriodID.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgcList,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.tabCheck,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabCheck.ResumeLayout(false)
        Me.page1.ResumeLayout(false)
        Me.page2.ResumeLayout(false)
        CType(Me.dgcDetail,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvDetail,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents cmbPeriodID As Libs.JS_Combo
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents tabCheck As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents txtDepartID As Libs.JS_TextButton
    Friend WithEvents txtEmpID As Libs.JS_TextButton
    Friend WithEvents JS_Label4 As Libs.JS_Label
End Class
