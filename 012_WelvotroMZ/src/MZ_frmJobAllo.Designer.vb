<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MZ_frmJobAllo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MZ_frmJobAllo))
        Me.dgcJob = New Welvotro.Libs.JS_GridControl()
        Me.dgvJob = New Welvotro.Libs.JS_GridView()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnData = New Welvotro.Libs.JS_Button()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.btnItem = New Welvotro.Libs.JS_Button()
        Me.btnAuto = New Welvotro.Libs.JS_Button()
        Me.txtJobName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtJobID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.dgcJob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtJobName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgcJob
        '
        Me.dgcJob.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgcJob.Location = New System.Drawing.Point(3, 79)
        Me.dgcJob.MainView = Me.dgvJob
        Me.dgcJob.Name = "dgcJob"
        Me.dgcJob.Size = New System.Drawing.Size(400, 448)
        Me.dgcJob.TabIndex = 1
        Me.dgcJob.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvJob})
        '
        'dgvJob
        '
        Me.dgvJob.CheckSelection = Nothing
        Me.dgvJob.DeliLocked = CType(0, Byte)
        Me.dgvJob.GridControl = Me.dgcJob
        Me.dgvJob.GridID = ""
        Me.dgvJob.IsCopyRight = False
        Me.dgvJob.IsCustomSelection = False
        Me.dgvJob.IsEnterFocus = False
        Me.dgvJob.IsRowHeader = True
        Me.dgvJob.MenuID = ""
        Me.dgvJob.MouseMoving = False
        Me.dgvJob.Name = "dgvJob"
        Me.dgvJob.SetFocusCol = 0
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.Location = New System.Drawing.Point(408, 79)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(679, 448)
        Me.dgcItem.TabIndex = 3
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.CheckSelection = Nothing
        Me.dgvItem.DeliLocked = CType(0, Byte)
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.GridID = ""
        Me.dgvItem.IsCopyRight = False
        Me.dgvItem.IsCustomSelection = False
        Me.dgvItem.IsEnterFocus = False
        Me.dgvItem.IsRowHeader = True
        Me.dgvItem.MenuID = ""
        Me.dgvItem.MouseMoving = False
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.SetFocusCol = 0
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Location = New System.Drawing.Point(403, 79)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(5, 448)
        Me.SplitterControl1.TabIndex = 2
        Me.SplitterControl1.TabStop = False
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 527)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1084, 38)
        Me.JS_ActionBar1.TabIndex = 4
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnData)
        Me.JS_PanelControl1.Controls.Add(Me.AP_PeriodDate1)
        Me.JS_PanelControl1.Controls.Add(Me.btnExcel)
        Me.JS_PanelControl1.Controls.Add(Me.btnItem)
        Me.JS_PanelControl1.Controls.Add(Me.btnAuto)
        Me.JS_PanelControl1.Controls.Add(Me.txtJobName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtJobID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1084, 76)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnData
        '
        Me.btnData.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnData.Appearance.Options.UseFont = True
        Me.btnData.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnData.ImageOptions.Image = CType(resources.GetObject("btnData.ImageOptions.Image"), System.Drawing.Image)
        Me.btnData.IsCanEdit = False
        Me.btnData.Location = New System.Drawing.Point(388, 41)
        Me.btnData.MenuStrip = Nothing
        Me.btnData.Name = "btnData"
        Me.btnData.Size = New System.Drawing.Size(95, 25)
        Me.btnData.TabIndex = 7
        Me.btnData.Text = "Đọc dữ liệu"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(15, 10)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(366, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Appearance.Options.UseFont = True
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.Enabled = False
        Me.btnExcel.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(1004, 8)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExcel.TabIndex = 5
        Me.btnExcel.ToolTip = "Chọn sản phẩm"
        '
        'btnItem
        '
        Me.btnItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnItem.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItem.Appearance.Options.UseFont = True
        Me.btnItem.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnItem.ImageOptions.Image = My.Resources.Resources.insert_16x16
        Me.btnItem.IsCanEdit = True
        Me.btnItem.Location = New System.Drawing.Point(974, 8)
        Me.btnItem.MenuStrip = Nothing
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(24, 24)
        Me.btnItem.TabIndex = 4
        Me.btnItem.ToolTip = "Chọn sản phẩm"
        '
        'btnAuto
        '
        Me.btnAuto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAuto.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuto.Appearance.Options.UseFont = True
        Me.btnAuto.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAuto.ImageOptions.Image = CType(resources.GetObject("btnAuto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAuto.IsCanEdit = True
        Me.btnAuto.Location = New System.Drawing.Point(1034, 8)
        Me.btnAuto.MenuStrip = Nothing
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(37, 24)
        Me.btnAuto.TabIndex = 6
        Me.btnAuto.ToolTip = "Tự động lấy danh sách theo phiếu nhập kho TP"
        '
        'txtJobName1
        '
        Me.txtJobName1.EditValue = ""
        Me.txtJobName1.Enabled = False
        Me.txtJobName1.EnterMoveNextControl = True
        Me.txtJobName1.IsASCII = False
        Me.txtJobName1.IsCanEdit = False
        Me.txtJobName1.Location = New System.Drawing.Point(495, 33)
        Me.txtJobName1.Name = "txtJobName1"
        Me.txtJobName1.Properties.MaxLength = 200
        Me.txtJobName1.Size = New System.Drawing.Size(400, 20)
        Me.txtJobName1.TabIndex = 3
        '
        'txtJobID
        '
        Me.txtJobID.EditValue = ""
        Me.txtJobID.Enabled = False
        Me.txtJobID.EnterMoveNextControl = True
        Me.txtJobID.IsASCII = True
        Me.txtJobID.IsCanEdit = False
        Me.txtJobID.Location = New System.Drawing.Point(495, 10)
        Me.txtJobID.Name = "txtJobID"
        Me.txtJobID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtJobID.Properties.MaxLength = 20
        Me.txtJobID.Size = New System.Drawing.Size(120, 20)
        Me.txtJobID.TabIndex = 2
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(388, 15)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(101, 14)
        Me.lbProjectID.TabIndex = 1
        Me.lbProjectID.Text = "Trung tâm chi phí:"
        '
        'MZ_frmJobAllo
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 568)
        Me.Controls.Add(Me.dgcItem)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.dgcJob)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "MZ_frmJobAllo"
        Me.Text = "Cấu trúc phân bổ chi phí"
        CType(Me.dgcJob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtJobName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcJob As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvJob As Welvotro.Libs.JS_GridView
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvItem As Welvotro.Libs.JS_GridView
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtJobName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtJobID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents btnItem As Welvotro.Libs.JS_Button
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents btnAuto As Welvotro.Libs.JS_Button
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents btnData As Welvotro.Libs.JS_Button
End Class
