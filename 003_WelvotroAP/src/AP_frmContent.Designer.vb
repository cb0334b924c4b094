<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_frmContent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmContent))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsDefault = New Welvotro.Libs.JS_CheckBox()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.txtDocID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnSave = New Welvotro.Libs.JS_Button()
        Me.nudiRowID = New Welvotro.Libs.JS_CalcEdit()
        Me.btnGet = New Welvotro.Libs.JS_Button()
        Me.txtMsgText = New Welvotro.Libs.JS_MemoText()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.nudiRow = New Welvotro.Libs.JS_CalcEdit()
        Me.nudiPosition = New Welvotro.Libs.JS_CalcEdit()
        Me.txtMsgTitle = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMsgText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiPosition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMsgTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.chkIsDefault)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.txtDocID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnSave)
        Me.JS_PanelControl1.Controls.Add(Me.nudiRowID)
        Me.JS_PanelControl1.Controls.Add(Me.btnGet)
        Me.JS_PanelControl1.Controls.Add(Me.txtMsgText)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.nudiRow)
        Me.JS_PanelControl1.Controls.Add(Me.nudiPosition)
        Me.JS_PanelControl1.Controls.Add(Me.txtMsgTitle)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(5, 5)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(774, 229)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsDefault
        '
        Me.chkIsDefault.Enabled = False
        Me.chkIsDefault.EnterMoveNextControl = True
        Me.chkIsDefault.IsCanEdit = False
        Me.chkIsDefault.Location = New System.Drawing.Point(602, 10)
        Me.chkIsDefault.Name = "chkIsDefault"
        Me.chkIsDefault.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDefault.Properties.Appearance.Options.UseFont = True
        Me.chkIsDefault.Properties.AutoHeight = False
        Me.chkIsDefault.Properties.AutoWidth = True
        Me.chkIsDefault.Properties.Caption = "Mặc định"
        Me.chkIsDefault.Size = New System.Drawing.Size(70, 20)
        Me.chkIsDefault.TabIndex = 12
        Me.chkIsDefault.Value = 0
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(198, 10)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(399, 20)
        Me.txtRemark.TabIndex = 2
        '
        'txtDocID
        '
        Me.txtDocID.EditValue = ""
        Me.txtDocID.Enabled = False
        Me.txtDocID.EnterMoveNextControl = True
        Me.txtDocID.IsASCII = False
        Me.txtDocID.IsCanEdit = False
        Me.txtDocID.Location = New System.Drawing.Point(72, 10)
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Size = New System.Drawing.Size(120, 20)
        Me.txtDocID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(12, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Chứng từ:"
        '
        'btnSave
        '
        Me.btnSave.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSave.ImageOptions.Image = Global.Welvotro.AP.My.Resources.Resources.save_16x16
        Me.btnSave.IsCanEdit = False
        Me.btnSave.Location = New System.Drawing.Point(12, 164)
        Me.btnSave.MenuStrip = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(24, 24)
        Me.btnSave.TabIndex = 9
        Me.btnSave.TabStop = False
        Me.btnSave.ToolTip = "Lưu làm điều khoản mẫu"
        '
        'nudiRowID
        '
        Me.nudiRowID.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiRowID.Enabled = False
        Me.nudiRowID.EnterMoveNextControl = True
        Me.nudiRowID.FormatString = "N0"
        Me.nudiRowID.IsCanEdit = False
        Me.nudiRowID.Location = New System.Drawing.Point(12, 100)
        Me.nudiRowID.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRowID.Name = "nudiRowID"
        Me.nudiRowID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRowID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiRowID.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRowID.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.EditFormat.FormatString = "N0"
        Me.nudiRowID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRowID.Properties.ShowCloseButton = True
        Me.nudiRowID.Size = New System.Drawing.Size(50, 20)
        Me.nudiRowID.TabIndex = 11
        Me.nudiRowID.ToolTip = "Số thứ tự"
        '
        'btnGet
        '
        Me.btnGet.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnGet.ImageOptions.Image = Global.Welvotro.AP.My.Resources.Resources.export_16x16
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(12, 194)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(24, 24)
        Me.btnGet.TabIndex = 10
        Me.btnGet.TabStop = False
        Me.btnGet.ToolTip = "Lấy từ điều khoản mẫu"
        '
        'txtMsgText
        '
        Me.txtMsgText.Location = New System.Drawing.Point(72, 63)
        Me.txtMsgText.Name = "txtMsgText"
        Me.txtMsgText.Size = New System.Drawing.Size(686, 155)
        Me.txtMsgText.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 63)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Nội dung:"
        '
        'nudiRow
        '
        Me.nudiRow.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiRow.EnterMoveNextControl = True
        Me.nudiRow.FormatString = "N0"
        Me.nudiRow.IsCanEdit = True
        Me.nudiRow.Location = New System.Drawing.Point(658, 37)
        Me.nudiRow.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudiRow.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiRow.Name = "nudiRow"
        Me.nudiRow.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiRow.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRow.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.EditFormat.FormatString = "N0"
        Me.nudiRow.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.ShowCloseButton = True
        Me.nudiRow.Size = New System.Drawing.Size(50, 20)
        Me.nudiRow.TabIndex = 6
        Me.nudiRow.ToolTip = "Số thứ tự"
        '
        'nudiPosition
        '
        Me.nudiPosition.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiPosition.EnterMoveNextControl = True
        Me.nudiPosition.FormatString = "N0"
        Me.nudiPosition.IsCanEdit = True
        Me.nudiPosition.Location = New System.Drawing.Point(602, 37)
        Me.nudiPosition.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiPosition.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiPosition.Name = "nudiPosition"
        Me.nudiPosition.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiPosition.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiPosition.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiPosition.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPosition.Properties.EditFormat.FormatString = "N0"
        Me.nudiPosition.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiPosition.Properties.ShowCloseButton = True
        Me.nudiPosition.Size = New System.Drawing.Size(50, 20)
        Me.nudiPosition.TabIndex = 5
        Me.nudiPosition.ToolTip = "Vị trí in:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1- In phía trên nội dung chi tiết" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- In phía dưới nội dung chi tiết"
        '
        'txtMsgTitle
        '
        Me.txtMsgTitle.EditValue = ""
        Me.txtMsgTitle.EnterMoveNextControl = True
        Me.txtMsgTitle.IsASCII = False
        Me.txtMsgTitle.IsCanEdit = True
        Me.txtMsgTitle.Location = New System.Drawing.Point(72, 37)
        Me.txtMsgTitle.Name = "txtMsgTitle"
        Me.txtMsgTitle.Size = New System.Drawing.Size(525, 20)
        Me.txtMsgTitle.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 40)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Tiêu đề:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(5, 234)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = Global.Welvotro.AP.My.Resources.Resources.Apply_16x16
        Me.JS_ActionBar1.PrintText = "Mặc định"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(774, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(5, 272)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(774, 184)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.DeliLocked = CType(0, Byte)
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = 0
        '
        'AP_frmContent
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "AP_frmContent"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Nội dung"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMsgText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiPosition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMsgTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtMsgTitle As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents nudiPosition As Libs.JS_CalcEdit
    Friend WithEvents nudiRow As Libs.JS_CalcEdit
    Friend WithEvents txtMsgText As Libs.JS_MemoText
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents btnGet As Libs.JS_Button
    Friend WithEvents nudiRowID As Libs.JS_CalcEdit
    Friend WithEvents btnSave As Libs.JS_Button
    Friend WithEvents txtRemark As Libs.JS_TextBox
    Friend WithEvents txtDocID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents chkIsDefault As Libs.JS_CheckBox

End Class
