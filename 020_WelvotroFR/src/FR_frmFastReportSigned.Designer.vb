<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FR_frmFastReportSigned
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FR_frmFastReportSigned))
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.btnSign4 = New Welvotro.Libs.JS_Button()
		Me.btnSign5 = New Welvotro.Libs.JS_Button()
		Me.btnSign3 = New Welvotro.Libs.JS_Button()
		Me.btnSign1 = New Welvotro.Libs.JS_Button()
		Me.btnSign2 = New Welvotro.Libs.JS_Button()
		Me.picSign2 = New DevExpress.XtraEditors.PictureEdit()
		Me.picSign1 = New DevExpress.XtraEditors.PictureEdit()
		Me.picSign3 = New DevExpress.XtraEditors.PictureEdit()
		Me.picSign4 = New DevExpress.XtraEditors.PictureEdit()
		Me.picSign5 = New DevExpress.XtraEditors.PictureEdit()
		Me.txtSign1 = New Welvotro.Libs.JS_MemoText()
		Me.txtSign2 = New Welvotro.Libs.JS_MemoText()
		Me.txtSign3 = New Welvotro.Libs.JS_MemoText()
		Me.txtSign4 = New Welvotro.Libs.JS_MemoText()
		Me.txtSign5 = New Welvotro.Libs.JS_MemoText()
		Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
		Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
		Me.txtEntryID = New Welvotro.Libs.JS_TextBox()
		Me.JS_Label1 = New Welvotro.Libs.JS_Label()
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.picSign2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picSign1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picSign3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picSign4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picSign5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSign1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSign2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSign3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSign4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSign5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.JS_PanelControl1.SuspendLayout()
		CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
		Me.TableLayoutPanel1.ColumnCount = 5
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.btnSign4, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.btnSign5, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.btnSign3, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.btnSign1, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.btnSign2, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.picSign2, 1, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.picSign1, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.picSign3, 2, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.picSign4, 3, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.picSign5, 4, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.txtSign1, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.txtSign2, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.txtSign3, 2, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.txtSign4, 3, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.txtSign5, 4, 2)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 43)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
		Me.TableLayoutPanel1.RowCount = 3
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(778, 200)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'btnSign4
		'
		Me.btnSign4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSign4.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
		Me.btnSign4.Appearance.Options.UseFont = True
		Me.btnSign4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSign4.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnSign4.ImageOptions.Image = Global.Welvotro.FR.My.Resources.Resources.editcontact_16x16
		Me.btnSign4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
		Me.btnSign4.IsCanEdit = False
		Me.btnSign4.Location = New System.Drawing.Point(468, 9)
		Me.btnSign4.MenuStrip = Nothing
		Me.btnSign4.Name = "btnSign4"
		Me.btnSign4.Size = New System.Drawing.Size(146, 29)
		Me.btnSign4.TabIndex = 3
		Me.btnSign4.Tag = "4"
		Me.btnSign4.ToolTip = "Click để Ký hoặc Xóa ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(User phải đăng nhập để ký, không ký thay.)"
		'
		'btnSign5
		'
		Me.btnSign5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSign5.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
		Me.btnSign5.Appearance.Options.UseFont = True
		Me.btnSign5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSign5.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnSign5.ImageOptions.Image = Global.Welvotro.FR.My.Resources.Resources.editcontact_16x16
		Me.btnSign5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
		Me.btnSign5.IsCanEdit = False
		Me.btnSign5.Location = New System.Drawing.Point(621, 9)
		Me.btnSign5.MenuStrip = Nothing
		Me.btnSign5.Name = "btnSign5"
		Me.btnSign5.Size = New System.Drawing.Size(148, 29)
		Me.btnSign5.TabIndex = 4
		Me.btnSign5.Tag = "5"
		Me.btnSign5.ToolTip = "Click để Ký hoặc Xóa ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(User phải đăng nhập để ký, không ký thay.)"
		'
		'btnSign3
		'
		Me.btnSign3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSign3.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
		Me.btnSign3.Appearance.Options.UseFont = True
		Me.btnSign3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSign3.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnSign3.ImageOptions.Image = Global.Welvotro.FR.My.Resources.Resources.editcontact_16x16
		Me.btnSign3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
		Me.btnSign3.IsCanEdit = False
		Me.btnSign3.Location = New System.Drawing.Point(315, 9)
		Me.btnSign3.MenuStrip = Nothing
		Me.btnSign3.Name = "btnSign3"
		Me.btnSign3.Size = New System.Drawing.Size(146, 29)
		Me.btnSign3.TabIndex = 2
		Me.btnSign3.Tag = "3"
		Me.btnSign3.ToolTip = "Click để Ký hoặc Xóa ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(User phải đăng nhập để ký, không ký thay.)"
		'
		'btnSign1
		'
		Me.btnSign1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSign1.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
		Me.btnSign1.Appearance.Options.UseFont = True
		Me.btnSign1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSign1.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnSign1.ImageOptions.Image = Global.Welvotro.FR.My.Resources.Resources.editcontact_16x16
		Me.btnSign1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
		Me.btnSign1.IsCanEdit = False
		Me.btnSign1.Location = New System.Drawing.Point(9, 9)
		Me.btnSign1.MenuStrip = Nothing
		Me.btnSign1.Name = "btnSign1"
		Me.btnSign1.Size = New System.Drawing.Size(146, 29)
		Me.btnSign1.TabIndex = 0
		Me.btnSign1.Tag = "1"
		Me.btnSign1.ToolTip = "Click để Ký hoặc Xóa ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(User phải đăng nhập để ký, không ký thay.)"
		'
		'btnSign2
		'
		Me.btnSign2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSign2.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
		Me.btnSign2.Appearance.Options.UseFont = True
		Me.btnSign2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnSign2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
		Me.btnSign2.ImageOptions.Image = Global.Welvotro.FR.My.Resources.Resources.editcontact_16x16
		Me.btnSign2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
		Me.btnSign2.IsCanEdit = False
		Me.btnSign2.Location = New System.Drawing.Point(162, 9)
		Me.btnSign2.MenuStrip = Nothing
		Me.btnSign2.Name = "btnSign2"
		Me.btnSign2.Size = New System.Drawing.Size(146, 29)
		Me.btnSign2.TabIndex = 1
		Me.btnSign2.Tag = "2"
		Me.btnSign2.ToolTip = "Click để Ký hoặc Xóa ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(User phải đăng nhập để ký, không ký thay.)"
		'
		'picSign2
		'
		Me.picSign2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.picSign2.Location = New System.Drawing.Point(162, 45)
		Me.picSign2.Name = "picSign2"
		Me.picSign2.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.picSign2.Properties.ReadOnly = True
		Me.picSign2.Properties.ShowEditMenuItem = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign2.Properties.ShowMenu = False
		Me.picSign2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
		Me.picSign2.Size = New System.Drawing.Size(146, 74)
		Me.picSign2.TabIndex = 11
		'
		'picSign1
		'
		Me.picSign1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.picSign1.Location = New System.Drawing.Point(9, 45)
		Me.picSign1.Name = "picSign1"
		Me.picSign1.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.picSign1.Properties.ReadOnly = True
		Me.picSign1.Properties.ShowEditMenuItem = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign1.Properties.ShowMenu = False
		Me.picSign1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
		Me.picSign1.Size = New System.Drawing.Size(146, 74)
		Me.picSign1.TabIndex = 10
		'
		'picSign3
		'
		Me.picSign3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.picSign3.Location = New System.Drawing.Point(315, 45)
		Me.picSign3.Name = "picSign3"
		Me.picSign3.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.picSign3.Properties.ReadOnly = True
		Me.picSign3.Properties.ShowEditMenuItem = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign3.Properties.ShowMenu = False
		Me.picSign3.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
		Me.picSign3.Size = New System.Drawing.Size(146, 74)
		Me.picSign3.TabIndex = 12
		'
		'picSign4
		'
		Me.picSign4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.picSign4.Location = New System.Drawing.Point(468, 45)
		Me.picSign4.Name = "picSign4"
		Me.picSign4.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign4.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.picSign4.Properties.ReadOnly = True
		Me.picSign4.Properties.ShowEditMenuItem = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign4.Properties.ShowMenu = False
		Me.picSign4.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
		Me.picSign4.Size = New System.Drawing.Size(146, 74)
		Me.picSign4.TabIndex = 13
		'
		'picSign5
		'
		Me.picSign5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.picSign5.Location = New System.Drawing.Point(621, 45)
		Me.picSign5.Name = "picSign5"
		Me.picSign5.Properties.AllowZoom = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.picSign5.Properties.ReadOnly = True
		Me.picSign5.Properties.ShowEditMenuItem = DevExpress.Utils.DefaultBoolean.[False]
		Me.picSign5.Properties.ShowMenu = False
		Me.picSign5.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
		Me.picSign5.Size = New System.Drawing.Size(148, 74)
		Me.picSign5.TabIndex = 14
		'
		'txtSign1
		'
		Me.txtSign1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtSign1.EditValue = ""
		Me.txtSign1.EnterMoveNextControl = True
		Me.txtSign1.IsCanEdit = False
		Me.txtSign1.Location = New System.Drawing.Point(9, 126)
		Me.txtSign1.Name = "txtSign1"
		Me.txtSign1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSign1.Properties.Appearance.Options.UseFont = True
		Me.txtSign1.Properties.Appearance.Options.UseTextOptions = True
		Me.txtSign1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.txtSign1.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
		Me.txtSign1.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
		Me.txtSign1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
		Me.txtSign1.Properties.AppearanceFocused.Options.UseBackColor = True
		Me.txtSign1.Properties.ReadOnly = True
		Me.txtSign1.Size = New System.Drawing.Size(146, 65)
		Me.txtSign1.TabIndex = 15
		'
		'txtSign2
		'
		Me.txtSign2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtSign2.EditValue = ""
		Me.txtSign2.EnterMoveNextControl = True
		Me.txtSign2.IsCanEdit = False
		Me.txtSign2.Location = New System.Drawing.Point(162, 126)
		Me.txtSign2.Name = "txtSign2"
		Me.txtSign2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSign2.Properties.Appearance.Options.UseFont = True
		Me.txtSign2.Properties.Appearance.Options.UseTextOptions = True
		Me.txtSign2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.txtSign2.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
		Me.txtSign2.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
		Me.txtSign2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
		Me.txtSign2.Properties.AppearanceFocused.Options.UseBackColor = True
		Me.txtSign2.Properties.ReadOnly = True
		Me.txtSign2.Size = New System.Drawing.Size(146, 65)
		Me.txtSign2.TabIndex = 16
		'
		'txtSign3
		'
		Me.txtSign3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtSign3.EditValue = ""
		Me.txtSign3.EnterMoveNextControl = True
		Me.txtSign3.IsCanEdit = False
		Me.txtSign3.Location = New System.Drawing.Point(315, 126)
		Me.txtSign3.Name = "txtSign3"
		Me.txtSign3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSign3.Properties.Appearance.Options.UseFont = True
		Me.txtSign3.Properties.Appearance.Options.UseTextOptions = True
		Me.txtSign3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.txtSign3.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
		Me.txtSign3.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
		Me.txtSign3.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
		Me.txtSign3.Properties.AppearanceFocused.Options.UseBackColor = True
		Me.txtSign3.Properties.ReadOnly = True
		Me.txtSign3.Size = New System.Drawing.Size(146, 65)
		Me.txtSign3.TabIndex = 17
		'
		'txtSign4
		'
		Me.txtSign4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtSign4.EditValue = ""
		Me.txtSign4.EnterMoveNextControl = True
		Me.txtSign4.IsCanEdit = False
		Me.txtSign4.Location = New System.Drawing.Point(468, 126)
		Me.txtSign4.Name = "txtSign4"
		Me.txtSign4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSign4.Properties.Appearance.Options.UseFont = True
		Me.txtSign4.Properties.Appearance.Options.UseTextOptions = True
		Me.txtSign4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.txtSign4.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
		Me.txtSign4.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
		Me.txtSign4.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
		Me.txtSign4.Properties.AppearanceFocused.Options.UseBackColor = True
		Me.txtSign4.Properties.ReadOnly = True
		Me.txtSign4.Size = New System.Drawing.Size(146, 65)
		Me.txtSign4.TabIndex = 18
		'
		'txtSign5
		'
		Me.txtSign5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtSign5.EditValue = ""
		Me.txtSign5.EnterMoveNextControl = True
		Me.txtSign5.IsCanEdit = False
		Me.txtSign5.Location = New System.Drawing.Point(621, 126)
		Me.txtSign5.Name = "txtSign5"
		Me.txtSign5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSign5.Properties.Appearance.Options.UseFont = True
		Me.txtSign5.Properties.Appearance.Options.UseTextOptions = True
		Me.txtSign5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
		Me.txtSign5.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
		Me.txtSign5.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
		Me.txtSign5.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
		Me.txtSign5.Properties.AppearanceFocused.Options.UseBackColor = True
		Me.txtSign5.Properties.ReadOnly = True
		Me.txtSign5.Size = New System.Drawing.Size(148, 65)
		Me.txtSign5.TabIndex = 19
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
		Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 244)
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
		Me.JS_ActionBar1.SaveVisible = False
		Me.JS_ActionBar1.Size = New System.Drawing.Size(778, 38)
		Me.JS_ActionBar1.TabIndex = 1
		Me.JS_ActionBar1.UndoEnable = True
		Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
		Me.JS_ActionBar1.UndoText = "Khôi phục"
		Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
		Me.JS_ActionBar1.UndoVisible = False
		'
		'JS_PanelControl1
		'
		Me.JS_PanelControl1.Controls.Add(Me.txtEntryID)
		Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
		Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
		Me.JS_PanelControl1.IsCanEdit = False
		Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
		Me.JS_PanelControl1.Name = "JS_PanelControl1"
		Me.JS_PanelControl1.Size = New System.Drawing.Size(778, 40)
		Me.JS_PanelControl1.TabIndex = 2
		Me.JS_PanelControl1.Value = CType(0, Byte)
		'
		'txtEntryID
		'
		Me.txtEntryID.EditValue = ""
		Me.txtEntryID.Enabled = False
		Me.txtEntryID.EnterMoveNextControl = True
		Me.txtEntryID.IsASCII = False
		Me.txtEntryID.IsCanEdit = False
		Me.txtEntryID.Location = New System.Drawing.Point(78, 10)
		Me.txtEntryID.Name = "txtEntryID"
		Me.txtEntryID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntryID.Properties.Appearance.Options.UseFont = True
		Me.txtEntryID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
		Me.txtEntryID.Properties.AppearanceFocused.Options.UseBackColor = True
		Me.txtEntryID.Size = New System.Drawing.Size(200, 20)
		Me.txtEntryID.TabIndex = 1
		'
		'JS_Label1
		'
		Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.JS_Label1.Appearance.Options.UseFont = True
		Me.JS_Label1.Location = New System.Drawing.Point(14, 13)
		Me.JS_Label1.Name = "JS_Label1"
		Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
		Me.JS_Label1.TabIndex = 0
		Me.JS_Label1.Text = "Chứng từ:"
		'
		'FR_frmFastReportSigned
		'
		Me.Appearance.Options.UseFont = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(784, 285)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.Controls.Add(Me.JS_ActionBar1)
		Me.Controls.Add(Me.JS_PanelControl1)
		Me.Name = "FR_frmFastReportSigned"
		Me.Text = "Ký chứng từ"
		Me.TableLayoutPanel1.ResumeLayout(False)
		CType(Me.picSign2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picSign1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picSign3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picSign4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picSign5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSign1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSign2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSign3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSign4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSign5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.JS_PanelControl1.ResumeLayout(False)
		Me.JS_PanelControl1.PerformLayout()
		CType(Me.txtEntryID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSign2 As Libs.JS_Button
    Friend WithEvents btnSign4 As Libs.JS_Button
    Friend WithEvents btnSign5 As Libs.JS_Button
    Friend WithEvents btnSign3 As Libs.JS_Button
    Friend WithEvents btnSign1 As Libs.JS_Button
    Friend WithEvents picSign1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picSign2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picSign3 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picSign4 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picSign5 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents txtSign1 As Libs.JS_MemoText
    Friend WithEvents txtSign2 As Libs.JS_MemoText
    Friend WithEvents txtSign3 As Libs.JS_MemoText
    Friend WithEvents txtSign4 As Libs.JS_MemoText
    Friend WithEvents txtSign5 As Libs.JS_MemoText
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtEntryID As Libs.JS_TextBox
End Class
