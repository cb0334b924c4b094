<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FR_frmFastReport
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FR_frmFastReport))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnBrowse = New Welvotro.Libs.JS_Button()
        Me.txtReportTitle2 = New Welvotro.Libs.JS_TextBox()
        Me.txtReportName2 = New Welvotro.Libs.JS_TextBox()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.nudiRow = New Welvotro.Libs.JS_CalcEdit()
        Me.txtCZID = New Welvotro.Libs.JS_TextBox()
        Me.txtFolderName = New Welvotro.Libs.JS_TextBox()
        Me.txtReportID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtFileName = New Welvotro.Libs.JS_TextBox()
        Me.txtReportTitle1 = New Welvotro.Libs.JS_TextBox()
        Me.txtReportName1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtReportTitle2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCZID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFolderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportTitle1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnBrowse)
        Me.JS_PanelControl1.Controls.Add(Me.txtReportTitle2)
        Me.JS_PanelControl1.Controls.Add(Me.txtReportName2)
        Me.JS_PanelControl1.Controls.Add(Me.dgcList)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.nudiRow)
        Me.JS_PanelControl1.Controls.Add(Me.txtCZID)
        Me.JS_PanelControl1.Controls.Add(Me.txtFolderName)
        Me.JS_PanelControl1.Controls.Add(Me.txtReportID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtFileName)
        Me.JS_PanelControl1.Controls.Add(Me.txtReportTitle1)
        Me.JS_PanelControl1.Controls.Add(Me.txtReportName1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(5, 5)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(503, 316)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnBrowse
        '
        Me.btnBrowse.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Appearance.Options.UseFont = True
        Me.btnBrowse.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnBrowse.IsCanEdit = False
        Me.btnBrowse.Location = New System.Drawing.Point(462, 108)
        Me.btnBrowse.MenuStrip = Nothing
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(20, 20)
        Me.btnBrowse.TabIndex = 8
        Me.btnBrowse.Text = "..."
        '
        'txtReportTitle2
        '
        Me.txtReportTitle2.EditValue = ""
        Me.txtReportTitle2.EnterMoveNextControl = True
        Me.txtReportTitle2.IsASCII = False
        Me.txtReportTitle2.IsCanEdit = False
        Me.txtReportTitle2.Location = New System.Drawing.Point(108, 84)
        Me.txtReportTitle2.Name = "txtReportTitle2"
        Me.txtReportTitle2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle2.Properties.Appearance.Options.UseFont = True
        Me.txtReportTitle2.Size = New System.Drawing.Size(374, 20)
        Me.txtReportTitle2.TabIndex = 5
        '
        'txtReportName2
        '
        Me.txtReportName2.EditValue = ""
        Me.txtReportName2.EnterMoveNextControl = True
        Me.txtReportName2.IsASCII = False
        Me.txtReportName2.IsCanEdit = False
        Me.txtReportName2.Location = New System.Drawing.Point(108, 36)
        Me.txtReportName2.Name = "txtReportName2"
        Me.txtReportName2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportName2.Properties.Appearance.Options.UseFont = True
        Me.txtReportName2.Size = New System.Drawing.Size(374, 20)
        Me.txtReportName2.TabIndex = 2
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgcList.Location = New System.Drawing.Point(2, 158)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(499, 156)
        Me.dgcList.TabIndex = 15
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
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
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(386, 132)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(49, 20)
        Me.LabelControl5.TabIndex = 13
        Me.LabelControl5.Text = "Thứ tự:"
        '
        'nudiRow
        '
        Me.nudiRow.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRow.EnterMoveNextControl = True
        Me.nudiRow.FormatString = "N0"
        Me.nudiRow.IsCanEdit = False
        Me.nudiRow.Location = New System.Drawing.Point(441, 132)
        Me.nudiRow.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRow.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudiRow.Name = "nudiRow"
        Me.nudiRow.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiRow.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiRow.Properties.Appearance.Options.UseFont = True
        Me.nudiRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiRow.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRow.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.EditFormat.FormatString = "N0"
        Me.nudiRow.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.ShowCloseButton = True
        Me.nudiRow.Size = New System.Drawing.Size(41, 20)
        Me.nudiRow.TabIndex = 14
        '
        'txtCZID
        '
        Me.txtCZID.EditValue = ""
        Me.txtCZID.EnterMoveNextControl = True
        Me.txtCZID.IsASCII = True
        Me.txtCZID.IsCanEdit = False
        Me.txtCZID.Location = New System.Drawing.Point(251, 132)
        Me.txtCZID.Name = "txtCZID"
        Me.txtCZID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCZID.Properties.Appearance.Options.UseFont = True
        Me.txtCZID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCZID.Properties.MaxLength = 50
        Me.txtCZID.Size = New System.Drawing.Size(129, 20)
        Me.txtCZID.TabIndex = 12
        Me.txtCZID.ToolTip = "Mã khách hàng"
        '
        'txtFolderName
        '
        Me.txtFolderName.EditValue = ""
        Me.txtFolderName.EnterMoveNextControl = True
        Me.txtFolderName.IsASCII = True
        Me.txtFolderName.IsCanEdit = False
        Me.txtFolderName.Location = New System.Drawing.Point(195, 132)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolderName.Properties.Appearance.Options.UseFont = True
        Me.txtFolderName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolderName.Properties.MaxLength = 5
        Me.txtFolderName.Size = New System.Drawing.Size(50, 20)
        Me.txtFolderName.TabIndex = 11
        Me.txtFolderName.ToolTip = "Thư mục"
        '
        'txtReportID
        '
        Me.txtReportID.EditValue = ""
        Me.txtReportID.Enabled = False
        Me.txtReportID.EnterMoveNextControl = True
        Me.txtReportID.IsASCII = True
        Me.txtReportID.IsCanEdit = False
        Me.txtReportID.Location = New System.Drawing.Point(108, 132)
        Me.txtReportID.Name = "txtReportID"
        Me.txtReportID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportID.Properties.Appearance.Options.UseFont = True
        Me.txtReportID.Size = New System.Drawing.Size(81, 20)
        Me.txtReportID.TabIndex = 10
        Me.txtReportID.ToolTip = "Mã báo cáo"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(14, 132)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Thư mục:"
        '
        'txtFileName
        '
        Me.txtFileName.EditValue = ""
        Me.txtFileName.Enabled = False
        Me.txtFileName.EnterMoveNextControl = True
        Me.txtFileName.IsASCII = False
        Me.txtFileName.IsCanEdit = False
        Me.txtFileName.Location = New System.Drawing.Point(108, 108)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Properties.Appearance.Options.UseFont = True
        Me.txtFileName.Size = New System.Drawing.Size(351, 20)
        Me.txtFileName.TabIndex = 7
        '
        'txtReportTitle1
        '
        Me.txtReportTitle1.EditValue = ""
        Me.txtReportTitle1.EnterMoveNextControl = True
        Me.txtReportTitle1.IsASCII = False
        Me.txtReportTitle1.IsCanEdit = False
        Me.txtReportTitle1.Location = New System.Drawing.Point(108, 60)
        Me.txtReportTitle1.Name = "txtReportTitle1"
        Me.txtReportTitle1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle1.Properties.Appearance.Options.UseFont = True
        Me.txtReportTitle1.Size = New System.Drawing.Size(374, 20)
        Me.txtReportTitle1.TabIndex = 4
        '
        'txtReportName1
        '
        Me.txtReportName1.EditValue = ""
        Me.txtReportName1.EnterMoveNextControl = True
        Me.txtReportName1.IsASCII = False
        Me.txtReportName1.IsCanEdit = False
        Me.txtReportName1.Location = New System.Drawing.Point(108, 12)
        Me.txtReportName1.Name = "txtReportName1"
        Me.txtReportName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportName1.Properties.Appearance.Options.UseFont = True
        Me.txtReportName1.Size = New System.Drawing.Size(374, 20)
        Me.txtReportName1.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(14, 109)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Đường dẫn:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(14, 60)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Tiêu đề hiển thị:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(14, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tên báo cáo:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(5, 332)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(503, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'FR_frmFastReport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "FR_frmFastReport"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Add/Update report template"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.txtReportTitle2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCZID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFolderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportTitle1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtFileName As Libs.JS_TextBox
    Friend WithEvents txtReportTitle1 As Libs.JS_TextBox
    Friend WithEvents txtReportName1 As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtReportID As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents nudiRow As Libs.JS_CalcEdit
    Friend WithEvents txtCZID As Libs.JS_TextBox
    Friend WithEvents txtFolderName As Libs.JS_TextBox
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtReportTitle2 As Libs.JS_TextBox
    Friend WithEvents txtReportName2 As Libs.JS_TextBox
    Friend WithEvents btnBrowse As Libs.JS_Button
End Class
