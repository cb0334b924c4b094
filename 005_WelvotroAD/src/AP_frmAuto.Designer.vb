Imports Welvotro.Libs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmAuto
    Inherits JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmAuto))
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgvControl = New Welvotro.Libs.JS_GridControl()
        Me.dgvView = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.dgvControlDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvViewDetail = New Welvotro.Libs.JS_GridView()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.txtAutoID = New Welvotro.Libs.JS_TextBox()
        Me.chkIsFront = New Welvotro.Libs.JS_CheckBox()
        Me.nudiLenFull = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.nudiLenNo = New Welvotro.Libs.JS_CalcEdit()
        Me.txtAutoName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.dgvControlDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtAutoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsFront.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiLenFull.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiLenNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAutoName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.CaptionImage = CType(resources.GetObject("SplitContainerControl1.CaptionImage"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgvControl)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_ActionBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 555)
        Me.SplitContainerControl1.SplitterPosition = 300
        Me.SplitContainerControl1.TabIndex = 2
        Me.SplitContainerControl1.Text = "HỆ THỐNG: QUY TẮC TẠO SỐ CHỨNG TỪ "
        '
        'dgvControl
        '
        Me.dgvControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControl.Location = New System.Drawing.Point(0, 258)
        Me.dgvControl.MainView = Me.dgvView
        Me.dgvControl.Name = "dgvControl"
        Me.dgvControl.Size = New System.Drawing.Size(769, 265)
        Me.dgvControl.TabIndex = 2
        Me.dgvControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvView})
        '
        'dgvView
        '
        Me.dgvView.GridControl = Me.dgvControl
        Me.dgvView.GridID = Nothing
        Me.dgvView.Name = "dgvView"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 220)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(769, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.dgvControlDetail)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(769, 220)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'dgvControlDetail
        '
        Me.dgvControlDetail.Location = New System.Drawing.Point(359, 10)
        Me.dgvControlDetail.MainView = Me.dgvViewDetail
        Me.dgvControlDetail.Name = "dgvControlDetail"
        Me.dgvControlDetail.Size = New System.Drawing.Size(437, 200)
        Me.dgvControlDetail.TabIndex = 35
        Me.dgvControlDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvViewDetail})
        '
        'dgvViewDetail
        '
        Me.dgvViewDetail.GridControl = Me.dgvControlDetail
        Me.dgvViewDetail.GridID = Nothing
        Me.dgvViewDetail.Name = "dgvViewDetail"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.txtAutoID)
        Me.JS_GroupControl1.Controls.Add(Me.chkIsFront)
        Me.JS_GroupControl1.Controls.Add(Me.nudiLenFull)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Controls.Add(Me.nudiLenNo)
        Me.JS_GroupControl1.Controls.Add(Me.txtAutoName)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl13)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl12)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(10, 10)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.ShowCaption = False
        Me.JS_GroupControl1.Size = New System.Drawing.Size(343, 200)
        Me.JS_GroupControl1.TabIndex = 34
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'txtAutoID
        '
        Me.txtAutoID.EditValue = ""
        Me.txtAutoID.EnterMoveNextControl = True
        Me.txtAutoID.IsASCII = True
        Me.txtAutoID.IsCanEdit = True
        Me.txtAutoID.Location = New System.Drawing.Point(93, 10)
        Me.txtAutoID.Name = "txtAutoID"
        Me.txtAutoID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAutoID.Properties.MaxLength = 5
        Me.txtAutoID.Size = New System.Drawing.Size(90, 20)
        Me.txtAutoID.TabIndex = 0
        '
        'chkIsFront
        '
        Me.chkIsFront.EnterMoveNextControl = True
        Me.chkIsFront.IsCanEdit = True
        Me.chkIsFront.Location = New System.Drawing.Point(16, 118)
        Me.chkIsFront.Name = "chkIsFront"
        Me.chkIsFront.Properties.AutoHeight = False
        Me.chkIsFront.Properties.AutoWidth = True
        Me.chkIsFront.Properties.Caption = "Số thứ tự đứng trước"
        Me.chkIsFront.Size = New System.Drawing.Size(144, 20)
        Me.chkIsFront.TabIndex = 4
        Me.chkIsFront.Value = 0
        '
        'nudiLenFull
        '
        Me.nudiLenFull.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLenFull.EnterMoveNextControl = True
        Me.nudiLenFull.FormatString = "N0"
        Me.nudiLenFull.IsCanEdit = True
        Me.nudiLenFull.Location = New System.Drawing.Point(176, 86)
        Me.nudiLenFull.MaxValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudiLenFull.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudiLenFull.Name = "nudiLenFull"
        Me.nudiLenFull.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiLenFull.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiLenFull.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiLenFull.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLenFull.Properties.EditFormat.FormatString = "N0"
        Me.nudiLenFull.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLenFull.Properties.ShowCloseButton = True
        Me.nudiLenFull.Size = New System.Drawing.Size(152, 20)
        Me.nudiLenFull.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Tên quy tắc:"
        '
        'nudiLenNo
        '
        Me.nudiLenNo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiLenNo.EnterMoveNextControl = True
        Me.nudiLenNo.FormatString = "N0"
        Me.nudiLenNo.IsCanEdit = True
        Me.nudiLenNo.Location = New System.Drawing.Point(176, 63)
        Me.nudiLenNo.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudiLenNo.MinValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudiLenNo.Name = "nudiLenNo"
        Me.nudiLenNo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiLenNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiLenNo.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiLenNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLenNo.Properties.EditFormat.FormatString = "N0"
        Me.nudiLenNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiLenNo.Properties.ShowCloseButton = True
        Me.nudiLenNo.Size = New System.Drawing.Size(152, 20)
        Me.nudiLenNo.TabIndex = 2
        '
        'txtAutoName
        '
        Me.txtAutoName.EditValue = ""
        Me.txtAutoName.EnterMoveNextControl = True
        Me.txtAutoName.IsASCII = False
        Me.txtAutoName.IsCanEdit = True
        Me.txtAutoName.Location = New System.Drawing.Point(93, 33)
        Me.txtAutoName.Name = "txtAutoName"
        Me.txtAutoName.Properties.MaxLength = 100
        Me.txtAutoName.Size = New System.Drawing.Size(235, 20)
        Me.txtAutoName.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(16, 66)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(139, 14)
        Me.LabelControl13.TabIndex = 30
        Me.LabelControl13.Text = "Số ký tự phần số thứ tự:"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(16, 14)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl12.TabIndex = 29
        Me.LabelControl12.Text = "Mã quy tắc:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 89)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(154, 14)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Tổng số ký tự số chứng từ:"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.FindID = ""
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(300, 523)
        Me.JS_FindBar1.TabIndex = 0
        Me.JS_FindBar1.Where = Nothing
        '
        'AP_frmAuto
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "AP_frmAuto"
        Me.Text = "Quy tắt tạo Số chứng từ"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.dgvControlDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtAutoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsFront.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiLenFull.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiLenNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAutoName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As JS_SplitContainerControl
    Friend WithEvents dgvControl As JS_GridControl
    Friend WithEvents dgvView As JS_GridView
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents JS_PanelControl1 As JS_PanelControl
    Friend WithEvents txtAutoID As JS_TextBox
    Friend WithEvents LabelControl13 As JS_Label
    Friend WithEvents LabelControl12 As JS_Label
    Friend WithEvents txtAutoName As JS_TextBox
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents JS_FindBar1 As JS_FindBar
    Friend WithEvents JS_GroupControl1 As JS_GroupControl
    Friend WithEvents chkIsFront As JS_CheckBox
    Friend WithEvents nudiLenFull As JS_CalcEdit
    Friend WithEvents nudiLenNo As JS_CalcEdit
    Friend WithEvents dgvControlDetail As JS_GridControl
    Friend WithEvents dgvViewDetail As JS_GridView
End Class
