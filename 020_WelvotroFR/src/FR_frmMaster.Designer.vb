<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FR_frmMaster
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FR_frmMaster))
        Me.prcFastReport = New FastReport.Preview.PreviewControl()
        Me.flpList = New DevExpress.Utils.FlyoutPanel()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAdd = New Welvotro.Libs.JS_Button()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.btnDel = New Welvotro.Libs.JS_Button()
        Me.btnLoad = New Welvotro.Libs.JS_Button()
        Me.btnPrint = New Welvotro.Libs.JS_Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnCollapsed = New Welvotro.Libs.JS_Button()
        Me.lblMRowID = New Welvotro.Libs.JS_Label()
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.lblTitle = New Welvotro.Libs.JS_Label()
        CType(Me.flpList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'prcFastReport
        '
        Me.prcFastReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.prcFastReport.Buttons = CType((((((((FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save) Or FastReport.PreviewButtons.Find) Or FastReport.PreviewButtons.Zoom) Or FastReport.PreviewButtons.PageSetup) Or FastReport.PreviewButtons.Watermark) Or FastReport.PreviewButtons.Navigator) Or FastReport.PreviewButtons.Close), FastReport.PreviewButtons)
        Me.prcFastReport.FastScrolling = True
        Me.prcFastReport.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.prcFastReport.Location = New System.Drawing.Point(498, 67)
        Me.prcFastReport.Name = "prcFastReport"
        Me.prcFastReport.PageOffset = New System.Drawing.Point(10, 10)
        Me.prcFastReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.prcFastReport.SaveInitialDirectory = Nothing
        Me.prcFastReport.Size = New System.Drawing.Size(429, 239)
        Me.prcFastReport.TabIndex = 3
        '
        'flpList
        '
        Me.flpList.Controls.Add(Me.dgcList)
        Me.flpList.Controls.Add(Me.JS_PanelControl1)
        Me.flpList.Location = New System.Drawing.Point(144, 85)
        Me.flpList.Name = "flpList"
        Me.flpList.Options.AnchorType = CType(4, DevExpress.Utils.Win.PopupToolWindowAnchor)
        Me.flpList.Options.AnimationType = CType(1, DevExpress.Utils.Win.PopupToolWindowAnimation)
        Me.flpList.Options.CloseOnHidingOwner = False
        Me.flpList.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpList.OwnerControl = Me.prcFastReport
        Me.flpList.ParentForm = Me
        Me.flpList.Size = New System.Drawing.Size(300, 338)
        Me.flpList.TabIndex = 4
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgcList.Location = New System.Drawing.Point(0, 90)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(300, 248)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.JS_PanelControl1.Controls.Add(Me.FlowLayoutPanel1)
        Me.JS_PanelControl1.Controls.Add(Me.FlowLayoutPanel2)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(300, 25)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAdd)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnEdit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDel)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnLoad)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(267, 25)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAdd.ImageOptions.Image = CType(resources.GetObject("btnAdd.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdd.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAdd.IsCanEdit = False
        Me.btnAdd.Location = New System.Drawing.Point(2, 2)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAdd.MenuStrip = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(22, 20)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.ToolTip = "Add new a FastReport template"
        '
        'btnEdit
        '
        Me.btnEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEdit.ImageOptions.Image = CType(resources.GetObject("btnEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEdit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(28, 2)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(22, 20)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.ToolTip = "Update Selected FastReport template"
        '
        'btnDel
        '
        Me.btnDel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDel.ImageOptions.Image = CType(resources.GetObject("btnDel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDel.IsCanEdit = False
        Me.btnDel.Location = New System.Drawing.Point(54, 2)
        Me.btnDel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDel.MenuStrip = Nothing
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(22, 20)
        Me.btnDel.TabIndex = 2
        Me.btnDel.ToolTip = "Delete Selected FastReport template"
        '
        'btnLoad
        '
        Me.btnLoad.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnLoad.ImageOptions.Image = CType(resources.GetObject("btnLoad.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLoad.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnLoad.IsCanEdit = False
        Me.btnLoad.Location = New System.Drawing.Point(80, 2)
        Me.btnLoad.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLoad.MenuStrip = Nothing
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(22, 20)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.ToolTip = "Refresh List of Report"
        '
        'btnPrint
        '
        Me.btnPrint.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrint.ImageOptions.Image = CType(resources.GetObject("btnPrint.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrint.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnPrint.IsCanEdit = False
        Me.btnPrint.Location = New System.Drawing.Point(106, 2)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPrint.MenuStrip = Nothing
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(22, 20)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.ToolTip = "Print selected FastReport"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btnCollapsed)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(267, 0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(33, 25)
        Me.FlowLayoutPanel2.TabIndex = 1
        '
        'btnCollapsed
        '
        Me.btnCollapsed.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCollapsed.ImageOptions.Image = CType(resources.GetObject("btnCollapsed.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCollapsed.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnCollapsed.IsCanEdit = False
        Me.btnCollapsed.Location = New System.Drawing.Point(9, 2)
        Me.btnCollapsed.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCollapsed.MenuStrip = Nothing
        Me.btnCollapsed.Name = "btnCollapsed"
        Me.btnCollapsed.Size = New System.Drawing.Size(22, 20)
        Me.btnCollapsed.TabIndex = 5
        Me.btnCollapsed.ToolTip = "Print selected FastReport"
        '
        'lblMRowID
        '
        Me.lblMRowID.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblMRowID.Appearance.ForeColor = System.Drawing.Color.Transparent
        Me.lblMRowID.Appearance.Options.UseBackColor = True
        Me.lblMRowID.Appearance.Options.UseForeColor = True
        Me.lblMRowID.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblMRowID.Location = New System.Drawing.Point(1276, 2)
        Me.lblMRowID.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lblMRowID.Margin = New System.Windows.Forms.Padding(2)
        Me.lblMRowID.Name = "lblMRowID"
        Me.lblMRowID.Size = New System.Drawing.Size(0, 14)
        Me.lblMRowID.TabIndex = 5
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.lblTitle)
        Me.JS_PanelControl2.Controls.Add(Me.lblMRowID)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.IsCanEdit = False
        Me.JS_PanelControl2.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(1278, 20)
        Me.JS_PanelControl2.TabIndex = 6
        Me.JS_PanelControl2.Value = CType(0, Byte)
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitle.Location = New System.Drawing.Point(2, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(0, 14)
        Me.lblTitle.TabIndex = 6
        '
        'FR_frmMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 711)
        Me.Controls.Add(Me.prcFastReport)
        Me.Controls.Add(Me.flpList)
        Me.Controls.Add(Me.JS_PanelControl2)
        Me.Name = "FR_frmMaster"
        Me.Text = "Báo cáo"
        CType(Me.flpList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents prcFastReport As FastReport.Preview.PreviewControl
    Friend WithEvents flpList As DevExpress.Utils.FlyoutPanel
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btnAdd As Libs.JS_Button
    Friend WithEvents btnEdit As Libs.JS_Button
    Friend WithEvents btnDel As Libs.JS_Button
    Friend WithEvents btnLoad As Libs.JS_Button
    Friend WithEvents btnPrint As Libs.JS_Button
    Friend WithEvents lblMRowID As Libs.JS_Label
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents btnCollapsed As Libs.JS_Button
    Friend WithEvents JS_PanelControl2 As Libs.JS_PanelControl
    Friend WithEvents lblTitle As Libs.JS_Label
End Class
