<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FR_frmFastReportUser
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
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FR_frmFastReportUser))
      Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
      Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
      Me.dgvDetail = New Welvotro.Libs.JS_GridView()
      Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
      Me.slkUserID = New Welvotro.Libs.JS_Search()
      Me.dgvUserID = New Welvotro.Libs.JS_GridView()
      Me.txtUserName = New Welvotro.Libs.JS_TextBox()
      Me.LabelControl1 = New Welvotro.Libs.JS_Label()
      CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.JS_PanelControl1.SuspendLayout()
      CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
      Me.JS_ActionBar1.DelText = "Mặc định"
      Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
      Me.JS_ActionBar1.DelVisible = True
      Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.JS_ActionBar1.EditEnable = True
      Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
      Me.JS_ActionBar1.EditText = "Sửa"
      Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
      Me.JS_ActionBar1.EditVisible = True
      Me.JS_ActionBar1.IsShowAlert = True
      Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 427)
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
      Me.JS_ActionBar1.Size = New System.Drawing.Size(1084, 38)
      Me.JS_ActionBar1.TabIndex = 0
      Me.JS_ActionBar1.UndoEnable = True
      Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
      Me.JS_ActionBar1.UndoText = "Khôi phục"
      Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
      Me.JS_ActionBar1.UndoVisible = True
      '
      'dgcDetail
      '
      Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
      Me.dgcDetail.Location = New System.Drawing.Point(3, 43)
      Me.dgcDetail.MainView = Me.dgvDetail
      Me.dgcDetail.Name = "dgcDetail"
      Me.dgcDetail.Size = New System.Drawing.Size(1084, 384)
      Me.dgcDetail.TabIndex = 1
      Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
      '
      'dgvDetail
      '
      Me.dgvDetail.GridControl = Me.dgcDetail
      Me.dgvDetail.Name = "dgvDetail"
      '
      'JS_PanelControl1
      '
      Me.JS_PanelControl1.Controls.Add(Me.slkUserID)
      Me.JS_PanelControl1.Controls.Add(Me.txtUserName)
      Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
      Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
      Me.JS_PanelControl1.IsCanEdit = False
      Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
      Me.JS_PanelControl1.Name = "JS_PanelControl1"
      Me.JS_PanelControl1.Size = New System.Drawing.Size(1084, 40)
      Me.JS_PanelControl1.TabIndex = 2
      Me.JS_PanelControl1.Value = CType(0, Byte)
      '
      'slkUserID
      '
      Me.slkUserID.EnterMoveNextControl = True
      Me.slkUserID.IsCanEdit = False
      Me.slkUserID.IsMenuHide = True
      Me.slkUserID.Location = New System.Drawing.Point(78, 10)
      Me.slkUserID.Name = "slkUserID"
      Me.slkUserID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
      Me.slkUserID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
      Me.slkUserID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.slkUserID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.slkUserID.Properties.NullText = ""
      Me.slkUserID.Properties.PopupView = Me.dgvUserID
      Me.slkUserID.Properties.ShowClearButton = False
      Me.slkUserID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
      Me.slkUserID.Properties.ValidateOnEnterKey = True
      Me.slkUserID.Size = New System.Drawing.Size(120, 20)
      Me.slkUserID.TabIndex = 4
      Me.slkUserID.ToolTip = "Admin có thể chỉnh cho User khác"
      '
      'dgvUserID
      '
      Me.dgvUserID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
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
      Me.txtUserName.Location = New System.Drawing.Point(204, 10)
      Me.txtUserName.Name = "txtUserName"
      Me.txtUserName.Size = New System.Drawing.Size(200, 20)
      Me.txtUserName.TabIndex = 5
      '
      'LabelControl1
      '
      Me.LabelControl1.Location = New System.Drawing.Point(15, 13)
      Me.LabelControl1.Name = "LabelControl1"
      Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
      Me.LabelControl1.TabIndex = 3
      Me.LabelControl1.Text = "Tài khoản:"
      '
      'FR_frmFastReportUser
      '
      Me.Appearance.Options.UseFont = True
      Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(1090, 468)
      Me.Controls.Add(Me.dgcDetail)
      Me.Controls.Add(Me.JS_PanelControl1)
      Me.Controls.Add(Me.JS_ActionBar1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Name = "FR_frmFastReportUser"
      Me.Text = "Khai báo thống số mẫu in"
      CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.JS_PanelControl1.ResumeLayout(False)
      Me.JS_PanelControl1.PerformLayout()
      CType(Me.slkUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.dgvUserID, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub

   Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
   Friend WithEvents dgcDetail As Libs.JS_GridControl
   Friend WithEvents dgvDetail As Libs.JS_GridView
   Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
   Friend WithEvents slkUserID As Libs.JS_Search
   Friend WithEvents dgvUserID As Libs.JS_GridView
   Friend WithEvents txtUserName As Libs.JS_TextBox
   Friend WithEvents LabelControl1 As Libs.JS_Label
End Class
