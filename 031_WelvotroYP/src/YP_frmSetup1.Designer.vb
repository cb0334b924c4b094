<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class YP_frmSetup1
    Inherits Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_frmSetup1))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtProdLineID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtMacCateID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtDepartID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.chkIsWorkQty = New Welvotro.Libs.JS_CheckBox()
        Me.slkUserID = New Welvotro.Libs.JS_Search()
        Me.dgvUserID = New Welvotro.Libs.JS_GridView()
        Me.txtUserName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtProdLineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsWorkQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtProdLineID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtMacCateID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtDepartID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsWorkQty)
        Me.JS_PanelControl1.Controls.Add(Me.slkUserID)
        Me.JS_PanelControl1.Controls.Add(Me.txtUserName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(424, 183)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtProdLineID
        '
        Me.txtProdLineID.EditValue = ""
        Me.txtProdLineID.EnterMoveNextControl = True
        Me.txtProdLineID.IsASCII = True
        Me.txtProdLineID.IsCanEdit = True
        Me.txtProdLineID.Location = New System.Drawing.Point(90, 82)
        Me.txtProdLineID.Name = "txtProdLineID"
        Me.txtProdLineID.Size = New System.Drawing.Size(318, 20)
        Me.txtProdLineID.TabIndex = 8
        Me.txtProdLineID.ToolTip = "Nhập danh sách mã nhóm máy, cách nhau bởi dấu ;"
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(23, 85)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(62, 14)
        Me.JS_Label3.TabIndex = 7
        Me.JS_Label3.Text = "Nhóm máy:"
        '
        'txtMacCateID
        '
        Me.txtMacCateID.EditValue = ""
        Me.txtMacCateID.EnterMoveNextControl = True
        Me.txtMacCateID.IsASCII = True
        Me.txtMacCateID.IsCanEdit = True
        Me.txtMacCateID.Location = New System.Drawing.Point(90, 59)
        Me.txtMacCateID.Name = "txtMacCateID"
        Me.txtMacCateID.Size = New System.Drawing.Size(318, 20)
        Me.txtMacCateID.TabIndex = 6
        Me.txtMacCateID.ToolTip = "Nhập danh sách mã loại máy, cách nhau bởi dấu ;"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(23, 62)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(51, 14)
        Me.JS_Label2.TabIndex = 5
        Me.JS_Label2.Text = "Loại máy:"
        '
        'txtDepartID
        '
        Me.txtDepartID.EditValue = ""
        Me.txtDepartID.EnterMoveNextControl = True
        Me.txtDepartID.IsASCII = True
        Me.txtDepartID.IsCanEdit = True
        Me.txtDepartID.Location = New System.Drawing.Point(89, 36)
        Me.txtDepartID.Name = "txtDepartID"
        Me.txtDepartID.Size = New System.Drawing.Size(318, 20)
        Me.txtDepartID.TabIndex = 4
        Me.txtDepartID.ToolTip = "Nhập danh sách mã bp, cách nhau bởi dấu ;"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(22, 39)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Bộ phận:"
        '
        'chkIsWorkQty
        '
        Me.chkIsWorkQty.EnterMoveNextControl = True
        Me.chkIsWorkQty.IsCanEdit = True
        Me.chkIsWorkQty.Location = New System.Drawing.Point(90, 108)
        Me.chkIsWorkQty.Name = "chkIsWorkQty"
        Me.chkIsWorkQty.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsWorkQty.Properties.Appearance.Options.UseFont = True
        Me.chkIsWorkQty.Properties.AutoHeight = False
        Me.chkIsWorkQty.Properties.AutoWidth = True
        Me.chkIsWorkQty.Properties.Caption = "Cho phép User tự nhập sản lượng báo cáo ca"
        Me.chkIsWorkQty.Size = New System.Drawing.Size(272, 20)
        Me.chkIsWorkQty.TabIndex = 11
        Me.chkIsWorkQty.Value = 0
        '
        'slkUserID
        '
        Me.slkUserID.EnterMoveNextControl = True
        Me.slkUserID.IsCanEdit = False
        Me.slkUserID.IsMenuHide = True
        Me.slkUserID.Location = New System.Drawing.Point(89, 10)
        Me.slkUserID.Name = "slkUserID"
        Me.slkUserID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUserID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkUserID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkUserID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkUserID.Properties.NullText = ""
        Me.slkUserID.Properties.PopupView = Me.dgvUserID
        Me.slkUserID.Properties.ShowClearButton = False
        Me.slkUserID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkUserID.Properties.ValidateOnEnterKey = True
        Me.slkUserID.Size = New System.Drawing.Size(120, 20)
        Me.slkUserID.TabIndex = 1
        Me.slkUserID.ToolTip = "Admin có thể chỉnh cho User khác"
        '
        'dgvUserID
        '
        Me.dgvUserID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvUserID.Name = "dgvUserID"
        Me.dgvUserID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvUserID.OptionsView.ShowGroupPanel = False
        '
        'txtUserName
        '
        Me.txtUserName.EditValue = ""
        Me.txtUserName.Enabled = False
        Me.txtUserName.EnterMoveNextControl = True
        Me.txtUserName.IsASCII = False
        Me.txtUserName.IsCanEdit = False
        Me.txtUserName.Location = New System.Drawing.Point(215, 10)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(192, 20)
        Me.txtUserName.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tài khoản:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 190)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(424, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'YP_frmSetup1
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 231)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "YP_frmSetup1"
        Me.Text = "Thông số"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtProdLineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsWorkQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents slkUserID As Libs.JS_Search
    Friend WithEvents dgvUserID As Libs.JS_GridView
    Friend WithEvents txtUserName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents chkIsWorkQty As Libs.JS_CheckBox
    Friend WithEvents txtProdLineID As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtMacCateID As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtDepartID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
End Class
