<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HI_frmInsurCalc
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
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.pageDoc = New Welvotro.Libs.JS_XtraTabPage()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.pnlHeader = New Welvotro.Libs.JS_PanelControl()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.btnGet = New Welvotro.Libs.JS_Button()
        Me.btnSelect = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageDoc.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.ID = New System.Guid("6c1f2b0e-5a3d-4e7b-9a41-22c0d7e1a101")
        Me.DockPanel1.Location = New System.Drawing.Point(1070, 0)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 729)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 702)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "TÍNH BẢO HIỂM - KPCĐ"
        '
        'tabList
        '
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.dgcDetail)
        Me.pageDoc.Controls.Add(Me.pnlHeader)
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Text = "Chi tiết"
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.TabIndex = 1
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.Name = "dgvDetail"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.LabelControl4)
        Me.pnlHeader.Controls.Add(Me.cmbBranchID)
        Me.pnlHeader.Controls.Add(Me.LabelControl9)
        Me.pnlHeader.Controls.Add(Me.cmbPeriodID)
        Me.pnlHeader.Controls.Add(Me.LabelControl2)
        Me.pnlHeader.Controls.Add(Me.txtMemo1)
        Me.pnlHeader.Controls.Add(Me.txtMemo2)
        Me.pnlHeader.Controls.Add(Me.txtMRowID)
        Me.pnlHeader.Controls.Add(Me.btnGet)
        Me.pnlHeader.Controls.Add(Me.btnSelect)
        Me.pnlHeader.Controls.Add(Me.btnExcel)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1060, 96)
        Me.pnlHeader.TabIndex = 0
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(25, 21)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Đơn vị:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.Location = New System.Drawing.Point(93, 18)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBranchID.TabIndex = 1
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(215, 21)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Text = "Kỳ lương:"
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.EnterMoveNextControl = True
        Me.cmbPeriodID.Location = New System.Drawing.Point(275, 18)
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.MaxLength = 5
        Me.cmbPeriodID.Size = New System.Drawing.Size(90, 20)
        Me.cmbPeriodID.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(25, 45)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "Diễn giải:"
        '
        'txtMemo1
        '
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.Location = New System.Drawing.Point(93, 41)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(510, 20)
        Me.txtMemo1.TabIndex = 4
        '
        'txtMemo2
        '
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.Location = New System.Drawing.Point(93, 64)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(510, 20)
        Me.txtMemo2.TabIndex = 5
        '
        'txtMRowID
        '
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.Location = New System.Drawing.Point(25, 66)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabStop = False
        '
        'btnGet
        '
        Me.btnGet.Location = New System.Drawing.Point(630, 16)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(150, 24)
        Me.btnGet.TabIndex = 6
        Me.btnGet.Text = "Lấy dữ liệu tính"
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(630, 40)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(150, 24)
        Me.btnSelect.TabIndex = 7
        Me.btnSelect.Text = "Chọn nhân viên"
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(630, 64)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(150, 24)
        Me.btnExcel.TabIndex = 8
        Me.btnExcel.Text = "Nhập từ Excel"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        '
        'HI_frmInsurCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HI_frmInsurCalc"
        Me.Text = "Tính Bảo hiểm - KPCĐ"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageDoc.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As Libs.JS_XtraTabPage
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents pageDoc As Libs.JS_XtraTabPage
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents pnlHeader As Libs.JS_PanelControl
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents cmbPeriodID As Libs.JS_Combo
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtMemo1 As Libs.JS_TextBox
    Friend WithEvents txtMemo2 As Libs.JS_TextBox
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents btnGet As Libs.JS_Button
    Friend WithEvents btnSelect As Libs.JS_Button
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
End Class
