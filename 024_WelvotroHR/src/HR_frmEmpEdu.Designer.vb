<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmEmpEdu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmEmpEdu))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtGrade = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.txtSchool = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.txtSkill = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtDuration = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtDegree = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtEmpName = New Welvotro.Libs.JS_TextBox()
        Me.txtEmpID = New Welvotro.Libs.JS_TextBox()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtGrade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSchool.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSkill.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDegree.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.dgcList)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(718, 555)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "HỌC VẤN"
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 195)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(714, 358)
        Me.dgcList.TabIndex = 2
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
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 157)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(714, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtGrade)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.txtSchool)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.txtSkill)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtDuration)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtDegree)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpName)
        Me.JS_PanelControl1.Controls.Add(Me.txtEmpID)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(714, 133)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtGrade
        '
        Me.txtGrade.EditValue = ""
        Me.txtGrade.Enabled = False
        Me.txtGrade.EnterMoveNextControl = True
        Me.txtGrade.IsASCII = False
        Me.txtGrade.IsCanEdit = True
        Me.txtGrade.Location = New System.Drawing.Point(355, 102)
        Me.txtGrade.Name = "txtGrade"
        Me.txtGrade.Properties.MaxLength = 250
        Me.txtGrade.Size = New System.Drawing.Size(153, 20)
        Me.txtGrade.TabIndex = 12
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(303, 105)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl8.TabIndex = 11
        Me.LabelControl8.Text = "Xếp loại:"
        '
        'txtSchool
        '
        Me.txtSchool.EditValue = ""
        Me.txtSchool.Enabled = False
        Me.txtSchool.EnterMoveNextControl = True
        Me.txtSchool.IsASCII = False
        Me.txtSchool.IsCanEdit = True
        Me.txtSchool.Location = New System.Drawing.Point(147, 33)
        Me.txtSchool.Name = "txtSchool"
        Me.txtSchool.Properties.MaxLength = 250
        Me.txtSchool.Size = New System.Drawing.Size(361, 20)
        Me.txtSchool.TabIndex = 4
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(126, 14)
        Me.LabelControl7.TabIndex = 3
        Me.LabelControl7.Text = "Trường/Cơ sở đào tạo:"
        '
        'txtSkill
        '
        Me.txtSkill.EditValue = ""
        Me.txtSkill.Enabled = False
        Me.txtSkill.EnterMoveNextControl = True
        Me.txtSkill.IsASCII = False
        Me.txtSkill.IsCanEdit = True
        Me.txtSkill.Location = New System.Drawing.Point(147, 79)
        Me.txtSkill.Name = "txtSkill"
        Me.txtSkill.Properties.MaxLength = 250
        Me.txtSkill.Size = New System.Drawing.Size(361, 20)
        Me.txtSkill.TabIndex = 8
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(15, 82)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(132, 14)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Chuyên ngành/Kỹ năng:"
        '
        'txtDuration
        '
        Me.txtDuration.EditValue = ""
        Me.txtDuration.Enabled = False
        Me.txtDuration.EnterMoveNextControl = True
        Me.txtDuration.IsASCII = False
        Me.txtDuration.IsCanEdit = True
        Me.txtDuration.Location = New System.Drawing.Point(147, 56)
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.Properties.MaxLength = 250
        Me.txtDuration.Size = New System.Drawing.Size(361, 20)
        Me.txtDuration.TabIndex = 6
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Thời gian đào tạo:"
        '
        'txtDegree
        '
        Me.txtDegree.EditValue = ""
        Me.txtDegree.Enabled = False
        Me.txtDegree.EnterMoveNextControl = True
        Me.txtDegree.IsASCII = False
        Me.txtDegree.IsCanEdit = True
        Me.txtDegree.Location = New System.Drawing.Point(147, 102)
        Me.txtDegree.Name = "txtDegree"
        Me.txtDegree.Properties.MaxLength = 250
        Me.txtDegree.Size = New System.Drawing.Size(150, 20)
        Me.txtDegree.TabIndex = 10
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(116, 14)
        Me.LabelControl6.TabIndex = 9
        Me.LabelControl6.Text = "Bằng cấp, chứng chỉ:"
        '
        'txtEmpName
        '
        Me.txtEmpName.EditValue = ""
        Me.txtEmpName.Enabled = False
        Me.txtEmpName.EnterMoveNextControl = True
        Me.txtEmpName.IsASCII = False
        Me.txtEmpName.IsCanEdit = False
        Me.txtEmpName.Location = New System.Drawing.Point(238, 10)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(270, 20)
        Me.txtEmpName.TabIndex = 2
        '
        'txtEmpID
        '
        Me.txtEmpID.EditValue = ""
        Me.txtEmpID.Enabled = False
        Me.txtEmpID.EnterMoveNextControl = True
        Me.txtEmpID.IsASCII = False
        Me.txtEmpID.IsCanEdit = False
        Me.txtEmpID.Location = New System.Drawing.Point(82, 10)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmpID.Properties.MaxLength = 20
        Me.txtEmpID.Size = New System.Drawing.Size(150, 20)
        Me.txtEmpID.TabIndex = 1
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 13)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(58, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Nhân viên:"
        '
        'HR_frmEmpEdu
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 561)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "HR_frmEmpEdu"
        Me.Text = "Học vấn"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtGrade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSchool.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSkill.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDegree.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtEmpID As Libs.JS_TextBox
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents txtEmpName As Libs.JS_TextBox
    Friend WithEvents txtDegree As Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents txtSkill As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents txtDuration As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtSchool As Libs.JS_TextBox
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents txtGrade As Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Libs.JS_Label
End Class
