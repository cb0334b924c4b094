<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HR_frmAllowanceValue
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_frmAllowanceValue))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtValueID = New Welvotro.Libs.JS_TextBox()
        Me.txtValueName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtAllowanceName = New Welvotro.Libs.JS_TextBox()
        Me.txtAllowanceID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtValueID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAllowanceName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAllowanceID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtValueID)
        Me.JS_PanelControl1.Controls.Add(Me.txtValueName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtAllowanceName)
        Me.JS_PanelControl1.Controls.Add(Me.txtAllowanceID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(543, 75)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtValueID
        '
        Me.txtValueID.EditValue = ""
        Me.txtValueID.Enabled = False
        Me.txtValueID.EnterMoveNextControl = True
        Me.txtValueID.IsASCII = True
        Me.txtValueID.IsCanEdit = False
        Me.txtValueID.Location = New System.Drawing.Point(98, 38)
        Me.txtValueID.Name = "txtValueID"
        Me.txtValueID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtValueID.Properties.MaxLength = 10
        Me.txtValueID.Size = New System.Drawing.Size(70, 20)
        Me.txtValueID.TabIndex = 4
        '
        'txtValueName
        '
        Me.txtValueName.EditValue = ""
        Me.txtValueName.Enabled = False
        Me.txtValueName.EnterMoveNextControl = True
        Me.txtValueName.IsASCII = False
        Me.txtValueName.IsCanEdit = False
        Me.txtValueName.Location = New System.Drawing.Point(174, 38)
        Me.txtValueName.Name = "txtValueName"
        Me.txtValueName.Properties.MaxLength = 100
        Me.txtValueName.Size = New System.Drawing.Size(225, 20)
        Me.txtValueName.TabIndex = 5
        Me.txtValueName.ToolTip = "0-Lương TG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-Lương BH" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2-Lương TG+ĐG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3-Lương SP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(17, 41)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label5.TabIndex = 3
        Me.JS_Label5.Text = "Giá trị tính PC:"
        '
        'txtAllowanceName
        '
        Me.txtAllowanceName.EditValue = ""
        Me.txtAllowanceName.Enabled = False
        Me.txtAllowanceName.EnterMoveNextControl = True
        Me.txtAllowanceName.IsASCII = False
        Me.txtAllowanceName.IsCanEdit = False
        Me.txtAllowanceName.Location = New System.Drawing.Point(174, 15)
        Me.txtAllowanceName.Name = "txtAllowanceName"
        Me.txtAllowanceName.Properties.MaxLength = 100
        Me.txtAllowanceName.Size = New System.Drawing.Size(225, 20)
        Me.txtAllowanceName.TabIndex = 2
        '
        'txtAllowanceID
        '
        Me.txtAllowanceID.EditValue = ""
        Me.txtAllowanceID.Enabled = False
        Me.txtAllowanceID.EnterMoveNextControl = True
        Me.txtAllowanceID.IsASCII = True
        Me.txtAllowanceID.IsCanEdit = False
        Me.txtAllowanceID.Location = New System.Drawing.Point(98, 15)
        Me.txtAllowanceID.Name = "txtAllowanceID"
        Me.txtAllowanceID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtAllowanceID.Properties.MaxLength = 10
        Me.txtAllowanceID.Size = New System.Drawing.Size(70, 20)
        Me.txtAllowanceID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(17, 18)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(67, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã phụ cấp:"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 78)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(543, 442)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = ""
        Me.dgvList.IsCopyRight = False
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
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
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(543, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'HR_frmAllowanceValue
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 561)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsShowed = False
        Me.Name = "HR_frmAllowanceValue"
        Me.Text = "Giá trị tính phụ cấp"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtValueID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAllowanceName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAllowanceID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtAllowanceName As Libs.JS_TextBox
    Friend WithEvents txtAllowanceID As Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Libs.JS_Label
    Friend WithEvents txtValueName As Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents txtValueID As Libs.JS_TextBox
End Class
