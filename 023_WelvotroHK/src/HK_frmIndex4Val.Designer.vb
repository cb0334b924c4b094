Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_frmIndex4Val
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HK_frmIndex4Val))
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnGet = New Welvotro.Libs.JS_Button()
        Me.nudValueX = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtIndex4ID = New Welvotro.Libs.JS_TextBox()
        Me.txtIndex4Name = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.txtValueName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtValueName1 = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtValueID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudValueX.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(221, 227)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(374, 189)
        Me.dgcList.TabIndex = 2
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 152)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = True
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
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnGet)
        Me.JS_PanelControl1.Controls.Add(Me.nudValueX)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtIndex4ID)
        Me.JS_PanelControl1.Controls.Add(Me.txtIndex4Name)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.txtValueName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtValueName1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtValueID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(774, 122)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnGet
        '
        Me.btnGet.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGet.Appearance.Options.UseFont = True
        Me.btnGet.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnGet.ImageOptions.Image = My.Resources.Resources.download_16x16
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(523, 15)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(55, 20)
        Me.btnGet.TabIndex = 12
        Me.btnGet.TabStop = False
        Me.btnGet.Text = "Chọn"
        '
        'nudValueX
        '
        Me.nudValueX.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudValueX.EnterMoveNextControl = True
        Me.nudValueX.FormatString = "N2"
        Me.nudValueX.IsCanEdit = True
        Me.nudValueX.Location = New System.Drawing.Point(287, 41)
        Me.nudValueX.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudValueX.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudValueX.Name = "nudValueX"
        Me.nudValueX.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudValueX.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudValueX.Properties.Appearance.Options.UseFont = True
        Me.nudValueX.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.nudValueX.Properties.DisplayFormat.FormatString = "N2"
        Me.nudValueX.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudValueX.Properties.EditFormat.FormatString = "N2"
        Me.nudValueX.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudValueX.Properties.ShowCloseButton = True
        Me.nudValueX.Size = New System.Drawing.Size(100, 20)
        Me.nudValueX.TabIndex = 7
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(245, 44)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(35, 14)
        Me.JS_Label2.TabIndex = 6
        Me.JS_Label2.Text = "Giá trị:"
        '
        'txtIndex4ID
        '
        Me.txtIndex4ID.EditValue = ""
        Me.txtIndex4ID.Enabled = False
        Me.txtIndex4ID.EnterMoveNextControl = True
        Me.txtIndex4ID.IsASCII = False
        Me.txtIndex4ID.IsCanEdit = False
        Me.txtIndex4ID.Location = New System.Drawing.Point(116, 15)
        Me.txtIndex4ID.Name = "txtIndex4ID"
        Me.txtIndex4ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIndex4ID.Properties.MaxLength = 5
        Me.txtIndex4ID.Size = New System.Drawing.Size(100, 20)
        Me.txtIndex4ID.TabIndex = 1
        '
        'txtIndex4Name
        '
        Me.txtIndex4Name.EditValue = ""
        Me.txtIndex4Name.Enabled = False
        Me.txtIndex4Name.EnterMoveNextControl = True
        Me.txtIndex4Name.IsASCII = False
        Me.txtIndex4Name.IsCanEdit = False
        Me.txtIndex4Name.Location = New System.Drawing.Point(222, 15)
        Me.txtIndex4Name.Name = "txtIndex4Name"
        Me.txtIndex4Name.Properties.MaxLength = 100
        Me.txtIndex4Name.Size = New System.Drawing.Size(294, 20)
        Me.txtIndex4Name.TabIndex = 2
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(95, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Chỉ tiêu đánh giá:"
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(219, 41)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 5
        Me.btnID.TabStop = False
        '
        'txtValueName2
        '
        Me.txtValueName2.EditValue = ""
        Me.txtValueName2.EnterMoveNextControl = True
        Me.txtValueName2.IsASCII = False
        Me.txtValueName2.IsCanEdit = True
        Me.txtValueName2.Location = New System.Drawing.Point(116, 87)
        Me.txtValueName2.Name = "txtValueName2"
        Me.txtValueName2.Properties.MaxLength = 100
        Me.txtValueName2.Size = New System.Drawing.Size(400, 20)
        Me.txtValueName2.TabIndex = 11
        '
        'txtValueName1
        '
        Me.txtValueName1.EditValue = ""
        Me.txtValueName1.EnterMoveNextControl = True
        Me.txtValueName1.IsASCII = False
        Me.txtValueName1.IsCanEdit = True
        Me.txtValueName1.Location = New System.Drawing.Point(116, 64)
        Me.txtValueName1.Name = "txtValueName1"
        Me.txtValueName1.Properties.MaxLength = 100
        Me.txtValueName1.Size = New System.Drawing.Size(400, 20)
        Me.txtValueName1.TabIndex = 10
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(467, 40)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 22)
        Me.chkIsLocked.TabIndex = 8
        Me.chkIsLocked.Value = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 67)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "Tên giá trị đ.giá:"
        '
        'txtValueID
        '
        Me.txtValueID.EditValue = ""
        Me.txtValueID.EnterMoveNextControl = True
        Me.txtValueID.IsASCII = True
        Me.txtValueID.IsCanEdit = True
        Me.txtValueID.Location = New System.Drawing.Point(116, 41)
        Me.txtValueID.Name = "txtValueID"
        Me.txtValueID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtValueID.Properties.MaxLength = 10
        Me.txtValueID.Size = New System.Drawing.Size(100, 20)
        Me.txtValueID.TabIndex = 4
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 44)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(83, 14)
        Me.lbProjectID.TabIndex = 3
        Me.lbProjectID.Text = "Mã giá trị đ.giá:"
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.JS_GroupControl1.Controls.Add(Me.dgcList)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(778, 455)
        Me.JS_GroupControl1.TabIndex = 1
        Me.JS_GroupControl1.Text = "GIÁ TRỊ TÙY CHỌN ĐÁNH GIÁ"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'HK_frmIndex4Val
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HK_frmIndex4Val"
        Me.Text = "Danh sách giá trị đánh giá"
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudValueX.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtValueName1 As Libs.JS_TextBox
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtValueID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtValueName2 As Libs.JS_TextBox
    Friend WithEvents btnID As Libs.JS_Button
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtIndex4Name As Libs.JS_TextBox
    Friend WithEvents txtIndex4ID As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents nudValueX As Libs.JS_CalcEdit
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents btnGet As Libs.JS_Button
End Class
