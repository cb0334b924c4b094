<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmReObject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmReObject))
        Me.grbCL = New Welvotro.Libs.JS_GroupControl()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtObjectID1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.slkObjectID2 = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        CType(Me.grbCL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbCL.SuspendLayout()
        CType(Me.txtObjectID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkObjectID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbCL
        '
        Me.grbCL.Controls.Add(Me.slkObjectID2)
        Me.grbCL.Controls.Add(Me.LabelControl2)
        Me.grbCL.Controls.Add(Me.txtObjectID1)
        Me.grbCL.Controls.Add(Me.LabelControl1)
        Me.grbCL.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbCL.IsCanEdit = False
        Me.grbCL.Location = New System.Drawing.Point(5, 5)
        Me.grbCL.Name = "grbCL"
        Me.grbCL.Size = New System.Drawing.Size(294, 89)
        Me.grbCL.TabIndex = 0
        Me.grbCL.Text = "Nghiệp vụ:"
        Me.grbCL.Value = CType(0, Byte)
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Mã đối tượng mới:"
        '
        'txtObjectID1
        '
        Me.txtObjectID1.EditValue = ""
        Me.txtObjectID1.EnterMoveNextControl = True
        Me.txtObjectID1.IsASCII = False
        Me.txtObjectID1.IsCanEdit = False
        Me.txtObjectID1.Location = New System.Drawing.Point(120, 30)
        Me.txtObjectID1.Name = "txtObjectID1"
        Me.txtObjectID1.Properties.ReadOnly = True
        Me.txtObjectID1.Size = New System.Drawing.Size(159, 20)
        Me.txtObjectID1.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã đối tượng cũ:"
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
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(5, 103)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(294, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'slkObjectID2
        '
        Me.slkObjectID2.EnterMoveNextControl = True
        Me.slkObjectID2.IsCanEdit = True
        Me.slkObjectID2.IsMenuHide = False
        Me.slkObjectID2.Location = New System.Drawing.Point(120, 56)
        Me.slkObjectID2.Name = "slkObjectID"
        Me.slkObjectID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkObjectID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID2.Properties.NullText = ""
        Me.slkObjectID2.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID2.Size = New System.Drawing.Size(159, 20)
        Me.slkObjectID2.TabIndex = 3
        '
        'dgvObjectID
        '
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        '
        'AP_frmReObject
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 146)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.grbCL)
        Me.Name = "AP_frmReObject"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Thay đổi Đối tượng"
        CType(Me.grbCL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbCL.ResumeLayout(False)
        Me.grbCL.PerformLayout()
        CType(Me.txtObjectID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkObjectID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbCL As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtObjectID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents slkObjectID2 As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
End Class
