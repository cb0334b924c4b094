<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HT_frmMachineTime1Sql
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_frmMachineTime1Sql))
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnTool = New Welvotro.Libs.JS_Button()
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.btnSvr = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.btnSQL = New Welvotro.Libs.JS_Button()
        Me.btnDel = New Welvotro.Libs.JS_Button()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_FindBar1.Appearance.Options.UseFont = True
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(811, 3)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(270, 655)
        Me.JS_FindBar1.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnTool)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(805, 34)
        Me.JS_PanelControl1.TabIndex = 1
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnTool
        '
        Me.btnTool.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTool.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTool.Appearance.Options.UseFont = True
        Me.btnTool.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTool.ImageOptions.Image = CType(resources.GetObject("btnTool.ImageOptions.Image"), System.Drawing.Image)
        Me.btnTool.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnTool.IsCanEdit = False
        Me.btnTool.Location = New System.Drawing.Point(774, 7)
        Me.btnTool.MenuStrip = Nothing
        Me.btnTool.Name = "btnTool"
        Me.btnTool.Size = New System.Drawing.Size(20, 20)
        Me.btnTool.TabIndex = 10
        Me.btnTool.TabStop = False
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.EditValue = ""
        Me.cmbPeriodID.EnterMoveNextControl = True
        Me.cmbPeriodID.IsCanEdit = False
        Me.cmbPeriodID.IsMenuHide = False
        Me.cmbPeriodID.Location = New System.Drawing.Point(110, 7)
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID.Properties.MaxLength = 5
        Me.cmbPeriodID.Properties.NullText = ""
        Me.cmbPeriodID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID.TabIndex = 9
        Me.cmbPeriodID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(23, 10)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl9.TabIndex = 8
        Me.LabelControl9.Text = "Kỳ chấm công:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.JS_Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.JS_Label1.Location = New System.Drawing.Point(808, 3)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(3, 655)
        Me.JS_Label1.TabIndex = 2
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = My.Resources.Resources.Excel
        Me.JS_ActionBar1.AddText = "Excel"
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
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 620)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = False
        Me.JS_ActionBar1.Size = New System.Drawing.Size(805, 38)
        Me.JS_ActionBar1.TabIndex = 3
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 37)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(805, 583)
        Me.dgcList.TabIndex = 4
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.btnSvr)
        Me.flpTools.Controls.Add(Me.btnExcel)
        Me.flpTools.Controls.Add(Me.btnSQL)
        Me.flpTools.Controls.Add(Me.btnDel)
        Me.flpTools.Location = New System.Drawing.Point(318, 102)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Center
        Me.flpTools.OwnerControl = Me.dgcList
        Me.flpTools.ParentForm = Me
        Me.flpTools.Size = New System.Drawing.Size(200, 250)
        Me.flpTools.TabIndex = 5
        '
        'btnSvr
        '
        Me.btnSvr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSvr.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSvr.Appearance.Options.UseFont = True
        Me.btnSvr.Appearance.Options.UseTextOptions = True
        Me.btnSvr.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSvr.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSvr.ImageOptions.Image = CType(resources.GetObject("btnSvr.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSvr.IsCanEdit = False
        Me.btnSvr.Location = New System.Drawing.Point(16, 218)
        Me.btnSvr.MenuStrip = Nothing
        Me.btnSvr.Name = "btnSvr"
        Me.btnSvr.Size = New System.Drawing.Size(168, 23)
        Me.btnSvr.TabIndex = 3
        Me.btnSvr.Text = "Thông số kết nối Data Mcc"
        Me.btnSvr.ToolTip = "Thông số kết nối Data Mcc"
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Appearance.Options.UseFont = True
        Me.btnExcel.Appearance.Options.UseTextOptions = True
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(16, 44)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(168, 23)
        Me.btnExcel.TabIndex = 2
        Me.btnExcel.Text = "Lấy dữ liệu từ Excel"
        '
        'btnSQL
        '
        Me.btnSQL.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSQL.Appearance.Options.UseFont = True
        Me.btnSQL.Appearance.Options.UseTextOptions = True
        Me.btnSQL.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnSQL.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSQL.ImageOptions.Image = CType(resources.GetObject("btnSQL.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSQL.IsCanEdit = False
        Me.btnSQL.Location = New System.Drawing.Point(17, 15)
        Me.btnSQL.MenuStrip = Nothing
        Me.btnSQL.Name = "btnSQL"
        Me.btnSQL.Size = New System.Drawing.Size(168, 23)
        Me.btnSQL.TabIndex = 1
        Me.btnSQL.Text = "Lấy dữ liệu từ Data Mcc"
        Me.btnSQL.ToolTip = "Lấy dữ liệu từ Data Mcc"
        '
        'btnDel
        '
        Me.btnDel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Appearance.Options.UseFont = True
        Me.btnDel.Appearance.Options.UseTextOptions = True
        Me.btnDel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnDel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDel.ImageOptions.Image = CType(resources.GetObject("btnDel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDel.IsCanEdit = False
        Me.btnDel.Location = New System.Drawing.Point(17, 73)
        Me.btnDel.MenuStrip = Nothing
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(168, 23)
        Me.btnDel.TabIndex = 0
        Me.btnDel.Text = "Xóa dữ liệu chấm công"
        '
        'HT_frmMachineTime1Sql
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.flpTools)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.JS_FindBar1)
        Me.Name = "HT_frmMachineTime1Sql"
        Me.Text = "Dữ liệu máy chấm công 1"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_FindBar1 As libs.JS_FindBar
    Friend WithEvents JS_PanelControl1 As libs.JS_PanelControl
    Friend WithEvents JS_Label1 As libs.JS_Label
    Friend WithEvents JS_ActionBar1 As libs.JS_ActionBar
    Friend WithEvents dgcList As libs.JS_GridControl
    Friend WithEvents dgvList As libs.JS_GridView
    Friend WithEvents cmbPeriodID As libs.JS_Combo
    Friend WithEvents LabelControl9 As libs.JS_Label
    Friend WithEvents btnTool As libs.JS_Button
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnDel As libs.JS_Button
    Friend WithEvents btnSQL As libs.JS_Button
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents btnSvr As Libs.JS_Button
End Class
