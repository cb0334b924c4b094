<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmAutoText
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmAutoText))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgvControl = New Welvotro.Libs.JS_GridControl()
        Me.dgvView = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.txtListName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtListID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtAutoText = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.txtRowID = New Welvotro.Libs.JS_TextBox()
        Me.btnSelected = New Welvotro.Libs.JS_Button()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtListName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtListID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAutoText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImage = CType(resources.GetObject("JS_GroupControl1.CaptionImage"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.dgvControl)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(717, 455)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "THUỘC TÍNH TẠO MÃ"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgvControl
        '
        Me.dgvControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControl.Location = New System.Drawing.Point(2, 140)
        Me.dgvControl.MainView = Me.dgvView
        Me.dgvControl.Name = "dgvControl"
        Me.dgvControl.Size = New System.Drawing.Size(713, 313)
        Me.dgvControl.TabIndex = 2
        Me.dgvControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvView})
        '
        'dgvView
        '
        Me.dgvView.ColumnCheck = CType(resources.GetObject("dgvView.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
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
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 102)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(713, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnSelected)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.txtListName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtListID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtAutoText)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Controls.Add(Me.txtRowID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(713, 72)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.Enabled = False
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = False
        Me.txtRemark.Location = New System.Drawing.Point(249, 15)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(280, 20)
        Me.txtRemark.TabIndex = 2
        '
        'txtListName
        '
        Me.txtListName.EditValue = ""
        Me.txtListName.EnterMoveNextControl = True
        Me.txtListName.IsASCII = False
        Me.txtListName.IsCanEdit = True
        Me.txtListName.Location = New System.Drawing.Point(338, 38)
        Me.txtListName.Name = "txtListName"
        Me.txtListName.Properties.MaxLength = 250
        Me.txtListName.Size = New System.Drawing.Size(191, 20)
        Me.txtListName.TabIndex = 7
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(249, 41)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Tên thuộc tính:"
        '
        'txtListID
        '
        Me.txtListID.EditValue = ""
        Me.txtListID.EnterMoveNextControl = True
        Me.txtListID.IsASCII = False
        Me.txtListID.IsCanEdit = True
        Me.txtListID.Location = New System.Drawing.Point(99, 38)
        Me.txtListID.Name = "txtListID"
        Me.txtListID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtListID.Properties.MaxLength = 20
        Me.txtListID.Size = New System.Drawing.Size(144, 20)
        Me.txtListID.TabIndex = 5
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 41)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Mã thuộc tính:"
        '
        'txtAutoText
        '
        Me.txtAutoText.EditValue = ""
        Me.txtAutoText.Enabled = False
        Me.txtAutoText.EnterMoveNextControl = True
        Me.txtAutoText.IsASCII = False
        Me.txtAutoText.IsCanEdit = False
        Me.txtAutoText.Location = New System.Drawing.Point(99, 15)
        Me.txtAutoText.Name = "txtAutoText"
        Me.txtAutoText.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAutoText.Properties.MaxLength = 20
        Me.txtAutoText.Size = New System.Drawing.Size(144, 20)
        Me.txtAutoText.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 18)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(78, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Mã danh sách:"
        '
        'txtRowID
        '
        Me.txtRowID.EditValue = ""
        Me.txtRowID.EnterMoveNextControl = True
        Me.txtRowID.IsASCII = False
        Me.txtRowID.IsCanEdit = True
        Me.txtRowID.Location = New System.Drawing.Point(671, 15)
        Me.txtRowID.Name = "txtRowID"
        Me.txtRowID.Properties.MaxLength = 15
        Me.txtRowID.Properties.ReadOnly = True
        Me.txtRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtRowID.TabIndex = 3
        '
        'btnSelected
        '
        Me.btnSelected.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnSelected.Image = CType(resources.GetObject("btnSelected.Image"), System.Drawing.Image)
        Me.btnSelected.IsCanEdit = False
        Me.btnSelected.Location = New System.Drawing.Point(536, 15)
        Me.btnSelected.MenuStrip = Nothing
        Me.btnSelected.Name = "btnSelected"
        Me.btnSelected.Size = New System.Drawing.Size(42, 42)
        Me.btnSelected.TabIndex = 8
        Me.btnSelected.Text = "Chọn"
        '
        'CL_frmAutoText
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 461)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.IsShowed = False
        Me.Name = "CL_frmAutoText"
        Me.Text = "Danh sách thuộc tính tạo mã"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtListName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtListID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAutoText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgvControl As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvView As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtListName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtListID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtAutoText As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtRemark As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnSelected As Welvotro.Libs.JS_Button
End Class
