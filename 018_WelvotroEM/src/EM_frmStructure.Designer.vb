Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EM_frmStructure
    Inherits JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EM_frmStructure))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.flpUltilities = New DevExpress.Utils.FlyoutPanel()
        Me.btnCopy = New Welvotro.Libs.JS_Button()
        Me.btnOrder = New Welvotro.Libs.JS_Button()
        Me.btnDel = New Welvotro.Libs.JS_Button()
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.JS_PanelControl3 = New Welvotro.Libs.JS_PanelControl()
        Me.btnMulti = New Welvotro.Libs.JS_Button()
        Me.txtModelID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtChildID = New Welvotro.Libs.JS_TextBox()
        Me.pnlTree = New Welvotro.Libs.JS_PanelControl()
        Me.btnSelect = New Welvotro.Libs.JS_Button()
        Me.btnUltilities = New Welvotro.Libs.JS_Button()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.btnAdd2 = New Welvotro.Libs.JS_Button()
        Me.btnAdd1 = New Welvotro.Libs.JS_Button()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtModelName = New Welvotro.Libs.JS_TextBox()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.flpUltilities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpUltilities.SuspendLayout()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl3.SuspendLayout()
        CType(Me.txtModelID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtChildID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTree.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModelName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(1, 1)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.flpUltilities)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.TreeList1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PanelControl3)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.pnlTree)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcDetail)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_ActionBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1082, 559)
        Me.SplitContainerControl1.SplitterPosition = 573
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'flpUltilities
        '
        Me.flpUltilities.Controls.Add(Me.btnCopy)
        Me.flpUltilities.Controls.Add(Me.btnOrder)
        Me.flpUltilities.Controls.Add(Me.btnDel)
        Me.flpUltilities.Location = New System.Drawing.Point(189, 450)
        Me.flpUltilities.Name = "flpUltilities"
        Me.flpUltilities.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Bottom
        Me.flpUltilities.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
        Me.flpUltilities.OwnerControl = Me.TreeList1
        Me.flpUltilities.ParentForm = Me
        Me.flpUltilities.Size = New System.Drawing.Size(356, 53)
        Me.flpUltilities.TabIndex = 4
        '
        'btnCopy
        '
        Me.btnCopy.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.Appearance.Options.UseFont = True
        Me.btnCopy.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCopy.ImageOptions.Image = CType(resources.GetObject("btnCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCopy.IsCanEdit = False
        Me.btnCopy.Location = New System.Drawing.Point(128, 15)
        Me.btnCopy.MenuStrip = Nothing
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(90, 23)
        Me.btnCopy.TabIndex = 2
        Me.btnCopy.Text = "Sao chép"
        '
        'btnOrder
        '
        Me.btnOrder.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrder.Appearance.Options.UseFont = True
        Me.btnOrder.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOrder.ImageOptions.Image = CType(resources.GetObject("btnOrder.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOrder.IsCanEdit = False
        Me.btnOrder.Location = New System.Drawing.Point(17, 15)
        Me.btnOrder.MenuStrip = Nothing
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(100, 23)
        Me.btnOrder.TabIndex = 1
        Me.btnOrder.Text = "Lưu cấu trúc"
        '
        'btnDel
        '
        Me.btnDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Appearance.Options.UseFont = True
        Me.btnDel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDel.ImageOptions.Image = CType(resources.GetObject("btnDel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDel.IsCanEdit = False
        Me.btnDel.Location = New System.Drawing.Point(242, 15)
        Me.btnDel.MenuStrip = Nothing
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(100, 23)
        Me.btnDel.TabIndex = 0
        Me.btnDel.Text = "Xóa node"
        '
        'TreeList1
        '
        Me.TreeList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList1.Location = New System.Drawing.Point(0, 38)
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.Size = New System.Drawing.Size(573, 483)
        Me.TreeList1.TabIndex = 1
        '
        'JS_PanelControl3
        '
        Me.JS_PanelControl3.Controls.Add(Me.txtModelName)
        Me.JS_PanelControl3.Controls.Add(Me.btnMulti)
        Me.JS_PanelControl3.Controls.Add(Me.txtModelID)
        Me.JS_PanelControl3.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl3.Controls.Add(Me.txtChildID)
        Me.JS_PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl3.IsCanEdit = False
        Me.JS_PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl3.Name = "JS_PanelControl3"
        Me.JS_PanelControl3.Size = New System.Drawing.Size(573, 38)
        Me.JS_PanelControl3.TabIndex = 3
        Me.JS_PanelControl3.Value = CType(0, Byte)
        '
        'btnMulti
        '
        Me.btnMulti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMulti.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMulti.Appearance.Options.UseFont = True
        Me.btnMulti.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMulti.ImageOptions.Image = CType(resources.GetObject("btnMulti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMulti.IsCanEdit = False
        Me.btnMulti.Location = New System.Drawing.Point(536, 9)
        Me.btnMulti.MenuStrip = Nothing
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(23, 23)
        Me.btnMulti.TabIndex = 4
        Me.btnMulti.ToolTip = "Nhập nhanh mặt hàng"
        '
        'txtModelID
        '
        Me.txtModelID.EditValue = ""
        Me.txtModelID.Enabled = False
        Me.txtModelID.EnterMoveNextControl = True
        Me.txtModelID.IsASCII = False
        Me.txtModelID.IsCanEdit = False
        Me.txtModelID.Location = New System.Drawing.Point(77, 10)
        Me.txtModelID.Name = "txtModelID"
        Me.txtModelID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModelID.Properties.Appearance.Options.UseFont = True
        Me.txtModelID.Size = New System.Drawing.Size(100, 20)
        Me.txtModelID.TabIndex = 2
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label1.TabIndex = 1
        Me.JS_Label1.Text = "Kiểu máy:"
        '
        'txtChildID
        '
        Me.txtChildID.EditValue = ""
        Me.txtChildID.Enabled = False
        Me.txtChildID.EnterMoveNextControl = True
        Me.txtChildID.IsASCII = False
        Me.txtChildID.IsCanEdit = False
        Me.txtChildID.Location = New System.Drawing.Point(508, 10)
        Me.txtChildID.Name = "txtChildID"
        Me.txtChildID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChildID.Properties.Appearance.Options.UseFont = True
        Me.txtChildID.Size = New System.Drawing.Size(23, 20)
        Me.txtChildID.TabIndex = 0
        '
        'pnlTree
        '
        Me.pnlTree.Controls.Add(Me.btnSelect)
        Me.pnlTree.Controls.Add(Me.btnUltilities)
        Me.pnlTree.Controls.Add(Me.btnEdit)
        Me.pnlTree.Controls.Add(Me.btnAdd2)
        Me.pnlTree.Controls.Add(Me.btnAdd1)
        Me.pnlTree.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTree.IsCanEdit = False
        Me.pnlTree.Location = New System.Drawing.Point(0, 521)
        Me.pnlTree.Name = "pnlTree"
        Me.pnlTree.Size = New System.Drawing.Size(573, 38)
        Me.pnlTree.TabIndex = 2
        Me.pnlTree.Value = CType(0, Byte)
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.Appearance.Options.UseFont = True
        Me.btnSelect.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSelect.ImageOptions.Image = CType(resources.GetObject("btnSelect.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSelect.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnSelect.IsCanEdit = False
        Me.btnSelect.Location = New System.Drawing.Point(372, 7)
        Me.btnSelect.MenuStrip = Nothing
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(65, 23)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "Chọn"
        '
        'btnUltilities
        '
        Me.btnUltilities.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUltilities.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltilities.Appearance.Options.UseFont = True
        Me.btnUltilities.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUltilities.ImageOptions.Image = CType(resources.GetObject("btnUltilities.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUltilities.IsCanEdit = False
        Me.btnUltilities.Location = New System.Drawing.Point(536, 7)
        Me.btnUltilities.MenuStrip = Nothing
        Me.btnUltilities.Name = "btnUltilities"
        Me.btnUltilities.Size = New System.Drawing.Size(23, 23)
        Me.btnUltilities.TabIndex = 3
        '
        'btnEdit
        '
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEdit.ImageOptions.Image = CType(resources.GetObject("btnEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(189, 7)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(81, 23)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.Text = "Sửa node"
        '
        'btnAdd2
        '
        Me.btnAdd2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd2.Appearance.Options.UseFont = True
        Me.btnAdd2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAdd2.ImageOptions.Image = CType(resources.GetObject("btnAdd2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdd2.IsCanEdit = False
        Me.btnAdd2.Location = New System.Drawing.Point(102, 7)
        Me.btnAdd2.MenuStrip = Nothing
        Me.btnAdd2.Name = "btnAdd2"
        Me.btnAdd2.Size = New System.Drawing.Size(81, 23)
        Me.btnAdd2.TabIndex = 1
        Me.btnAdd2.Text = "Node con"
        '
        'btnAdd1
        '
        Me.btnAdd1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd1.Appearance.Options.UseFont = True
        Me.btnAdd1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAdd1.ImageOptions.Image = CType(resources.GetObject("btnAdd1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdd1.IsCanEdit = False
        Me.btnAdd1.Location = New System.Drawing.Point(15, 7)
        Me.btnAdd1.MenuStrip = Nothing
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.Size = New System.Drawing.Size(81, 23)
        Me.btnAdd1.TabIndex = 0
        Me.btnAdd1.Text = "Node cha"
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.Location = New System.Drawing.Point(0, 0)
        Me.dgcDetail.MainView = Me.dgvItem
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(504, 521)
        Me.dgcDetail.TabIndex = 1
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.CheckSelection = Nothing
        Me.dgvItem.GridControl = Me.dgcDetail
        Me.dgvItem.GridID = ""
        Me.dgvItem.IsCopyRight = False
        Me.dgvItem.IsCustomSelection = False
        Me.dgvItem.IsEnterFocus = False
        Me.dgvItem.IsRowHeader = True
        Me.dgvItem.MenuID = ""
        Me.dgvItem.MouseMoving = False
        Me.dgvItem.Name = "dgvDetail"
        Me.dgvItem.SetFocusCol = 0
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 521)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(504, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'txtModelName
        '
        Me.txtModelName.EditValue = ""
        Me.txtModelName.Enabled = False
        Me.txtModelName.EnterMoveNextControl = True
        Me.txtModelName.IsASCII = False
        Me.txtModelName.IsCanEdit = False
        Me.txtModelName.Location = New System.Drawing.Point(183, 10)
        Me.txtModelName.Name = "txtModelName"
        Me.txtModelName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModelName.Properties.Appearance.Options.UseFont = True
        Me.txtModelName.Size = New System.Drawing.Size(319, 20)
        Me.txtModelName.TabIndex = 5
        '
        'EM_frmStructure
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "EM_frmStructure"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Cấu trúc máy"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.flpUltilities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpUltilities.ResumeLayout(False)
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl3.ResumeLayout(False)
        Me.JS_PanelControl3.PerformLayout()
        CType(Me.txtModelID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChildID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTree.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModelName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents dgcDetail As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvItem As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_PanelControl3 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents pnlTree As Welvotro.Libs.JS_PanelControl
    Friend WithEvents btnEdit As Welvotro.Libs.JS_Button
    Friend WithEvents btnAdd2 As Welvotro.Libs.JS_Button
    Friend WithEvents btnAdd1 As Welvotro.Libs.JS_Button
    Friend WithEvents btnUltilities As Welvotro.Libs.JS_Button
    Friend WithEvents flpUltilities As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnDel As Welvotro.Libs.JS_Button
    Friend WithEvents btnOrder As Welvotro.Libs.JS_Button
    Friend WithEvents txtChildID As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnCopy As Welvotro.Libs.JS_Button
    Friend WithEvents txtModelID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents btnSelect As Welvotro.Libs.JS_Button
    Friend WithEvents btnMulti As Welvotro.Libs.JS_Button
    Friend WithEvents txtModelName As Welvotro.Libs.JS_TextBox
End Class
