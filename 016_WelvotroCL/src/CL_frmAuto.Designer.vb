<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmAuto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmAuto))
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgvControlList = New Welvotro.Libs.JS_GridControl()
        Me.dgvViewList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.dgvControlDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvViewDetail = New Welvotro.Libs.JS_GridView()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnDetail = New Welvotro.Libs.JS_Button()
        Me.txtAutoID = New Welvotro.Libs.JS_TextBox()
        Me.nudiChar = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.nudiGroup = New Welvotro.Libs.JS_CalcEdit()
        Me.txtAutoName1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgvControlList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.dgvControlDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtAutoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiChar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAutoName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.CaptionImageOptions.Image = CType(resources.GetObject("SplitContainerControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgvControlList)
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
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "HỆ THỐNG: QUY TẮC TẠO SỐ CHỨNG TỪ "
        Me.SplitContainerControl1.Text1 = Nothing
        Me.SplitContainerControl1.Text2 = Nothing
        '
        'dgvControlList
        '
        Me.dgvControlList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControlList.Location = New System.Drawing.Point(0, 258)
        Me.dgvControlList.MainView = Me.dgvViewList
        Me.dgvControlList.Name = "dgvControlList"
        Me.dgvControlList.Size = New System.Drawing.Size(769, 265)
        Me.dgvControlList.TabIndex = 2
        Me.dgvControlList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvViewList})
        '
        'dgvViewList
        '
        Me.dgvViewList.ColumnCheck = CType(resources.GetObject("dgvViewList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvViewList.GridControl = Me.dgvControlList
        Me.dgvViewList.GridID = Nothing
        Me.dgvViewList.IsCopyRight = False
        Me.dgvViewList.IsEnterFocus = False
        Me.dgvViewList.IsRowHeader = True
        Me.dgvViewList.MouseMoving = False
        Me.dgvViewList.Name = "dgvViewList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 220)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(769, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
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
        Me.dgvControlDetail.Location = New System.Drawing.Point(284, 10)
        Me.dgvControlDetail.MainView = Me.dgvViewDetail
        Me.dgvControlDetail.Name = "dgvControlDetail"
        Me.dgvControlDetail.Size = New System.Drawing.Size(478, 200)
        Me.dgvControlDetail.TabIndex = 1
        Me.dgvControlDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvViewDetail})
        '
        'dgvViewDetail
        '
        Me.dgvViewDetail.ColumnCheck = CType(resources.GetObject("dgvViewDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvViewDetail.GridControl = Me.dgvControlDetail
        Me.dgvViewDetail.GridID = Nothing
        Me.dgvViewDetail.IsCopyRight = False
        Me.dgvViewDetail.IsEnterFocus = False
        Me.dgvViewDetail.IsRowHeader = True
        Me.dgvViewDetail.MouseMoving = False
        Me.dgvViewDetail.Name = "dgvViewDetail"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.btnDetail)
        Me.JS_GroupControl1.Controls.Add(Me.txtAutoID)
        Me.JS_GroupControl1.Controls.Add(Me.nudiChar)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Controls.Add(Me.nudiGroup)
        Me.JS_GroupControl1.Controls.Add(Me.txtAutoName1)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl13)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl12)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(10, 10)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.ShowCaption = False
        Me.JS_GroupControl1.Size = New System.Drawing.Size(268, 200)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnDetail
        '
        Me.btnDetail.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDetail.IsCanEdit = True
        Me.btnDetail.Location = New System.Drawing.Point(181, 112)
        Me.btnDetail.MenuStrip = Nothing
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.Size = New System.Drawing.Size(65, 23)
        Me.btnDetail.TabIndex = 8
        Me.btnDetail.Text = "Chi tiết"
        Me.btnDetail.Text1 = Nothing
        Me.btnDetail.Text2 = Nothing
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
        Me.txtAutoID.TabIndex = 1
        '
        'nudiChar
        '
        Me.nudiChar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiChar.EnterMoveNextControl = True
        Me.nudiChar.FormatString = "N0"
        Me.nudiChar.IsCanEdit = True
        Me.nudiChar.Location = New System.Drawing.Point(181, 86)
        Me.nudiChar.MaxValue = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudiChar.MinValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudiChar.Name = "nudiChar"
        Me.nudiChar.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiChar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudiChar.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiChar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiChar.Properties.EditFormat.FormatString = "N0"
        Me.nudiChar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiChar.Properties.ShowCloseButton = True
        Me.nudiChar.Size = New System.Drawing.Size(65, 20)
        Me.nudiChar.TabIndex = 7
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Tên quy tắc:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'nudiGroup
        '
        Me.nudiGroup.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiGroup.EnterMoveNextControl = True
        Me.nudiGroup.FormatString = "N0"
        Me.nudiGroup.IsCanEdit = True
        Me.nudiGroup.Location = New System.Drawing.Point(181, 63)
        Me.nudiGroup.MaxValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudiGroup.MinValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudiGroup.Name = "nudiGroup"
        Me.nudiGroup.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiGroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudiGroup.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiGroup.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiGroup.Properties.EditFormat.FormatString = "N0"
        Me.nudiGroup.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiGroup.Properties.ShowCloseButton = True
        Me.nudiGroup.Size = New System.Drawing.Size(65, 20)
        Me.nudiGroup.TabIndex = 5
        '
        'txtAutoName1
        '
        Me.txtAutoName1.EditValue = ""
        Me.txtAutoName1.EnterMoveNextControl = True
        Me.txtAutoName1.IsASCII = False
        Me.txtAutoName1.IsCanEdit = True
        Me.txtAutoName1.Location = New System.Drawing.Point(93, 33)
        Me.txtAutoName1.Name = "txtAutoName1"
        Me.txtAutoName1.Properties.MaxLength = 100
        Me.txtAutoName1.Size = New System.Drawing.Size(153, 20)
        Me.txtAutoName1.TabIndex = 3
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(16, 66)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(131, 14)
        Me.LabelControl13.TabIndex = 4
        Me.LabelControl13.Text = "Số nhóm mã danh mục:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(16, 14)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Mã quy tắc:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 89)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(160, 14)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Tổng số ký tự mã danh mục:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.Excel = ""
        Me.JS_FindBar1.Except = ""
        Me.JS_FindBar1.FindID = ""
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsLockNoneFind = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(300, 523)
        Me.JS_FindBar1.TabIndex = 0
        Me.JS_FindBar1.Where = Nothing
        '
        'CL_frmAuto
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.IsShowed = False
        Me.Name = "CL_frmAuto"
        Me.Text = "Quy tắt tạo mã danh mục"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgvControlList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.dgvControlDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtAutoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiChar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAutoName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As Libs.JS_SplitContainerControl
    Friend WithEvents dgvControlList As Libs.JS_GridControl
    Friend WithEvents dgvViewList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtAutoID As Libs.JS_TextBox
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents txtAutoName1 As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents nudiChar As Libs.JS_CalcEdit
    Friend WithEvents nudiGroup As Libs.JS_CalcEdit
    Friend WithEvents dgvControlDetail As Libs.JS_GridControl
    Friend WithEvents dgvViewDetail As Libs.JS_GridView
    Friend WithEvents btnDetail As Libs.JS_Button
End Class
