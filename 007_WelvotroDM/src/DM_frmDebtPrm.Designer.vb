<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DM_frmDebtPrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DM_frmDebtPrm))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl3 = New Welvotro.Libs.JS_Label
        Me.cldPrmDate = New Welvotro.Libs.JS_DateEdit
        Me.JS_Label2 = New Welvotro.Libs.JS_Label
        Me.cldDueDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl17 = New Welvotro.Libs.JS_Label
        Me.txtInvRemark = New Welvotro.Libs.JS_TextBox
        Me.JS_Label1 = New Welvotro.Libs.JS_Label
        Me.txtDebtObjName = New Welvotro.Libs.JS_TextBox
        Me.LabelControl6 = New Welvotro.Libs.JS_Label
        Me.cldRefDate = New Welvotro.Libs.JS_DateEdit
        Me.LabelControl14 = New Welvotro.Libs.JS_Label
        Me.txtRefID = New Welvotro.Libs.JS_TextBox
        Me.LabelControl12 = New Welvotro.Libs.JS_Label
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPrmDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldPrmDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRefDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRefDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.cldDebtDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.cldPrmDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cldDueDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl17)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvRemark)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtDebtObjName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.cldRefDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl14)
        Me.JS_PanelControl1.Controls.Add(Me.txtRefID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(387, 161)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = New Date(2016, 7, 20, 0, 0, 0, 0)
        Me.cldDebtDate.Enabled = False
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = False
        Me.cldDebtDate.Location = New System.Drawing.Point(113, 81)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDebtDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDebtDate.TabIndex = 45
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 84)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl3.TabIndex = 44
        Me.LabelControl3.Text = "Ngày công nợ:"
        '
        'cldPrmDate
        '
        Me.cldPrmDate.EditValue = New Date(CType(0, Long))
        Me.cldPrmDate.EnterMoveNextControl = True
        Me.cldPrmDate.IsCanEdit = True
        Me.cldPrmDate.Location = New System.Drawing.Point(113, 127)
        Me.cldPrmDate.Name = "cldPrmDate"
        Me.cldPrmDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPrmDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldPrmDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldPrmDate.Size = New System.Drawing.Size(100, 20)
        Me.cldPrmDate.TabIndex = 43
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(15, 130)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(91, 14)
        Me.JS_Label2.TabIndex = 42
        Me.JS_Label2.Text = "Hẹn thanh toán:"
        '
        'cldDueDate
        '
        Me.cldDueDate.EditValue = New Date(CType(0, Long))
        Me.cldDueDate.Enabled = False
        Me.cldDueDate.EnterMoveNextControl = True
        Me.cldDueDate.IsCanEdit = False
        Me.cldDueDate.Location = New System.Drawing.Point(113, 104)
        Me.cldDueDate.Name = "cldDueDate"
        Me.cldDueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDueDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDueDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDueDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDueDate.TabIndex = 41
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(15, 107)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl17.TabIndex = 40
        Me.LabelControl17.Text = "Hạn thanh toán:"
        '
        'txtInvRemark
        '
        Me.txtInvRemark.EditValue = ""
        Me.txtInvRemark.Enabled = False
        Me.txtInvRemark.EnterMoveNextControl = True
        Me.txtInvRemark.IsASCII = True
        Me.txtInvRemark.IsCanEdit = False
        Me.txtInvRemark.Location = New System.Drawing.Point(95, 58)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvRemark.Properties.MaxLength = 15
        Me.txtInvRemark.Size = New System.Drawing.Size(276, 20)
        Me.txtInvRemark.TabIndex = 27
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 61)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label1.TabIndex = 26
        Me.JS_Label1.Text = "Nội dung:"
        '
        'txtDebtObjName
        '
        Me.txtDebtObjName.EditValue = ""
        Me.txtDebtObjName.Enabled = False
        Me.txtDebtObjName.EnterMoveNextControl = True
        Me.txtDebtObjName.IsASCII = True
        Me.txtDebtObjName.IsCanEdit = False
        Me.txtDebtObjName.Location = New System.Drawing.Point(95, 35)
        Me.txtDebtObjName.Name = "txtDebtObjName"
        Me.txtDebtObjName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDebtObjName.Properties.MaxLength = 15
        Me.txtDebtObjName.Size = New System.Drawing.Size(276, 20)
        Me.txtDebtObjName.TabIndex = 25
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 38)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl6.TabIndex = 23
        Me.LabelControl6.Text = "Đối tượng CN:"
        '
        'cldRefDate
        '
        Me.cldRefDate.EditValue = Nothing
        Me.cldRefDate.Enabled = False
        Me.cldRefDate.EnterMoveNextControl = True
        Me.cldRefDate.IsCanEdit = False
        Me.cldRefDate.Location = New System.Drawing.Point(271, 12)
        Me.cldRefDate.Name = "cldRefDate"
        Me.cldRefDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRefDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRefDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldRefDate.Size = New System.Drawing.Size(100, 20)
        Me.cldRefDate.TabIndex = 10
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(234, 15)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(31, 14)
        Me.LabelControl14.TabIndex = 9
        Me.LabelControl14.Text = "Ngày:"
        '
        'txtRefID
        '
        Me.txtRefID.EditValue = ""
        Me.txtRefID.Enabled = False
        Me.txtRefID.EnterMoveNextControl = True
        Me.txtRefID.IsASCII = True
        Me.txtRefID.IsCanEdit = False
        Me.txtRefID.Location = New System.Drawing.Point(95, 12)
        Me.txtRefID.Name = "txtRefID"
        Me.txtRefID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRefID.Properties.MaxLength = 15
        Me.txtRefID.Size = New System.Drawing.Size(134, 20)
        Me.txtRefID.TabIndex = 3
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(15, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl12.TabIndex = 2
        Me.LabelControl12.Text = "Số chứng từ:"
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 176)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(387, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'DM_frmDebtPrm
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 217)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "DM_frmDebtPrm"
        Me.Text = "Hẹn thanh toán"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPrmDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldPrmDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtObjName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRefDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRefDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar

    Friend WithEvents txtRefID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents cldRefDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDebtObjName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents cldPrmDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDueDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDebtDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
End Class
