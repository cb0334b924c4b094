<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmNormCopy2Color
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmNormCopy2Color))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtiAppName = New Welvotro.Libs.JS_TextBox()
        Me.cmbiApp = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.optCopy = New Welvotro.Libs.JS_RadioGroup()
        Me.AP_ColorList = New Welvotro.AP.AP_PrintListed()
        Me.txtSizeID = New Welvotro.Libs.JS_TextBox()
        Me.txtColorID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCopy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 184)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(448, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtiAppName)
        Me.JS_PanelControl1.Controls.Add(Me.cmbiApp)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.optCopy)
        Me.JS_PanelControl1.Controls.Add(Me.AP_ColorList)
        Me.JS_PanelControl1.Controls.Add(Me.txtSizeID)
        Me.JS_PanelControl1.Controls.Add(Me.txtColorID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(448, 167)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtiAppName
        '
        Me.txtiAppName.EditValue = ""
        Me.txtiAppName.Enabled = False
        Me.txtiAppName.EnterMoveNextControl = True
        Me.txtiAppName.IsASCII = False
        Me.txtiAppName.IsCanEdit = False
        Me.txtiAppName.Location = New System.Drawing.Point(323, 65)
        Me.txtiAppName.Name = "txtiAppName"
        Me.txtiAppName.Properties.MaxLength = 200
        Me.txtiAppName.Size = New System.Drawing.Size(110, 20)
        Me.txtiAppName.TabIndex = 8
        '
        'cmbiApp
        '
        Me.cmbiApp.ComboID = Nothing
        Me.cmbiApp.DataSource = Nothing
        Me.cmbiApp.EditValue = ""
        Me.cmbiApp.EnterMoveNextControl = True
        Me.cmbiApp.IsCanEdit = False
        Me.cmbiApp.IsMenuHide = False
        Me.cmbiApp.Location = New System.Drawing.Point(271, 65)
        Me.cmbiApp.MenuID = ""
        Me.cmbiApp.Name = "cmbiApp"
        Me.cmbiApp.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiApp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiApp.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiApp.Properties.NullText = ""
        Me.cmbiApp.Size = New System.Drawing.Size(50, 20)
        Me.cmbiApp.TabIndex = 7
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(12, 68)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(248, 14)
        Me.JS_Label3.TabIndex = 6
        Me.JS_Label3.Text = "Tình trạng xét duyệt cho mã được sao chép:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'optCopy
        '
        Me.optCopy.EditValue = CType(2, Byte)
        Me.optCopy.EnterMoveNextControl = True
        Me.optCopy.IsCanEdit = False
        Me.optCopy.Location = New System.Drawing.Point(271, 15)
        Me.optCopy.Name = "optCopy"
        Me.optCopy.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCopy.Properties.Appearance.Options.UseFont = True
        Me.optCopy.Properties.ColumnIndent = 0
        Me.optCopy.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.optCopy.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Byte), "Sao chép tất cả nhánh"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Byte), "Sao chép 1 nhánh")})
        Me.optCopy.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Column
        Me.optCopy.Size = New System.Drawing.Size(162, 45)
        Me.optCopy.TabIndex = 5
        '
        'AP_ColorList
        '
        Me.AP_ColorList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ColorList.Appearance.Options.UseFont = True
        Me.AP_ColorList.ButtonChecked = False
        Me.AP_ColorList.ButtonVisible = False
        Me.AP_ColorList.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_ColorList.IsAllowListed = True
        Me.AP_ColorList.Location = New System.Drawing.Point(13, 99)
        Me.AP_ColorList.Name = "AP_ColorList"
        Me.AP_ColorList.Size = New System.Drawing.Size(420, 56)
        Me.AP_ColorList.TabIndex = 9
        Me.AP_ColorList.Text1Name = "Chọn mã màu:"
        Me.AP_ColorList.Text1Title = "Sao chép cho Màu:"
        Me.AP_ColorList.Text2Name = Nothing
        Me.AP_ColorList.Text2Title = Nothing
        '
        'txtSizeID
        '
        Me.txtSizeID.EditValue = ""
        Me.txtSizeID.Enabled = False
        Me.txtSizeID.EnterMoveNextControl = True
        Me.txtSizeID.IsASCII = False
        Me.txtSizeID.IsCanEdit = False
        Me.txtSizeID.Location = New System.Drawing.Point(201, 40)
        Me.txtSizeID.Name = "txtSizeID"
        Me.txtSizeID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSizeID.Properties.Appearance.Options.UseFont = True
        Me.txtSizeID.Size = New System.Drawing.Size(64, 20)
        Me.txtSizeID.TabIndex = 4
        '
        'txtColorID
        '
        Me.txtColorID.EditValue = ""
        Me.txtColorID.Enabled = False
        Me.txtColorID.EnterMoveNextControl = True
        Me.txtColorID.IsASCII = False
        Me.txtColorID.IsCanEdit = False
        Me.txtColorID.Location = New System.Drawing.Point(75, 40)
        Me.txtColorID.Name = "txtColorID"
        Me.txtColorID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColorID.Properties.Appearance.Options.UseFont = True
        Me.txtColorID.Size = New System.Drawing.Size(120, 20)
        Me.txtColorID.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(12, 43)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(51, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Màu-Size:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.Enabled = False
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = False
        Me.txtItemID.IsCanEdit = False
        Me.txtItemID.Location = New System.Drawing.Point(75, 15)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemID.Properties.Appearance.Options.UseFont = True
        Me.txtItemID.Size = New System.Drawing.Size(190, 20)
        Me.txtItemID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(12, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(58, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Sản phẩm:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'MM_frmNormCopy3
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 225)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Name = "MM_frmNormCopy3"
        Me.Text = "Sao chép cho Màu"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtiAppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCopy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtSizeID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtColorID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents AP_ColorList As Welvotro.AP.AP_PrintListed
    Friend WithEvents optCopy As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiAppName As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbiApp As Welvotro.Libs.JS_Combo
End Class
