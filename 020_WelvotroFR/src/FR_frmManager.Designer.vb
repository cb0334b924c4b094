Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FR_frmManager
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FR_frmManager))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.btnBrowse = New Welvotro.Libs.JS_Button()
        Me.txtReportTitle2 = New Welvotro.Libs.JS_TextBox()
        Me.txtReportName2 = New Welvotro.Libs.JS_TextBox()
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
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportTitle2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCZID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFolderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportTitle1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 0)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(749, 668)
        Me.dgcList.TabIndex = 0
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 671)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1259, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.Location = New System.Drawing.Point(0, 215)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(500, 453)
        Me.dgcDetail.TabIndex = 2
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.Name = "dgvDetail"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionLocation = DevExpress.Utils.Locations.Right
        Me.JS_GroupControl1.Controls.Add(Me.txtMRowID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl6)
        Me.JS_GroupControl1.Controls.Add(Me.btnBrowse)
        Me.JS_GroupControl1.Controls.Add(Me.txtReportTitle2)
        Me.JS_GroupControl1.Controls.Add(Me.txtReportName2)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl5)
        Me.JS_GroupControl1.Controls.Add(Me.nudiRow)
        Me.JS_GroupControl1.Controls.Add(Me.txtCZID)
        Me.JS_GroupControl1.Controls.Add(Me.txtFolderName)
        Me.JS_GroupControl1.Controls.Add(Me.txtReportID)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl4)
        Me.JS_GroupControl1.Controls.Add(Me.txtFileName)
        Me.JS_GroupControl1.Controls.Add(Me.txtReportTitle1)
        Me.JS_GroupControl1.Controls.Add(Me.txtReportName1)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"), System.Drawing.Image)
        ButtonImageOptions1.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.Default
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(500, 215)
        Me.JS_GroupControl1.TabIndex = 3
        Me.JS_GroupControl1.Text = "Chi tiết"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = True
        Me.txtMRowID.Location = New System.Drawing.Point(119, 31)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMRowID.Properties.Appearance.Options.UseFont = True
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(374, 20)
        Me.txtMRowID.TabIndex = 31
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl6.Location = New System.Drawing.Point(25, 31)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl6.TabIndex = 30
        Me.LabelControl6.Text = "Mã báo cáo:"
        '
        'btnBrowse
        '
        Me.btnBrowse.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Appearance.Options.UseFont = True
        Me.btnBrowse.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBrowse.IsCanEdit = True
        Me.btnBrowse.Location = New System.Drawing.Point(473, 152)
        Me.btnBrowse.MenuStrip = Nothing
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(20, 20)
        Me.btnBrowse.TabIndex = 23
        Me.btnBrowse.Text = "..."
        '
        'txtReportTitle2
        '
        Me.txtReportTitle2.EditValue = ""
        Me.txtReportTitle2.EnterMoveNextControl = True
        Me.txtReportTitle2.IsASCII = False
        Me.txtReportTitle2.IsCanEdit = True
        Me.txtReportTitle2.Location = New System.Drawing.Point(119, 128)
        Me.txtReportTitle2.Name = "txtReportTitle2"
        Me.txtReportTitle2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle2.Properties.Appearance.Options.UseFont = True
        Me.txtReportTitle2.Size = New System.Drawing.Size(374, 20)
        Me.txtReportTitle2.TabIndex = 20
        '
        'txtReportName2
        '
        Me.txtReportName2.EditValue = ""
        Me.txtReportName2.EnterMoveNextControl = True
        Me.txtReportName2.IsASCII = False
        Me.txtReportName2.IsCanEdit = True
        Me.txtReportName2.Location = New System.Drawing.Point(119, 80)
        Me.txtReportName2.Name = "txtReportName2"
        Me.txtReportName2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportName2.Properties.Appearance.Options.UseFont = True
        Me.txtReportName2.Size = New System.Drawing.Size(374, 20)
        Me.txtReportName2.TabIndex = 17
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl5.Location = New System.Drawing.Point(399, 176)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(47, 20)
        Me.LabelControl5.TabIndex = 28
        Me.LabelControl5.Text = "Thứ tự:"
        '
        'nudiRow
        '
        Me.nudiRow.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRow.EnterMoveNextControl = True
        Me.nudiRow.FormatString = "N0"
        Me.nudiRow.IsCanEdit = True
        Me.nudiRow.Location = New System.Drawing.Point(452, 176)
        Me.nudiRow.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudiRow.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiRow.Name = "nudiRow"
        Me.nudiRow.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudiRow.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudiRow.Properties.Appearance.Options.UseFont = True
        Me.nudiRow.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudiRow.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiRow.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.EditFormat.FormatString = "N0"
        Me.nudiRow.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiRow.Properties.ShowCloseButton = True
        Me.nudiRow.Size = New System.Drawing.Size(41, 20)
        Me.nudiRow.TabIndex = 29
        '
        'txtCZID
        '
        Me.txtCZID.EditValue = ""
        Me.txtCZID.EnterMoveNextControl = True
        Me.txtCZID.IsASCII = True
        Me.txtCZID.IsCanEdit = True
        Me.txtCZID.Location = New System.Drawing.Point(251, 176)
        Me.txtCZID.Name = "txtCZID"
        Me.txtCZID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCZID.Properties.Appearance.Options.UseFont = True
        Me.txtCZID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCZID.Size = New System.Drawing.Size(142, 20)
        Me.txtCZID.TabIndex = 27
        Me.txtCZID.ToolTip = "Mã khách hàng"
        '
        'txtFolderName
        '
        Me.txtFolderName.EditValue = ""
        Me.txtFolderName.EnterMoveNextControl = True
        Me.txtFolderName.IsASCII = True
        Me.txtFolderName.IsCanEdit = True
        Me.txtFolderName.Location = New System.Drawing.Point(185, 176)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolderName.Properties.Appearance.Options.UseFont = True
        Me.txtFolderName.Size = New System.Drawing.Size(60, 20)
        Me.txtFolderName.TabIndex = 26
        Me.txtFolderName.ToolTip = "Thư mục"
        '
        'txtReportID
        '
        Me.txtReportID.EditValue = ""
        Me.txtReportID.Enabled = False
        Me.txtReportID.EnterMoveNextControl = True
        Me.txtReportID.IsASCII = True
        Me.txtReportID.IsCanEdit = True
        Me.txtReportID.Location = New System.Drawing.Point(119, 176)
        Me.txtReportID.Name = "txtReportID"
        Me.txtReportID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportID.Properties.Appearance.Options.UseFont = True
        Me.txtReportID.Properties.MaxLength = 10
        Me.txtReportID.Size = New System.Drawing.Size(60, 20)
        Me.txtReportID.TabIndex = 25
        Me.txtReportID.ToolTip = "Mã báo cáo"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl4.Location = New System.Drawing.Point(25, 176)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl4.TabIndex = 24
        Me.LabelControl4.Text = "Thư mục:"
        '
        'txtFileName
        '
        Me.txtFileName.EditValue = ""
        Me.txtFileName.Enabled = False
        Me.txtFileName.EnterMoveNextControl = True
        Me.txtFileName.IsASCII = False
        Me.txtFileName.IsCanEdit = False
        Me.txtFileName.Location = New System.Drawing.Point(119, 152)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Properties.Appearance.Options.UseFont = True
        Me.txtFileName.Size = New System.Drawing.Size(351, 20)
        Me.txtFileName.TabIndex = 22
        '
        'txtReportTitle1
        '
        Me.txtReportTitle1.EditValue = ""
        Me.txtReportTitle1.EnterMoveNextControl = True
        Me.txtReportTitle1.IsASCII = False
        Me.txtReportTitle1.IsCanEdit = True
        Me.txtReportTitle1.Location = New System.Drawing.Point(119, 104)
        Me.txtReportTitle1.Name = "txtReportTitle1"
        Me.txtReportTitle1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle1.Properties.Appearance.Options.UseFont = True
        Me.txtReportTitle1.Size = New System.Drawing.Size(374, 20)
        Me.txtReportTitle1.TabIndex = 19
        '
        'txtReportName1
        '
        Me.txtReportName1.EditValue = ""
        Me.txtReportName1.EnterMoveNextControl = True
        Me.txtReportName1.IsASCII = False
        Me.txtReportName1.IsCanEdit = True
        Me.txtReportName1.Location = New System.Drawing.Point(119, 56)
        Me.txtReportName1.Name = "txtReportName1"
        Me.txtReportName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportName1.Properties.Appearance.Options.UseFont = True
        Me.txtReportName1.Size = New System.Drawing.Size(374, 20)
        Me.txtReportName1.TabIndex = 16
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl3.Location = New System.Drawing.Point(25, 153)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl3.TabIndex = 21
        Me.LabelControl3.Text = "Đường dẫn:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(25, 104)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Tiêu đề hiển thị:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(25, 56)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 20)
        Me.LabelControl1.TabIndex = 15
        Me.LabelControl1.Text = "Tên báo cáo:"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgcDetail)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_GroupControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1259, 668)
        Me.SplitContainerControl1.SplitterPosition = 500
        Me.SplitContainerControl1.TabIndex = 4
        '
        'FR_frmManager
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1265, 712)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "FR_frmManager"
        Me.Text = "Quản lý mẫu báo cáo"
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportTitle2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiRow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCZID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFolderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportTitle1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents btnBrowse As Libs.JS_Button
    Friend WithEvents txtReportTitle2 As Libs.JS_TextBox
    Friend WithEvents txtReportName2 As Libs.JS_TextBox
    Friend WithEvents LabelControl5 As Libs.JS_Label
    Friend WithEvents nudiRow As Libs.JS_CalcEdit
    Friend WithEvents txtCZID As Libs.JS_TextBox
    Friend WithEvents txtFolderName As Libs.JS_TextBox
    Friend WithEvents txtReportID As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents txtFileName As Libs.JS_TextBox
    Friend WithEvents txtReportTitle1 As Libs.JS_TextBox
    Friend WithEvents txtReportName1 As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Libs.JS_Label
End Class
