<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FR_frmWordReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FR_frmWordReport))
        JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        btnBrowse = New Welvotro.Libs.JS_Button()
        LabelControl5 = New Welvotro.Libs.JS_Label()
        nudiRow = New Welvotro.Libs.JS_CalcEdit()
        txtCZID = New Welvotro.Libs.JS_TextBox()
        txtFolderName = New Welvotro.Libs.JS_TextBox()
        txtReportID = New Welvotro.Libs.JS_TextBox()
        LabelControl4 = New Welvotro.Libs.JS_Label()
        txtFileName = New Welvotro.Libs.JS_TextBox()
        txtReportTitle = New Welvotro.Libs.JS_TextBox()
        txtReportName = New Welvotro.Libs.JS_TextBox()
        LabelControl3 = New Welvotro.Libs.JS_Label()
        LabelControl2 = New Welvotro.Libs.JS_Label()
        LabelControl1 = New Welvotro.Libs.JS_Label()
        JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        JS_Label1 = New Welvotro.Libs.JS_Label()
        txtSQLQuery = New Welvotro.Libs.JS_MemoText()
        CType(JS_PanelControl1, ComponentModel.ISupportInitialize).BeginInit()
        JS_PanelControl1.SuspendLayout()
        CType(nudiRow.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtCZID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtFolderName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtReportID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtFileName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtReportTitle.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtReportName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSQLQuery.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' JS_PanelControl1
        ' 
        JS_PanelControl1.Controls.Add(txtSQLQuery)
        JS_PanelControl1.Controls.Add(JS_Label1)
        JS_PanelControl1.Controls.Add(btnBrowse)
        JS_PanelControl1.Controls.Add(LabelControl5)
        JS_PanelControl1.Controls.Add(nudiRow)
        JS_PanelControl1.Controls.Add(txtCZID)
        JS_PanelControl1.Controls.Add(txtFolderName)
        JS_PanelControl1.Controls.Add(txtReportID)
        JS_PanelControl1.Controls.Add(LabelControl4)
        JS_PanelControl1.Controls.Add(txtFileName)
        JS_PanelControl1.Controls.Add(txtReportTitle)
        JS_PanelControl1.Controls.Add(txtReportName)
        JS_PanelControl1.Controls.Add(LabelControl3)
        JS_PanelControl1.Controls.Add(LabelControl2)
        JS_PanelControl1.Controls.Add(LabelControl1)
        JS_PanelControl1.Dock = DockStyle.Top
        JS_PanelControl1.IsCanEdit = False
        JS_PanelControl1.Location = New Point(5, 5)
        JS_PanelControl1.Name = "JS_PanelControl1"
        JS_PanelControl1.Size = New Size(503, 187)
        JS_PanelControl1.TabIndex = 0
        JS_PanelControl1.Value = CByte(0)
        ' 
        ' btnBrowse
        ' 
        btnBrowse.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnBrowse.Appearance.Options.UseFont = True
        btnBrowse.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        btnBrowse.IsCanEdit = False
        btnBrowse.Location = New Point(462, 131)
        btnBrowse.MenuStrip = Nothing
        btnBrowse.Name = "btnBrowse"
        btnBrowse.Size = New Size(20, 20)
        btnBrowse.TabIndex = 7
        btnBrowse.Text = "..."
        ' 
        ' LabelControl5
        ' 
        LabelControl5.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LabelControl5.Appearance.Options.UseFont = True
        LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        LabelControl5.Location = New Point(386, 154)
        LabelControl5.Name = "LabelControl5"
        LabelControl5.Size = New Size(49, 20)
        LabelControl5.TabIndex = 12
        LabelControl5.Text = "Thứ tự:"
        ' 
        ' nudiRow
        ' 
        nudiRow.EditValue = CDec(0)
        nudiRow.EnterMoveNextControl = True
        nudiRow.FormatString = "N0"
        nudiRow.IsCanEdit = False
        nudiRow.Location = New Point(441, 154)
        nudiRow.MaxValue = CDec(-1)
        nudiRow.MinValue = CDec(1)
        nudiRow.Name = "nudiRow"
        nudiRow.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        nudiRow.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        nudiRow.Properties.Appearance.Options.UseFont = True
        nudiRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        nudiRow.Properties.DisplayFormat.FormatString = "N0"
        nudiRow.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        nudiRow.Properties.EditFormat.FormatString = "N0"
        nudiRow.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        nudiRow.Properties.ShowCloseButton = True
        nudiRow.Size = New Size(41, 20)
        nudiRow.TabIndex = 13
        ' 
        ' txtCZID
        ' 
        txtCZID.EditValue = ""
        txtCZID.EnterMoveNextControl = True
        txtCZID.IsASCII = True
        txtCZID.IsCanEdit = False
        txtCZID.Location = New Point(251, 154)
        txtCZID.Name = "txtCZID"
        txtCZID.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtCZID.Properties.Appearance.Options.UseFont = True
        txtCZID.Properties.CharacterCasing = CharacterCasing.Upper
        txtCZID.Properties.MaxLength = 50
        txtCZID.Size = New Size(129, 20)
        txtCZID.TabIndex = 11
        txtCZID.ToolTip = "Mã khách hàng"
        ' 
        ' txtFolderName
        ' 
        txtFolderName.EditValue = ""
        txtFolderName.EnterMoveNextControl = True
        txtFolderName.IsASCII = True
        txtFolderName.IsCanEdit = False
        txtFolderName.Location = New Point(195, 154)
        txtFolderName.Name = "txtFolderName"
        txtFolderName.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtFolderName.Properties.Appearance.Options.UseFont = True
        txtFolderName.Properties.CharacterCasing = CharacterCasing.Upper
        txtFolderName.Properties.MaxLength = 5
        txtFolderName.Size = New Size(50, 20)
        txtFolderName.TabIndex = 10
        txtFolderName.ToolTip = "Thư mục"
        ' 
        ' txtReportID
        ' 
        txtReportID.EditValue = ""
        txtReportID.Enabled = False
        txtReportID.EnterMoveNextControl = True
        txtReportID.IsASCII = True
        txtReportID.IsCanEdit = False
        txtReportID.Location = New Point(108, 154)
        txtReportID.Name = "txtReportID"
        txtReportID.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtReportID.Properties.Appearance.Options.UseFont = True
        txtReportID.Properties.CharacterCasing = CharacterCasing.Upper
        txtReportID.Size = New Size(81, 20)
        txtReportID.TabIndex = 9
        txtReportID.ToolTip = "Mã báo cáo"
        ' 
        ' LabelControl4
        ' 
        LabelControl4.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LabelControl4.Appearance.Options.UseFont = True
        LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        LabelControl4.Location = New Point(14, 154)
        LabelControl4.Name = "LabelControl4"
        LabelControl4.Size = New Size(90, 20)
        LabelControl4.TabIndex = 8
        LabelControl4.Text = "Thư mục:"
        ' 
        ' txtFileName
        ' 
        txtFileName.EditValue = ""
        txtFileName.Enabled = False
        txtFileName.EnterMoveNextControl = True
        txtFileName.IsASCII = False
        txtFileName.IsCanEdit = False
        txtFileName.Location = New Point(108, 131)
        txtFileName.Name = "txtFileName"
        txtFileName.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtFileName.Properties.Appearance.Options.UseFont = True
        txtFileName.Size = New Size(351, 20)
        txtFileName.TabIndex = 6
        ' 
        ' txtReportTitle
        ' 
        txtReportTitle.EditValue = ""
        txtReportTitle.EnterMoveNextControl = True
        txtReportTitle.IsASCII = False
        txtReportTitle.IsCanEdit = False
        txtReportTitle.Location = New Point(108, 35)
        txtReportTitle.Name = "txtReportTitle1"
        txtReportTitle.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtReportTitle.Properties.Appearance.Options.UseFont = True
        txtReportTitle.Size = New Size(374, 20)
        txtReportTitle.TabIndex = 3
        ' 
        ' txtReportName
        ' 
        txtReportName.EditValue = ""
        txtReportName.EnterMoveNextControl = True
        txtReportName.IsASCII = False
        txtReportName.IsCanEdit = False
        txtReportName.Location = New Point(108, 12)
        txtReportName.Name = "txtReportName1"
        txtReportName.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtReportName.Properties.Appearance.Options.UseFont = True
        txtReportName.Size = New Size(374, 20)
        txtReportName.TabIndex = 1
        ' 
        ' LabelControl3
        ' 
        LabelControl3.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LabelControl3.Appearance.Options.UseFont = True
        LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        LabelControl3.Location = New Point(14, 135)
        LabelControl3.Name = "LabelControl3"
        LabelControl3.Size = New Size(90, 20)
        LabelControl3.TabIndex = 5
        LabelControl3.Text = "Đường dẫn:"
        ' 
        ' LabelControl2
        ' 
        LabelControl2.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LabelControl2.Appearance.Options.UseFont = True
        LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        LabelControl2.Location = New Point(14, 35)
        LabelControl2.Name = "LabelControl2"
        LabelControl2.Size = New Size(90, 20)
        LabelControl2.TabIndex = 2
        LabelControl2.Text = "Tiêu đề hiển thị:"
        ' 
        ' LabelControl1
        ' 
        LabelControl1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LabelControl1.Appearance.Options.UseFont = True
        LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        LabelControl1.Location = New Point(14, 12)
        LabelControl1.Name = "LabelControl1"
        LabelControl1.Size = New Size(90, 20)
        LabelControl1.TabIndex = 0
        LabelControl1.Text = "Tên báo cáo:"
        ' 
        ' JS_ActionBar1
        ' 
        JS_ActionBar1.AddEnable = True
        JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), Image)
        JS_ActionBar1.AddText = "Thêm"
        JS_ActionBar1.AddVisible = False
        JS_ActionBar1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        JS_ActionBar1.Appearance.Options.UseFont = True
        JS_ActionBar1.CloseEnable = True
        JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), Image)
        JS_ActionBar1.CloseText = "Đóng"
        JS_ActionBar1.CloseVisible = True
        JS_ActionBar1.DelEnable = True
        JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), Image)
        JS_ActionBar1.DelText = "Xóa"
        JS_ActionBar1.DelVisible = False
        JS_ActionBar1.Dock = DockStyle.Bottom
        JS_ActionBar1.EditEnable = True
        JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), Image)
        JS_ActionBar1.EditText = "Sửa"
        JS_ActionBar1.EditVisible = False
        JS_ActionBar1.IsAllow = False
        JS_ActionBar1.IsLockControl = True
        JS_ActionBar1.IsShowAlert = True
        JS_ActionBar1.Location = New Point(5, 202)
        JS_ActionBar1.Name = "JS_ActionBar1"
        JS_ActionBar1.NaviEnable = True
        JS_ActionBar1.NaviVisible = False
        JS_ActionBar1.PrintEnable = True
        JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), Image)
        JS_ActionBar1.PrintText = "Xem/In"
        JS_ActionBar1.PrintVisible = False
        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), Image)
        JS_ActionBar1.SaveText = "Lưu"
        JS_ActionBar1.SaveVisible = True
        JS_ActionBar1.Size = New Size(503, 38)
        JS_ActionBar1.TabIndex = 1
        JS_ActionBar1.UndoEnable = True
        JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), Image)
        JS_ActionBar1.UndoText = "Khôi phục"
        JS_ActionBar1.UndoVisible = False
        ' 
        ' JS_Label1
        ' 
        JS_Label1.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        JS_Label1.Appearance.Options.UseFont = True
        JS_Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        JS_Label1.Location = New Point(14, 83)
        JS_Label1.Name = "JS_Label1"
        JS_Label1.Size = New Size(90, 20)
        JS_Label1.TabIndex = 3
        JS_Label1.Text = "SQL Truy vấn:"
        ' 
        ' txtSQLQuery
        ' 
        txtSQLQuery.IsCanEdit = False
        txtSQLQuery.Location = New Point(108, 58)
        txtSQLQuery.Name = "txtSQLQuery"
        txtSQLQuery.Properties.Appearance.Font = New Font("Tahoma", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtSQLQuery.Properties.Appearance.Options.UseFont = True
        txtSQLQuery.Size = New Size(374, 70)
        txtSQLQuery.TabIndex = 4
        ' 
        ' FR_frmWordReport
        ' 
        Appearance.Options.UseFont = True
        AutoScaleDimensions = New SizeF(7F, 14F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(513, 245)
        ControlBox = False
        Controls.Add(JS_ActionBar1)
        Controls.Add(JS_PanelControl1)
        Name = "FR_frmWordReport"
        Padding = New Padding(5)
        Text = "Add/Update report template"
        CType(JS_PanelControl1, ComponentModel.ISupportInitialize).EndInit()
        JS_PanelControl1.ResumeLayout(False)
        CType(nudiRow.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtCZID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtFolderName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtReportID.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtFileName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtReportTitle.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtReportName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSQLQuery.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtFileName As Libs.JS_TextBox
    Friend WithEvents txtReportTitle As Libs.JS_TextBox
    Friend WithEvents txtReportName As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtReportID As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents nudiRow As Libs.JS_CalcEdit
    Friend WithEvents txtCZID As Libs.JS_TextBox
    Friend WithEvents txtFolderName As Libs.JS_TextBox
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents btnBrowse As Libs.JS_Button
    Friend WithEvents txtSQLQuery As Libs.JS_MemoText
    Friend WithEvents JS_Label1 As Libs.JS_Label
End Class
