<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmTasks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmTasks))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.txtTaskText = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cldTaskDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.slkAssignTo = New Welvotro.Libs.JS_Search()
        Me.dgvAssignTo = New Welvotro.Libs.JS_GridView()
        CType(Me.txtTaskText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldTaskDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldTaskDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkAssignTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAssignTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(10, 172)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(459, 38)
        Me.JS_ActionBar1.TabIndex = 5
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'txtTaskText
        '
        Me.txtTaskText.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTaskText.EditValue = ""
        Me.txtTaskText.EnterMoveNextControl = True
        Me.txtTaskText.IsCanEdit = False
        Me.txtTaskText.Location = New System.Drawing.Point(10, 10)
        Me.txtTaskText.Name = "txtTaskText"
        Me.txtTaskText.Size = New System.Drawing.Size(459, 123)
        Me.txtTaskText.TabIndex = 0
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(261, 145)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Thời hạn:"
        '
        'cldTaskDate
        '
        Me.cldTaskDate.EditValue = Nothing
        Me.cldTaskDate.EnterMoveNextControl = True
        Me.cldTaskDate.IsCanEdit = False
        Me.cldTaskDate.Location = New System.Drawing.Point(319, 142)
        Me.cldTaskDate.Name = "cldTaskDate"
        Me.cldTaskDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldTaskDate.Properties.Appearance.Options.UseFont = True
        Me.cldTaskDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldTaskDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldTaskDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldTaskDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldTaskDate.Size = New System.Drawing.Size(150, 20)
        Me.cldTaskDate.TabIndex = 4
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(13, 145)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(86, 14)
        Me.JS_Label2.TabIndex = 1
        Me.JS_Label2.Text = "User được giao:"
        '
        'slkAssignTo
        '
        Me.slkAssignTo.EnterMoveNextControl = True
        Me.slkAssignTo.IsCanEdit = False
        Me.slkAssignTo.IsMenuHide = False
        Me.slkAssignTo.Location = New System.Drawing.Point(106, 142)
        Me.slkAssignTo.Name = "slkAssignTo"
        Me.slkAssignTo.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAssignTo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkAssignTo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkAssignTo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkAssignTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkAssignTo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkAssignTo.Properties.NullText = ""
        Me.slkAssignTo.Properties.PopupView = Me.dgvAssignTo
        Me.slkAssignTo.Properties.ShowClearButton = False
        Me.slkAssignTo.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkAssignTo.Properties.ValidateOnEnterKey = True
        Me.slkAssignTo.Size = New System.Drawing.Size(149, 20)
        Me.slkAssignTo.TabIndex = 2
        '
        'dgvAssignTo
        '
        Me.dgvAssignTo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvAssignTo.Name = "JS_Search1View"
        Me.dgvAssignTo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvAssignTo.OptionsView.ShowGroupPanel = False
        '
        'AP_frmTasks
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 220)
        Me.Controls.Add(Me.slkAssignTo)
        Me.Controls.Add(Me.JS_Label2)
        Me.Controls.Add(Me.cldTaskDate)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.txtTaskText)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "AP_frmTasks"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "Nội dung"
        CType(Me.txtTaskText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldTaskDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldTaskDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkAssignTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAssignTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents txtTaskText As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents cldTaskDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents slkAssignTo As Welvotro.Libs.JS_Search
    Friend WithEvents dgvAssignTo As Welvotro.Libs.JS_GridView
End Class
