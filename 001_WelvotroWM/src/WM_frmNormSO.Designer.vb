<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WM_frmNormSO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WM_frmNormSO))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnTool = New Welvotro.Libs.JS_Button()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.cldSODate = New Welvotro.Libs.JS_DateEdit()
        Me.txtSOID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnNorm = New Welvotro.Libs.JS_Button()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldSODate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldSODate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnTool)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectName)
        Me.JS_PanelControl1.Controls.Add(Me.cldSODate)
        Me.JS_PanelControl1.Controls.Add(Me.txtSOID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1078, 50)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnTool
        '
        Me.btnTool.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTool.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTool.Appearance.Options.UseFont = True
        Me.btnTool.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnTool.ImageOptions.Image = Global.Welvotro.WM.My.Resources.Resources.Task
        Me.btnTool.IsCanEdit = True
        Me.btnTool.Location = New System.Drawing.Point(1039, 14)
        Me.btnTool.MenuStrip = Nothing
        Me.btnTool.Name = "btnTool"
        Me.btnTool.Size = New System.Drawing.Size(23, 23)
        Me.btnTool.TabIndex = 4
        Me.btnTool.Text1 = Nothing
        Me.btnTool.Text2 = Nothing
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(316, 15)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObjectName.Properties.Appearance.Options.UseFont = True
        Me.txtObjectName.Size = New System.Drawing.Size(300, 20)
        Me.txtObjectName.TabIndex = 3
        '
        'cldSODate
        '
        Me.cldSODate.EditValue = Nothing
        Me.cldSODate.Enabled = False
        Me.cldSODate.EnterMoveNextControl = True
        Me.cldSODate.IsCanEdit = False
        Me.cldSODate.Location = New System.Drawing.Point(209, 15)
        Me.cldSODate.Name = "cldSODate"
        Me.cldSODate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldSODate.Properties.Appearance.Options.UseFont = True
        Me.cldSODate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldSODate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldSODate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldSODate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldSODate.Size = New System.Drawing.Size(100, 20)
        Me.cldSODate.TabIndex = 2
        '
        'txtSOID
        '
        Me.txtSOID.EditValue = ""
        Me.txtSOID.Enabled = False
        Me.txtSOID.EnterMoveNextControl = True
        Me.txtSOID.IsASCII = False
        Me.txtSOID.IsCanEdit = False
        Me.txtSOID.Location = New System.Drawing.Point(83, 15)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOID.Properties.Appearance.Options.UseFont = True
        Me.txtSOID.Size = New System.Drawing.Size(120, 20)
        Me.txtSOID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Đơn hàng:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = False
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 620)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(68, 138)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(400, 200)
        Me.dgcItem.TabIndex = 1
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.CheckSelection = Nothing
        Me.dgvItem.ColumnCheck = CType(resources.GetObject("dgvItem.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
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
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(623, 59)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.None
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = False
        Me.flpTools.OwnerControl = Me.dgcItem
        Me.flpTools.ParentForm = Me
        Me.flpTools.Size = New System.Drawing.Size(202, 400)
        Me.flpTools.TabIndex = 3
        '
        'grbTool
        '
        Me.grbTool.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbTool.AppearanceCaption.Options.UseFont = True
        Me.grbTool.Controls.Add(Me.btnNorm)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = False
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(202, 400)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0, Byte)
        '
        'btnNorm
        '
        Me.btnNorm.Appearance.Options.UseTextOptions = True
        Me.btnNorm.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Near]
        Me.btnNorm.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnNorm.ImageOptions.Image = CType(resources.GetObject("btnNorm.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNorm.IsCanEdit = False
        Me.btnNorm.Location = New System.Drawing.Point(14, 24)
        Me.btnNorm.MenuStrip = Nothing
        Me.btnNorm.Name = "btnNorm"
        Me.btnNorm.Size = New System.Drawing.Size(173, 23)
        Me.btnNorm.TabIndex = 12
        Me.btnNorm.Text = "Tính nguyên liệu sử dụng"
        Me.btnNorm.Text1 = Nothing
        Me.btnNorm.Text2 = Nothing
        '
        'WM_frmNormSO
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.flpTools)
        Me.Controls.Add(Me.dgcItem)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "WM_frmNormSO"
        Me.Text = "Định mức nguyên liệu nhận gia công"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldSODate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldSODate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(False)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgvItem As Libs.JS_GridView
    Friend WithEvents cldSODate As Libs.JS_DateEdit
    Friend WithEvents txtSOID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents btnTool As Libs.JS_Button
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnNorm As Libs.JS_Button
End Class
