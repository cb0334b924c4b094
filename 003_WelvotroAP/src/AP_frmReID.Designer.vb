<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_frmReID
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmReID))
        Me.grbCL = New Libs.JS_GroupControl()
        Me.txtEntryID2 = New Libs.JS_TextBox()
        Me.LabelControl2 = New Libs.JS_Label()
        Me.txtEntryID1 = New Libs.JS_TextBox()
        Me.LabelControl1 = New Libs.JS_Label()
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.btnID = New Libs.JS_Button()
        CType(Me.grbCL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbCL.SuspendLayout()
        CType(Me.txtEntryID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEntryID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbCL
        '
        Me.grbCL.Controls.Add(Me.btnID)
        Me.grbCL.Controls.Add(Me.txtEntryID2)
        Me.grbCL.Controls.Add(Me.LabelControl2)
        Me.grbCL.Controls.Add(Me.txtEntryID1)
        Me.grbCL.Controls.Add(Me.LabelControl1)
        ButtonImageOptions1.Image = My.Resources.Resources.Apply_16x16
        Me.grbCL.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.CheckButton, "Bỏ qua lỗi kiểm soát số chứng từ theo Quy tắt cấp số", -1, True, Nothing, True, False, True, "", -1)})
        Me.grbCL.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbCL.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbCL.IsCanEdit = False
        Me.grbCL.Location = New System.Drawing.Point(5, 5)
        Me.grbCL.Name = "grbCL"
        Me.grbCL.Size = New System.Drawing.Size(310, 89)
        Me.grbCL.TabIndex = 0
        Me.grbCL.Text = "Nghiệp vụ:"
        Me.grbCL.Value = CType(0, Byte)
        '
        'txtEntryID2
        '
        Me.txtEntryID2.EditValue = ""
        Me.txtEntryID2.EnterMoveNextControl = True
        Me.txtEntryID2.IsASCII = True
        Me.txtEntryID2.IsCanEdit = False
        Me.txtEntryID2.Location = New System.Drawing.Point(115, 56)
        Me.txtEntryID2.Name = "txtEntryID2"
        Me.txtEntryID2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtEntryID2.Size = New System.Drawing.Size(150, 20)
        Me.txtEntryID2.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(97, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Số chứng từ mới:"
        '
        'txtEntryID1
        '
        Me.txtEntryID1.EditValue = ""
        Me.txtEntryID1.EnterMoveNextControl = True
        Me.txtEntryID1.IsASCII = False
        Me.txtEntryID1.IsCanEdit = False
        Me.txtEntryID1.Location = New System.Drawing.Point(115, 30)
        Me.txtEntryID1.Name = "txtEntryID1"
        Me.txtEntryID1.Properties.ReadOnly = True
        Me.txtEntryID1.Size = New System.Drawing.Size(150, 20)
        Me.txtEntryID1.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Số chứng từ cũ:"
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(310, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'btnID
        '
        Me.btnID.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnID.Appearance.Options.UseFont = True
        Me.btnID.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnID.ImageOptions.Image = My.Resources.Resources.Apply_16x16
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(268, 56)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 4
        Me.btnID.ToolTip = "Cấp lại số chứng từ mới nhất"
        '
        'AP_frmReID
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 146)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.grbCL)
        Me.Name = "AP_frmReID"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Đối số chứng từ"
        CType(Me.grbCL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbCL.ResumeLayout(False)
        Me.grbCL.PerformLayout()
        CType(Me.txtEntryID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEntryID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grbCL As Libs.JS_GroupControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtEntryID2 As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtEntryID1 As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents btnID As Libs.JS_Button
End Class
