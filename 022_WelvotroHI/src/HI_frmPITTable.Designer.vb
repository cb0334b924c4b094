<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HI_frmPITTable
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
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtPITID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtPITName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtPITName2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.nudAmtDed1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.nudAmtDed2 = New Welvotro.Libs.JS_CalcEdit()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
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
        Me.DockPanel1.ID = New System.Guid("6c1f2b0e-5a3d-4e7b-9a41-22c0d7e1a104")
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
        Me.grbList.Text = "BIỂU THUẾ TNCN"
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
        Me.pnlHeader.Controls.Add(Me.LabelControl1)
        Me.pnlHeader.Controls.Add(Me.txtPITID)
        Me.pnlHeader.Controls.Add(Me.LabelControl2)
        Me.pnlHeader.Controls.Add(Me.txtPITName1)
        Me.pnlHeader.Controls.Add(Me.txtPITName2)
        Me.pnlHeader.Controls.Add(Me.LabelControl3)
        Me.pnlHeader.Controls.Add(Me.nudAmtDed1)
        Me.pnlHeader.Controls.Add(Me.LabelControl4)
        Me.pnlHeader.Controls.Add(Me.nudAmtDed2)
        Me.pnlHeader.Controls.Add(Me.chkIsLocked)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1060, 96)
        Me.pnlHeader.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(25, 21)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "Mã biểu thuế:"
        '
        'txtPITID
        '
        Me.txtPITID.EnterMoveNextControl = True
        Me.txtPITID.Location = New System.Drawing.Point(110, 18)
        Me.txtPITID.Name = "txtPITID"
        Me.txtPITID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPITID.Properties.MaxLength = 10
        Me.txtPITID.Size = New System.Drawing.Size(100, 20)
        Me.txtPITID.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(25, 45)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "Tên biểu thuế:"
        '
        'txtPITName1
        '
        Me.txtPITName1.EnterMoveNextControl = True
        Me.txtPITName1.Location = New System.Drawing.Point(110, 42)
        Me.txtPITName1.Name = "txtPITName1"
        Me.txtPITName1.Properties.MaxLength = 100
        Me.txtPITName1.Size = New System.Drawing.Size(400, 20)
        Me.txtPITName1.TabIndex = 2
        '
        'txtPITName2
        '
        Me.txtPITName2.EnterMoveNextControl = True
        Me.txtPITName2.Location = New System.Drawing.Point(110, 65)
        Me.txtPITName2.Name = "txtPITName2"
        Me.txtPITName2.Properties.MaxLength = 100
        Me.txtPITName2.Size = New System.Drawing.Size(400, 20)
        Me.txtPITName2.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(530, 21)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Giảm trừ bản thân:"
        '
        'nudAmtDed1
        '
        Me.nudAmtDed1.EnterMoveNextControl = True
        Me.nudAmtDed1.Location = New System.Drawing.Point(660, 18)
        Me.nudAmtDed1.Name = "nudAmtDed1"
        Me.nudAmtDed1.FormatString = "#,##0"
        Me.nudAmtDed1.Size = New System.Drawing.Size(120, 20)
        Me.nudAmtDed1.TabIndex = 4
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(530, 45)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Giảm trừ người phụ thuộc:"
        '
        'nudAmtDed2
        '
        Me.nudAmtDed2.EnterMoveNextControl = True
        Me.nudAmtDed2.Location = New System.Drawing.Point(660, 42)
        Me.nudAmtDed2.Name = "nudAmtDed2"
        Me.nudAmtDed2.FormatString = "#,##0"
        Me.nudAmtDed2.Size = New System.Drawing.Size(120, 20)
        Me.nudAmtDed2.TabIndex = 5
        '
        'chkIsLocked
        '
        Me.chkIsLocked.Location = New System.Drawing.Point(660, 65)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.Caption = "Ngưng sử dụng"
        Me.chkIsLocked.Size = New System.Drawing.Size(120, 20)
        Me.chkIsLocked.TabIndex = 6
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        '
        'HI_frmPITTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HI_frmPITTable"
        Me.Text = "Biểu thuế TNCN"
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
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtPITID As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtPITName1 As Libs.JS_TextBox
    Friend WithEvents txtPITName2 As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents nudAmtDed1 As Libs.JS_CalcEdit
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents nudAmtDed2 As Libs.JS_CalcEdit
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
End Class
