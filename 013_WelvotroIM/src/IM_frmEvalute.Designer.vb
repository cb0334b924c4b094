<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IM_frmEvalute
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.pnlHeader = New Welvotro.Libs.JS_PanelControl()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.lblBranchID = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.lbliData = New Welvotro.Libs.JS_Label()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.txtiDataName = New Welvotro.Libs.JS_TextBox()
        Me.lblMemo = New Welvotro.Libs.JS_Label()
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText()
        Me.txtMemo2 = New Welvotro.Libs.JS_MemoText()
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
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.ID = New System.Guid("6b1f5c2e-3a7d-4e58-9c41-0d2b8e7a4f13")
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 600)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.Name = "JS_FindBar1"
        '
        'grbList
        '
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.Name = "grbList"
        Me.grbList.Text = "PHIẾU DUYỆT GIÁ VỐN"
        '
        'tabList
        '
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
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
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.dgcItem)
        Me.pageDoc.Controls.Add(Me.pnlHeader)
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Text = "Chứng từ"
        '
        'dgcItem
        '
        Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.Name = "dgvItem"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.txtMRowID)
        Me.pnlHeader.Controls.Add(Me.lblBranchID)
        Me.pnlHeader.Controls.Add(Me.cmbBranchID)
        Me.pnlHeader.Controls.Add(Me.lbliData)
        Me.pnlHeader.Controls.Add(Me.cmbiData)
        Me.pnlHeader.Controls.Add(Me.txtiDataName)
        Me.pnlHeader.Controls.Add(Me.lblMemo)
        Me.pnlHeader.Controls.Add(Me.txtMemo1)
        Me.pnlHeader.Controls.Add(Me.txtMemo2)
        Me.pnlHeader.Controls.Add(Me.btnExcel)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(800, 96)
        '
        'txtMRowID
        '
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.Location = New System.Drawing.Point(0, 0)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.TabStop = False
        '
        'lblBranchID
        '
        Me.lblBranchID.Location = New System.Drawing.Point(12, 12)
        Me.lblBranchID.Name = "lblBranchID"
        Me.lblBranchID.Text = "Đơn vị:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.Location = New System.Drawing.Point(90, 9)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBranchID.TabIndex = 0
        '
        'lbliData
        '
        Me.lbliData.Location = New System.Drawing.Point(220, 12)
        Me.lbliData.Name = "lbliData"
        Me.lbliData.Text = "Lớp dữ liệu:"
        '
        'cmbiData
        '
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.Location = New System.Drawing.Point(300, 9)
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 1
        '
        'txtiDataName
        '
        Me.txtiDataName.Enabled = False
        Me.txtiDataName.Location = New System.Drawing.Point(352, 9)
        Me.txtiDataName.Name = "txtiDataName"
        Me.txtiDataName.Size = New System.Drawing.Size(200, 20)
        Me.txtiDataName.TabStop = False
        '
        'lblMemo
        '
        Me.lblMemo.Location = New System.Drawing.Point(12, 38)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Text = "Diễn giải:"
        '
        'txtMemo1
        '
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.Location = New System.Drawing.Point(90, 35)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(462, 20)
        Me.txtMemo1.TabIndex = 2
        '
        'txtMemo2
        '
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.Location = New System.Drawing.Point(90, 61)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(462, 20)
        Me.txtMemo2.TabIndex = 3
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(580, 59)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 4
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        '
        'IM_frmEvalute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1080, 600)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "IM_frmEvalute"
        Me.Text = "Phiếu duyệt giá vốn"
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
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcItem As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvItem As Welvotro.Libs.JS_GridView
    Friend WithEvents pnlHeader As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lblBranchID As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents lbliData As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiData As Welvotro.Libs.JS_Combo
    Friend WithEvents txtiDataName As Welvotro.Libs.JS_TextBox
    Friend WithEvents lblMemo As Welvotro.Libs.JS_Label
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
End Class
