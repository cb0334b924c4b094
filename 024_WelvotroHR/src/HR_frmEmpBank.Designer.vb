<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpBank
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpBank))
      Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
      Me.dgcList = New Welvotro.Libs.JS_GridControl()
      Me.dgvList = New Welvotro.Libs.JS_GridView()
      Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
      Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
      Me.slkBankObjID = New Welvotro.Libs.JS_Search()
      Me.dgvBankObjID = New Welvotro.Libs.JS_GridView()
      Me.txtAcctNo = New Welvotro.Libs.JS_TextBox()
      Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
      Me.LabelControl3 = New Welvotro.Libs.JS_Label()
      Me.txtOwner = New Welvotro.Libs.JS_TextBox()
      Me.LabelControl7 = New Welvotro.Libs.JS_Label()
      Me.txtBankName = New Welvotro.Libs.JS_TextBox()
      Me.LabelControl2 = New Welvotro.Libs.JS_Label()
      Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
      Me.LabelControl5 = New Welvotro.Libs.JS_Label()
      Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
      Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
      Me.lbProjectID = New Welvotro.Libs.JS_Label()
      CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.JS_GroupControl1.SuspendLayout()
      CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.JS_PanelControl1.SuspendLayout()
      CType(Me.slkBankObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.dgvBankObjID, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.txtAcctNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.txtOwner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'JS_GroupControl1
      '
      Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
      Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
      Me.JS_GroupControl1.Controls.Add(Me.dgcList)
      Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
      Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
      Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.JS_GroupControl1.IsCanEdit = False
      Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
      Me.JS_GroupControl1.Name = "JS_GroupControl1"
      Me.JS_GroupControl1.Size = New System.Drawing.Size(718, 555)
      Me.JS_GroupControl1.TabIndex = 0
      Me.JS_GroupControl1.Text = "TÀI KHOẢN CHUYỂN LƯƠNG"
      Me.JS_GroupControl1.Value = CType(0, Byte)
      '
      'dgcList
      '
      Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
      Me.dgcList.Location = New System.Drawing.Point(2, 158)
      Me.dgcList.MainView = Me.dgvList
      Me.dgcList.Name = "dgcList"
      Me.dgcList.Size = New System.Drawing.Size(714, 395)
      Me.dgcList.TabIndex = 2
      Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
      '
      'dgvList
      '
      Me.dgvList.GridControl = Me.dgcList
      Me.dgvList.Name = "dgvList"
      '
      'JS_ActionBar1
      '
      Me.JS_ActionBar1.AddEnable = True
      Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
      Me.JS_ActionBar1.AddText = "Thêm"
      Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
      Me.JS_ActionBar1.AddVisible = True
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
      Me.JS_ActionBar1.DelVisible = True
      Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
      Me.JS_ActionBar1.EditEnable = True
      Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
      Me.JS_ActionBar1.EditText = "Sửa"
      Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
      Me.JS_ActionBar1.EditVisible = True
      Me.JS_ActionBar1.IsShowAlert = True
      Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 120)
      Me.JS_ActionBar1.Name = "JS_ActionBar1"
      Me.JS_ActionBar1.NaviEnable = True
      Me.JS_ActionBar1.NaviVisible = True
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
      Me.JS_ActionBar1.Size = New System.Drawing.Size(714, 38)
      Me.JS_ActionBar1.TabIndex = 1
      Me.JS_ActionBar1.UndoEnable = True
      Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
      Me.JS_ActionBar1.UndoText = "Khôi phục"
      Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
      Me.JS_ActionBar1.UndoVisible = True
      '
      'JS_PanelControl1
      '
      Me.JS_PanelControl1.Controls.Add(Me.slkBankObjID)
      Me.JS_PanelControl1.Controls.Add(Me.txtAcctNo)
      Me.JS_PanelControl1.Controls.Add(Me.cldDate2)
      Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
      Me.JS_PanelControl1.Controls.Add(Me.txtOwner)
      Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
      Me.JS_PanelControl1.Controls.Add(Me.txtBankName)
      Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
      Me.JS_PanelControl1.Controls.Add(Me.cldDate1)
      Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
      Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
      Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
      Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
      Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
      Me.JS_PanelControl1.IsCanEdit = False
      Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
      Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
      Me.JS_PanelControl1.Name = "JS_PanelControl1"
      Me.JS_PanelControl1.Size = New System.Drawing.Size(714, 96)
      Me.JS_PanelControl1.TabIndex = 0
      Me.JS_PanelControl1.Value = CType(0, Byte)
      '
      'slkBankObjID
      '
      Me.slkBankObjID.EnterMoveNextControl = True
      Me.slkBankObjID.IsCanEdit = True
      Me.slkBankObjID.IsMenuHide = False
      Me.slkBankObjID.Location = New System.Drawing.Point(92, 38)
      Me.slkBankObjID.Name = "slkBankObjID"
      Me.slkBankObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
      Me.slkBankObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
      Me.slkBankObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.slkBankObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.slkBankObjID.Properties.NullText = ""
      Me.slkBankObjID.Properties.PopupView = Me.dgvBankObjID
      Me.slkBankObjID.Size = New System.Drawing.Size(100, 20)
      Me.slkBankObjID.TabIndex = 4
      '
      'dgvBankObjID
      '
      Me.dgvBankObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
      Me.dgvBankObjID.Name = "dgvBankObjID"
      Me.dgvBankObjID.OptionsSelection.EnableAppearanceFocusedCell = False
      Me.dgvBankObjID.OptionsView.ShowGroupPanel = False
      '
      'txtAcctNo
      '
      Me.txtAcctNo.EditValue = ""
      Me.txtAcctNo.Enabled = False
      Me.txtAcctNo.EnterMoveNextControl = True
      Me.txtAcctNo.IsASCII = False
      Me.txtAcctNo.IsCanEdit = True
      Me.txtAcctNo.Location = New System.Drawing.Point(92, 61)
      Me.txtAcctNo.Name = "txtAcctNo"
      Me.txtAcctNo.Properties.MaxLength = 250
      Me.txtAcctNo.Size = New System.Drawing.Size(150, 20)
      Me.txtAcctNo.TabIndex = 7
      '
      'cldDate2
      '
      Me.cldDate2.EditValue = Nothing
      Me.cldDate2.Enabled = False
      Me.cldDate2.EnterMoveNextControl = True
      Me.cldDate2.IsCanEdit = True
      Me.cldDate2.Location = New System.Drawing.Point(520, 38)
      Me.cldDate2.Name = "cldDate2"
      Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cldDate2.Properties.Appearance.Options.UseFont = True
      Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
      Me.cldDate2.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
      Me.cldDate2.Size = New System.Drawing.Size(100, 20)
      Me.cldDate2.TabIndex = 12
      '
      'LabelControl3
      '
      Me.LabelControl3.Location = New System.Drawing.Point(461, 41)
      Me.LabelControl3.Name = "LabelControl3"
      Me.LabelControl3.Size = New System.Drawing.Size(56, 14)
      Me.LabelControl3.TabIndex = 11
      Me.LabelControl3.Text = "Đến ngày:"
      '
      'txtOwner
      '
      Me.txtOwner.EditValue = ""
      Me.txtOwner.Enabled = False
      Me.txtOwner.EnterMoveNextControl = True
      Me.txtOwner.IsASCII = False
      Me.txtOwner.IsCanEdit = True
      Me.txtOwner.Location = New System.Drawing.Point(248, 61)
      Me.txtOwner.Name = "txtOwner"
      Me.txtOwner.Properties.MaxLength = 250
      Me.txtOwner.Size = New System.Drawing.Size(205, 20)
      Me.txtOwner.TabIndex = 8
      Me.txtOwner.ToolTip = "Chủ tài khoản"
      '
      'LabelControl7
      '
      Me.LabelControl7.Location = New System.Drawing.Point(15, 64)
      Me.LabelControl7.Name = "LabelControl7"
      Me.LabelControl7.Size = New System.Drawing.Size(72, 14)
      Me.LabelControl7.TabIndex = 6
      Me.LabelControl7.Text = "Số tài khoản:"
      '
      'txtBankName
      '
      Me.txtBankName.EditValue = ""
      Me.txtBankName.Enabled = False
      Me.txtBankName.EnterMoveNextControl = True
      Me.txtBankName.IsASCII = False
      Me.txtBankName.IsCanEdit = False
      Me.txtBankName.Location = New System.Drawing.Point(198, 38)
      Me.txtBankName.Name = "txtBankName"
      Me.txtBankName.Properties.MaxLength = 250
      Me.txtBankName.Size = New System.Drawing.Size(255, 20)
      Me.txtBankName.TabIndex = 5
      '
      'LabelControl2
      '
      Me.LabelControl2.Location = New System.Drawing.Point(15, 41)
      Me.LabelControl2.Name = "LabelControl2"
      Me.LabelControl2.Size = New System.Drawing.Size(63, 14)
      Me.LabelControl2.TabIndex = 3
      Me.LabelControl2.Text = "Ngân hàng:"
      '
      'cldDate1
      '
      Me.cldDate1.EditValue = Nothing
      Me.cldDate1.EnterMoveNextControl = True
      Me.cldDate1.IsCanEdit = True
      Me.cldDate1.Location = New System.Drawing.Point(520, 15)
      Me.cldDate1.Name = "cldDate1"
      Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cldDate1.Properties.Appearance.Options.UseFont = True
      Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
      Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
      Me.cldDate1.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
      Me.cldDate1.Size = New System.Drawing.Size(100, 20)
      Me.cldDate1.TabIndex = 10
      '
      'LabelControl5
      '
      Me.LabelControl5.Location = New System.Drawing.Point(461, 18)
      Me.LabelControl5.Name = "LabelControl5"
      Me.LabelControl5.Size = New System.Drawing.Size(50, 14)
      Me.LabelControl5.TabIndex = 9
      Me.LabelControl5.Text = "Từ ngày:"
      '
      'txtEmpName
      '
      Me.txtEmpName.EditValue = ""
      Me.txtEmpName.Enabled = False
      Me.txtEmpName.EnterMoveNextControl = True
      Me.txtEmpName.IsASCII = False
      Me.txtEmpName.IsCanEdit = False
      Me.txtEmpName.Location = New System.Drawing.Point(198, 15)
      Me.txtEmpName.Name = "txtEmpName"
      Me.txtEmpName.Size = New System.Drawing.Size(255, 20)
      Me.txtEmpName.TabIndex = 2
      '
      'txtEmpID
      '
      Me.txtEmpID.EditValue = ""
      Me.txtEmpID.Enabled = False
      Me.txtEmpID.EnterMoveNextControl = True
      Me.txtEmpID.IsASCII = False
      Me.txtEmpID.IsCanEdit = False
      Me.txtEmpID.Location = New System.Drawing.Point(92, 15)
      Me.txtEmpID.Name = "txtEmpID"
      Me.txtEmpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.txtEmpID.Properties.MaxLength = 20
      Me.txtEmpID.Size = New System.Drawing.Size(100, 20)
      Me.txtEmpID.TabIndex = 1
      '
      'lbProjectID
      '
      Me.lbProjectID.Location = New System.Drawing.Point(15, 18)
      Me.lbProjectID.Name = "lbProjectID"
      Me.lbProjectID.Size = New System.Drawing.Size(58, 14)
      Me.lbProjectID.TabIndex = 0
      Me.lbProjectID.Text = "Nhân viên:"
      '
      'HR_frmEmpBank
      '
      Me.Appearance.Options.UseFont = True
      Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(724, 561)
      Me.Controls.Add(Me.JS_GroupControl1)
      Me.Name = "HR_frmEmpBank"
      Me.Text = "Tài khoản chuyển lương"
      CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.JS_GroupControl1.ResumeLayout(False)
      CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.JS_PanelControl1.ResumeLayout(False)
      Me.JS_PanelControl1.PerformLayout()
      CType(Me.slkBankObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.dgvBankObjID, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.txtAcctNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.txtOwner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub

   Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
   Friend WithEvents dgcList As Libs.JS_GridControl
   Friend WithEvents dgvList As Libs.JS_GridView
   Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
   Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
   Friend WithEvents txtEmpID As Libs.JS_TextBox
   Friend WithEvents lbProjectID As Libs.JS_Label
   Friend WithEvents txtEmpName As Libs.JS_TextBox
   Friend WithEvents cldDate1 As Libs.JS_DateEdit
   Friend WithEvents LabelControl5 As Libs.JS_Label
   Friend WithEvents txtBankName As Libs.JS_TextBox
   Friend WithEvents LabelControl2 As Libs.JS_Label
   Friend WithEvents txtOwner As Libs.JS_TextBox
   Friend WithEvents LabelControl7 As Libs.JS_Label
   Friend WithEvents cldDate2 As Libs.JS_DateEdit
   Friend WithEvents LabelControl3 As Libs.JS_Label
   Friend WithEvents txtAcctNo As Libs.JS_TextBox
   Friend WithEvents slkBankObjID As Libs.JS_Search
   Friend WithEvents dgvBankObjID As Libs.JS_GridView
End Class
