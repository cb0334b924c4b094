<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HK_frmIndex4Scr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HK_frmIndex4Scr))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.txtUMName = New Welvotro.Libs.JS_TextBox()
        Me.txtIndex4Name1 = New Welvotro.Libs.JS_TextBox()
        Me.txtIndex4ID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbClassID = New Welvotro.Libs.JS_Combo()
        Me.txtClassName = New Welvotro.Libs.JS_TextBox()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtUMName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4Name1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndex4ID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbClassID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClassName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtClassName)
        Me.JS_PanelControl1.Controls.Add(Me.cmbClassID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnExcel)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMName)
        Me.JS_PanelControl1.Controls.Add(Me.txtIndex4Name1)
        Me.JS_PanelControl1.Controls.Add(Me.txtIndex4ID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(578, 78)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnExcel
        '
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = Global.Welvotro.HK.My.Resources.Resources.Excel
        Me.btnExcel.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(534, 15)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(20, 20)
        Me.btnExcel.TabIndex = 4
        Me.btnExcel.TabStop = False
        '
        'txtUMName
        '
        Me.txtUMName.EditValue = ""
        Me.txtUMName.Enabled = False
        Me.txtUMName.EnterMoveNextControl = True
        Me.txtUMName.IsASCII = False
        Me.txtUMName.IsCanEdit = False
        Me.txtUMName.Location = New System.Drawing.Point(468, 15)
        Me.txtUMName.Name = "txtUMName"
        Me.txtUMName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUMName.Properties.MaxLength = 10
        Me.txtUMName.Size = New System.Drawing.Size(60, 20)
        Me.txtUMName.TabIndex = 3
        '
        'txtIndex4Name1
        '
        Me.txtIndex4Name1.EditValue = ""
        Me.txtIndex4Name1.Enabled = False
        Me.txtIndex4Name1.EnterMoveNextControl = True
        Me.txtIndex4Name1.IsASCII = False
        Me.txtIndex4Name1.IsCanEdit = False
        Me.txtIndex4Name1.Location = New System.Drawing.Point(172, 15)
        Me.txtIndex4Name1.Name = "txtIndex4Name1"
        Me.txtIndex4Name1.Properties.MaxLength = 250
        Me.txtIndex4Name1.Size = New System.Drawing.Size(290, 20)
        Me.txtIndex4Name1.TabIndex = 2
        '
        'txtIndex4ID
        '
        Me.txtIndex4ID.EditValue = ""
        Me.txtIndex4ID.Enabled = False
        Me.txtIndex4ID.EnterMoveNextControl = True
        Me.txtIndex4ID.IsASCII = False
        Me.txtIndex4ID.IsCanEdit = False
        Me.txtIndex4ID.Location = New System.Drawing.Point(86, 15)
        Me.txtIndex4ID.Name = "txtIndex4ID"
        Me.txtIndex4ID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIndex4ID.Properties.MaxLength = 10
        Me.txtIndex4ID.Size = New System.Drawing.Size(80, 20)
        Me.txtIndex4ID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(17, 18)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(63, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Mã chỉ tiêu:"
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
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 410)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(578, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(60, 117)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(400, 200)
        Me.dgcDetail.TabIndex = 1
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = ""
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(17, 41)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(51, 14)
        Me.JS_Label1.TabIndex = 5
        Me.JS_Label1.Text = "Phân lớp:"
        '
        'cmbClassID
        '
        Me.cmbClassID.ComboID = ""
        Me.cmbClassID.DataSource = Nothing
        Me.cmbClassID.EnterMoveNextControl = True
        Me.cmbClassID.IsCanEdit = False
        Me.cmbClassID.IsMenuHide = False
        Me.cmbClassID.Location = New System.Drawing.Point(86, 38)
        Me.cmbClassID.MenuID = ""
        Me.cmbClassID.Name = "cmbClassID"
        Me.cmbClassID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbClassID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbClassID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbClassID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbClassID.Properties.Appearance.Options.UseFont = True
        Me.cmbClassID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbClassID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbClassID.Properties.DropDownRows = 10
        Me.cmbClassID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbClassID.Size = New System.Drawing.Size(80, 20)
        Me.cmbClassID.TabIndex = 6
        '
        'txtClassName
        '
        Me.txtClassName.EditValue = ""
        Me.txtClassName.Enabled = False
        Me.txtClassName.EnterMoveNextControl = True
        Me.txtClassName.IsASCII = False
        Me.txtClassName.IsCanEdit = False
        Me.txtClassName.Location = New System.Drawing.Point(172, 38)
        Me.txtClassName.Name = "txtClassName"
        Me.txtClassName.Properties.MaxLength = 250
        Me.txtClassName.Size = New System.Drawing.Size(290, 20)
        Me.txtClassName.TabIndex = 7
        '
        'HK_frmIndex4Scr
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 451)
        Me.Controls.Add(Me.dgcDetail)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "HK_frmIndex4Scr"
        Me.Text = "Bảng tính điểm"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtUMName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4Name1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndex4ID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbClassID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClassName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents txtIndex4Name1 As Libs.JS_TextBox
    Friend WithEvents txtIndex4ID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtUMName As Libs.JS_TextBox
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents txtClassName As Libs.JS_TextBox
    Friend WithEvents cmbClassID As Libs.JS_Combo
    Friend WithEvents JS_Label1 As Libs.JS_Label
End Class
