<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JS_ActionBar
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.FlowLayoutPanelL = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAdd = New Welvotro.Libs.JS_Button()
        Me.btnEdit = New Welvotro.Libs.JS_Button()
        Me.btnUndo = New Welvotro.Libs.JS_Button()
        Me.btnDel = New Welvotro.Libs.JS_Button()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.FlowLayoutPanelR = New System.Windows.Forms.FlowLayoutPanel()
        Me.naviData = New DevExpress.XtraEditors.DataNavigator()
        Me.btnClose = New Welvotro.Libs.JS_Button()
        Me.btnPrint = New Welvotro.Libs.JS_Button()
        Me.btnSave = New Welvotro.Libs.JS_Button()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.FlowLayoutPanelL.SuspendLayout()
        Me.FlowLayoutPanelR.SuspendLayout()
        Me.SuspendLayout()
        'PanelControl1
        Me.PanelControl1.Controls.Add(Me.FlowLayoutPanelL)
        Me.PanelControl1.Controls.Add(Me.FlowLayoutPanelR)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(698, 38)
        Me.PanelControl1.TabIndex = 0
        'FlowLayoutPanelL
        Me.FlowLayoutPanelL.Controls.Add(Me.btnAdd)
        Me.FlowLayoutPanelL.Controls.Add(Me.btnEdit)
        Me.FlowLayoutPanelL.Controls.Add(Me.btnUndo)
        Me.FlowLayoutPanelL.Controls.Add(Me.btnDel)
        Me.FlowLayoutPanelL.Controls.Add(Me.lblMsg)
        Me.FlowLayoutPanelL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanelL.Location = New System.Drawing.Point(2, 2)
        Me.FlowLayoutPanelL.Name = "FlowLayoutPanelL"
        Me.FlowLayoutPanelL.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanelL.Size = New System.Drawing.Size(276, 34)
        Me.FlowLayoutPanelL.TabIndex = 0
        'btnAdd
        Me.btnAdd.AllowFocus = False
        Me.btnAdd.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Appearance.Options.UseFont = True
        Me.btnAdd.AutoSize = True
        Me.btnAdd.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAdd.Image = My.Resources.Resources.Add
        Me.btnAdd.IsCanEdit = False
        Me.btnAdd.Location = New System.Drawing.Point(6, 6)
        Me.btnAdd.MenuStrip = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(60, 22)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Thêm"
        Me.btnAdd.ToolTip = "Thêm mới (Ctrl+T)"
        'btnEdit
        Me.btnEdit.AllowFocus = False
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.AutoSize = True
        Me.btnEdit.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnEdit.Image = My.Resources.Resources.Ok
        Me.btnEdit.IsCanEdit = False
        Me.btnEdit.Location = New System.Drawing.Point(72, 6)
        Me.btnEdit.MenuStrip = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(49, 22)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "Sửa"
        Me.btnEdit.ToolTip = "Sửa (Ctrl+E)"
        'btnUndo
        Me.btnUndo.AllowFocus = False
        Me.btnUndo.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUndo.Appearance.Options.UseFont = True
        Me.btnUndo.AutoSize = True
        Me.btnUndo.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnUndo.Image = My.Resources.Resources.Back
        Me.btnUndo.IsCanEdit = False
        Me.btnUndo.Location = New System.Drawing.Point(127, 6)
        Me.btnUndo.MenuStrip = Nothing
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(82, 22)
        Me.btnUndo.TabIndex = 2
        Me.btnUndo.Text = "Khôi phục"
        Me.btnUndo.ToolTip = "Hủy bỏ (Ctrl+K)"
        'btnDel
        Me.btnDel.AllowFocus = False
        Me.btnDel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Appearance.Options.UseFont = True
        Me.btnDel.AutoSize = True
        Me.btnDel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDel.Image = My.Resources.Resources.Del
        Me.btnDel.IsCanEdit = False
        Me.btnDel.Location = New System.Drawing.Point(215, 6)
        Me.btnDel.MenuStrip = Nothing
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(48, 22)
        Me.btnDel.TabIndex = 3
        Me.btnDel.Text = "Xóa"
        Me.btnDel.ToolTip = "Xóa (Ctrl+B)"
        'lblMsg
        Me.lblMsg.AutoEllipsis = True
        Me.lblMsg.AutoSize = True
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.ForeColor = System.Drawing.Color.Tomato
        Me.lblMsg.Location = New System.Drawing.Point(269, 9)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(0, 14)
        Me.lblMsg.TabIndex = 4
        'FlowLayoutPanelR
        Me.FlowLayoutPanelR.Controls.Add(Me.naviData)
        Me.FlowLayoutPanelR.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanelR.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanelR.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanelR.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanelR.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanelR.Location = New System.Drawing.Point(278, 2)
        Me.FlowLayoutPanelR.Name = "FlowLayoutPanelR"
        Me.FlowLayoutPanelR.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanelR.Size = New System.Drawing.Size(418, 34)
        Me.FlowLayoutPanelR.TabIndex = 1
        'naviData
        Me.naviData.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.naviData.Appearance.Options.UseFont = True
        Me.naviData.Buttons.Append.Visible = False
        Me.naviData.Buttons.CancelEdit.Visible = False
        Me.naviData.Buttons.EndEdit.Visible = False
        Me.naviData.Buttons.Remove.Visible = False
        Me.naviData.Location = New System.Drawing.Point(209, 6)
        Me.naviData.Name = "naviData"
        Me.naviData.Size = New System.Drawing.Size(200, 22)
        Me.naviData.TabIndex = 3
        Me.naviData.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.naviData.TextStringFormat = "{0} of {1}"
        'btnClose
        Me.btnClose.AllowFocus = False
        Me.btnClose.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Appearance.Options.UseFont = True
        Me.btnClose.AutoSize = True
        Me.btnClose.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClose.Image = My.Resources.Resources.Home
        Me.btnClose.IsCanEdit = False
        Me.btnClose.Location = New System.Drawing.Point(146, 6)
        Me.btnClose.MenuStrip = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 22)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Đóng"
        Me.btnClose.ToolTip = "Đóng cửa sổ đang làm việc/Close form (Ecs)"
        'btnPrint
        Me.btnPrint.AllowFocus = False
        Me.btnPrint.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Appearance.Options.UseFont = True
        Me.btnPrint.AutoSize = True
        Me.btnPrint.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPrint.Image = My.Resources.Resources.Print2
        Me.btnPrint.IsCanEdit = False
        Me.btnPrint.Location = New System.Drawing.Point(72, 6)
        Me.btnPrint.MenuStrip = Nothing
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(68, 22)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Xem/In"
        Me.btnPrint.ToolTip = "Xem trước khi in (Ctrl+I)"
        'btnSave
        Me.btnSave.AllowFocus = False
        Me.btnSave.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Appearance.Options.UseFont = True
        Me.btnSave.AutoSize = True
        Me.btnSave.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.IsCanEdit = False
        Me.btnSave.Location = New System.Drawing.Point(17, 6)
        Me.btnSave.MenuStrip = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(49, 22)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Lưu"
        Me.btnSave.ToolTip = "Lưu (Ctrl+L)"
        'JS_ActionBar
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "JS_ActionBar"
        Me.Size = New System.Drawing.Size(698, 38)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.FlowLayoutPanelL.ResumeLayout(False)
        Me.FlowLayoutPanelL.PerformLayout()
        Me.FlowLayoutPanelR.ResumeLayout(False)
        Me.FlowLayoutPanelR.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FlowLayoutPanelR As FlowLayoutPanel
    Friend WithEvents btnClose As JS_Button
    Friend WithEvents btnSave As JS_Button
    Friend WithEvents naviData As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents btnPrint As JS_Button
    Friend WithEvents FlowLayoutPanelL As FlowLayoutPanel
    Friend WithEvents btnAdd As JS_Button
    Friend WithEvents btnEdit As JS_Button
    Friend WithEvents btnUndo As JS_Button
    Friend WithEvents btnDel As JS_Button
    Friend WithEvents lblMsg As Label
End Class
