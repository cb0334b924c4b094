<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FR_frmFastReportSign
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FR_frmFastReportSign))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSigner5 = New Welvotro.Libs.JS_MemoText()
        Me.txtSigner4 = New Welvotro.Libs.JS_MemoText()
        Me.txtSigner3 = New Welvotro.Libs.JS_MemoText()
        Me.txtSigner2 = New Welvotro.Libs.JS_MemoText()
        Me.txtTitle1 = New Welvotro.Libs.JS_TextBox()
        Me.txtTitle2 = New Welvotro.Libs.JS_TextBox()
        Me.txtTitle3 = New Welvotro.Libs.JS_TextBox()
        Me.txtTitle4 = New Welvotro.Libs.JS_TextBox()
        Me.txtTitle5 = New Welvotro.Libs.JS_TextBox()
        Me.txtSigner1 = New Welvotro.Libs.JS_MemoText()
        Me.btnSign5 = New Welvotro.Libs.JS_Button()
        Me.btnSign4 = New Welvotro.Libs.JS_Button()
        Me.btnSign3 = New Welvotro.Libs.JS_Button()
        Me.btnSign2 = New Welvotro.Libs.JS_Button()
        Me.btnSign1 = New Welvotro.Libs.JS_Button()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtCreatorID = New Welvotro.Libs.JS_TextBox()
        Me.cldCreatedDate = New Welvotro.Libs.JS_DateEdit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtSigner5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSigner4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSigner3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSigner2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSigner1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCreatorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldCreatedDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldCreatedDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.txtSigner5, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSigner4, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSigner3, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSigner2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle4, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle5, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSigner1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSign5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSign4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSign3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSign2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSign1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(778, 202)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'txtSigner5
        '
        Me.txtSigner5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSigner5.EditValue = ""
        Me.txtSigner5.EnterMoveNextControl = True
        Me.txtSigner5.IsCanEdit = True
        Me.txtSigner5.Location = New System.Drawing.Point(621, 91)
        Me.txtSigner5.Name = "txtSigner5"
        Me.txtSigner5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigner5.Properties.Appearance.Options.UseFont = True
        Me.txtSigner5.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtSigner5.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtSigner5.Size = New System.Drawing.Size(148, 102)
        Me.txtSigner5.TabIndex = 19
        Me.txtSigner5.ToolTip = resources.GetString("txtSigner5.ToolTip")
        '
        'txtSigner4
        '
        Me.txtSigner4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSigner4.EditValue = ""
        Me.txtSigner4.EnterMoveNextControl = True
        Me.txtSigner4.IsCanEdit = True
        Me.txtSigner4.Location = New System.Drawing.Point(468, 91)
        Me.txtSigner4.Name = "txtSigner4"
        Me.txtSigner4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigner4.Properties.Appearance.Options.UseFont = True
        Me.txtSigner4.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtSigner4.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtSigner4.Size = New System.Drawing.Size(146, 102)
        Me.txtSigner4.TabIndex = 18
        Me.txtSigner4.ToolTip = resources.GetString("txtSigner4.ToolTip")
        '
        'txtSigner3
        '
        Me.txtSigner3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSigner3.EditValue = ""
        Me.txtSigner3.EnterMoveNextControl = True
        Me.txtSigner3.IsCanEdit = True
        Me.txtSigner3.Location = New System.Drawing.Point(315, 91)
        Me.txtSigner3.Name = "txtSigner3"
        Me.txtSigner3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigner3.Properties.Appearance.Options.UseFont = True
        Me.txtSigner3.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtSigner3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtSigner3.Size = New System.Drawing.Size(146, 102)
        Me.txtSigner3.TabIndex = 17
        Me.txtSigner3.ToolTip = resources.GetString("txtSigner3.ToolTip")
        '
        'txtSigner2
        '
        Me.txtSigner2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSigner2.EditValue = ""
        Me.txtSigner2.EnterMoveNextControl = True
        Me.txtSigner2.IsCanEdit = True
        Me.txtSigner2.Location = New System.Drawing.Point(162, 91)
        Me.txtSigner2.Name = "txtSigner2"
        Me.txtSigner2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigner2.Properties.Appearance.Options.UseFont = True
        Me.txtSigner2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtSigner2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtSigner2.Size = New System.Drawing.Size(146, 102)
        Me.txtSigner2.TabIndex = 16
        Me.txtSigner2.ToolTip = resources.GetString("txtSigner2.ToolTip")
        '
        'txtTitle1
        '
        Me.txtTitle1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTitle1.EditValue = ""
        Me.txtTitle1.EnterMoveNextControl = True
        Me.txtTitle1.IsASCII = False
        Me.txtTitle1.IsCanEdit = True
        Me.txtTitle1.Location = New System.Drawing.Point(9, 50)
        Me.txtTitle1.Name = "txtTitle1"
        Me.txtTitle1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle1.Properties.Appearance.Options.UseFont = True
        Me.txtTitle1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTitle1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTitle1.Properties.AutoHeight = False
        Me.txtTitle1.Properties.MaxLength = 100
        Me.txtTitle1.Size = New System.Drawing.Size(146, 34)
        Me.txtTitle1.TabIndex = 0
        Me.txtTitle1.ToolTip = "Nhãn/chức danh người ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Xóa trống nếu muốn ẩn." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Dùng - nếu muốn chiếm vị trí"
        '
        'txtTitle2
        '
        Me.txtTitle2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTitle2.EditValue = ""
        Me.txtTitle2.EnterMoveNextControl = True
        Me.txtTitle2.IsASCII = False
        Me.txtTitle2.IsCanEdit = True
        Me.txtTitle2.Location = New System.Drawing.Point(162, 50)
        Me.txtTitle2.Name = "txtTitle2"
        Me.txtTitle2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle2.Properties.Appearance.Options.UseFont = True
        Me.txtTitle2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTitle2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTitle2.Properties.AutoHeight = False
        Me.txtTitle2.Properties.MaxLength = 100
        Me.txtTitle2.Size = New System.Drawing.Size(146, 34)
        Me.txtTitle2.TabIndex = 1
        Me.txtTitle2.ToolTip = "Nhãn/chức danh người ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Xóa trống nếu muốn ẩn." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Dùng - nếu muốn chiếm vị trí"
        '
        'txtTitle3
        '
        Me.txtTitle3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTitle3.EditValue = ""
        Me.txtTitle3.EnterMoveNextControl = True
        Me.txtTitle3.IsASCII = False
        Me.txtTitle3.IsCanEdit = True
        Me.txtTitle3.Location = New System.Drawing.Point(315, 50)
        Me.txtTitle3.Name = "txtTitle3"
        Me.txtTitle3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle3.Properties.Appearance.Options.UseFont = True
        Me.txtTitle3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTitle3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTitle3.Properties.AutoHeight = False
        Me.txtTitle3.Properties.MaxLength = 100
        Me.txtTitle3.Size = New System.Drawing.Size(146, 34)
        Me.txtTitle3.TabIndex = 2
        Me.txtTitle3.ToolTip = "Nhãn/chức danh người ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Xóa trống nếu muốn ẩn." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Dùng - nếu muốn chiếm vị trí"
        '
        'txtTitle4
        '
        Me.txtTitle4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTitle4.EditValue = ""
        Me.txtTitle4.EnterMoveNextControl = True
        Me.txtTitle4.IsASCII = False
        Me.txtTitle4.IsCanEdit = True
        Me.txtTitle4.Location = New System.Drawing.Point(468, 50)
        Me.txtTitle4.Name = "txtTitle4"
        Me.txtTitle4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle4.Properties.Appearance.Options.UseFont = True
        Me.txtTitle4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTitle4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTitle4.Properties.AutoHeight = False
        Me.txtTitle4.Properties.MaxLength = 100
        Me.txtTitle4.Size = New System.Drawing.Size(146, 34)
        Me.txtTitle4.TabIndex = 3
        Me.txtTitle4.ToolTip = "Nhãn/chức danh người ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Xóa trống nếu muốn ẩn." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Dùng - nếu muốn chiếm vị trí"
        '
        'txtTitle5
        '
        Me.txtTitle5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTitle5.EditValue = ""
        Me.txtTitle5.EnterMoveNextControl = True
        Me.txtTitle5.IsASCII = False
        Me.txtTitle5.IsCanEdit = True
        Me.txtTitle5.Location = New System.Drawing.Point(621, 50)
        Me.txtTitle5.Name = "txtTitle5"
        Me.txtTitle5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle5.Properties.Appearance.Options.UseFont = True
        Me.txtTitle5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTitle5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTitle5.Properties.AutoHeight = False
        Me.txtTitle5.Properties.MaxLength = 100
        Me.txtTitle5.Size = New System.Drawing.Size(148, 34)
        Me.txtTitle5.TabIndex = 4
        Me.txtTitle5.ToolTip = "Nhãn/chức danh người ký" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Xóa trống nếu muốn ẩn." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Dùng - nếu muốn chiếm vị trí"
        '
        'txtSigner1
        '
        Me.txtSigner1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSigner1.EditValue = ""
        Me.txtSigner1.EnterMoveNextControl = True
        Me.txtSigner1.IsCanEdit = True
        Me.txtSigner1.Location = New System.Drawing.Point(9, 91)
        Me.txtSigner1.Name = "txtSigner1"
        Me.txtSigner1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigner1.Properties.Appearance.Options.UseFont = True
        Me.txtSigner1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.txtSigner1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtSigner1.Size = New System.Drawing.Size(146, 102)
        Me.txtSigner1.TabIndex = 15
        Me.txtSigner1.ToolTip = resources.GetString("txtSigner1.ToolTip")
        '
        'btnSign5
        '
        Me.btnSign5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSign5.Appearance.Options.UseFont = True
        Me.btnSign5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSign5.IsCanEdit = True
        Me.btnSign5.Location = New System.Drawing.Point(621, 9)
        Me.btnSign5.MenuStrip = Nothing
        Me.btnSign5.Name = "btnSign5"
        Me.btnSign5.Size = New System.Drawing.Size(148, 34)
        Me.btnSign5.TabIndex = 20
        Me.btnSign5.Text = "Vị trí 5"
        '
        'btnSign4
        '
        Me.btnSign4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSign4.Appearance.Options.UseFont = True
        Me.btnSign4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSign4.IsCanEdit = True
        Me.btnSign4.Location = New System.Drawing.Point(468, 9)
        Me.btnSign4.MenuStrip = Nothing
        Me.btnSign4.Name = "btnSign4"
        Me.btnSign4.Size = New System.Drawing.Size(146, 34)
        Me.btnSign4.TabIndex = 21
        Me.btnSign4.Text = "Vị trí 4"
        '
        'btnSign3
        '
        Me.btnSign3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSign3.Appearance.Options.UseFont = True
        Me.btnSign3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSign3.IsCanEdit = True
        Me.btnSign3.Location = New System.Drawing.Point(315, 9)
        Me.btnSign3.MenuStrip = Nothing
        Me.btnSign3.Name = "btnSign3"
        Me.btnSign3.Size = New System.Drawing.Size(146, 34)
        Me.btnSign3.TabIndex = 22
        Me.btnSign3.Text = "Vị trí 3"
        '
        'btnSign2
        '
        Me.btnSign2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSign2.Appearance.Options.UseFont = True
        Me.btnSign2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSign2.IsCanEdit = True
        Me.btnSign2.Location = New System.Drawing.Point(162, 9)
        Me.btnSign2.MenuStrip = Nothing
        Me.btnSign2.Name = "btnSign2"
        Me.btnSign2.Size = New System.Drawing.Size(146, 34)
        Me.btnSign2.TabIndex = 23
        Me.btnSign2.Text = "Vị trí 2"
        '
        'btnSign1
        '
        Me.btnSign1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSign1.Appearance.Options.UseFont = True
        Me.btnSign1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSign1.IsCanEdit = True
        Me.btnSign1.Location = New System.Drawing.Point(9, 9)
        Me.btnSign1.MenuStrip = Nothing
        Me.btnSign1.Name = "btnSign1"
        Me.btnSign1.Size = New System.Drawing.Size(146, 34)
        Me.btnSign1.TabIndex = 24
        Me.btnSign1.Text = "Vị trí 1"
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 241)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(778, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_Label6
        '
        Me.JS_Label6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label6.Appearance.Options.UseFont = True
        Me.JS_Label6.Location = New System.Drawing.Point(12, 214)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(145, 14)
        Me.JS_Label6.TabIndex = 3
        Me.JS_Label6.Text = "Người chỉnh sửa gần nhất:"
        '
        'txtCreatorID
        '
        Me.txtCreatorID.EditValue = ""
        Me.txtCreatorID.Enabled = False
        Me.txtCreatorID.EnterMoveNextControl = True
        Me.txtCreatorID.IsASCII = False
        Me.txtCreatorID.IsCanEdit = False
        Me.txtCreatorID.Location = New System.Drawing.Point(165, 211)
        Me.txtCreatorID.Name = "txtCreatorID"
        Me.txtCreatorID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreatorID.Properties.Appearance.Options.UseFont = True
        Me.txtCreatorID.Size = New System.Drawing.Size(146, 20)
        Me.txtCreatorID.TabIndex = 4
        '
        'cldCreatedDate
        '
        Me.cldCreatedDate.EditValue = Nothing
        Me.cldCreatedDate.Enabled = False
        Me.cldCreatedDate.EnterMoveNextControl = True
        Me.cldCreatedDate.IsCanEdit = False
        Me.cldCreatedDate.Location = New System.Drawing.Point(318, 211)
        Me.cldCreatedDate.Name = "cldCreatedDate"
        Me.cldCreatedDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldCreatedDate.Properties.Appearance.Options.UseFont = True
        Me.cldCreatedDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCreatedDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldCreatedDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm tt"
        Me.cldCreatedDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldCreatedDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldCreatedDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldCreatedDate.Size = New System.Drawing.Size(150, 20)
        Me.cldCreatedDate.TabIndex = 5
        '
        'FR_frmFastReportSign
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 282)
        Me.Controls.Add(Me.cldCreatedDate)
        Me.Controls.Add(Me.txtCreatorID)
        Me.Controls.Add(Me.JS_Label6)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "FR_frmFastReportSign"
        Me.Text = "Người Ký chứng từ"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.txtSigner5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSigner4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSigner3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSigner2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSigner1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCreatorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldCreatedDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldCreatedDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTitle1 As Libs.JS_TextBox
    Friend WithEvents txtTitle2 As Libs.JS_TextBox
    Friend WithEvents txtTitle3 As Libs.JS_TextBox
    Friend WithEvents txtTitle4 As Libs.JS_TextBox
    Friend WithEvents txtTitle5 As Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Libs.JS_Label
    Friend WithEvents txtCreatorID As Libs.JS_TextBox
    Friend WithEvents cldCreatedDate As Libs.JS_DateEdit
    Friend WithEvents txtSigner1 As Libs.JS_MemoText
    Friend WithEvents txtSigner5 As Libs.JS_MemoText
    Friend WithEvents txtSigner4 As Libs.JS_MemoText
    Friend WithEvents txtSigner3 As Libs.JS_MemoText
    Friend WithEvents txtSigner2 As Libs.JS_MemoText
    Friend WithEvents btnSign5 As Libs.JS_Button
    Friend WithEvents btnSign4 As Libs.JS_Button
    Friend WithEvents btnSign3 As Libs.JS_Button
    Friend WithEvents btnSign2 As Libs.JS_Button
    Friend WithEvents btnSign1 As Libs.JS_Button
End Class
