<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemListUM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemListUM))
        Me.grb = New Welvotro.Libs.JS_GroupControl()
        Me.cmbUMID = New Welvotro.Libs.JS_Combo()
        Me.nudFactor = New Welvotro.Libs.JS_CalcEdit()
        Me.lblFactor = New Welvotro.Libs.JS_Label()
        Me.lblUM2 = New Welvotro.Libs.JS_Label()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.lblUM1 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.grb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb.SuspendLayout()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grb
        '
        Me.grb.Controls.Add(Me.cmbUMID)
        Me.grb.Controls.Add(Me.nudFactor)
        Me.grb.Controls.Add(Me.lblFactor)
        Me.grb.Controls.Add(Me.lblUM2)
        Me.grb.Controls.Add(Me.txtUMID1)
        Me.grb.Controls.Add(Me.lblUM1)
        Me.grb.Dock = System.Windows.Forms.DockStyle.Top
        Me.grb.IsCanEdit = False
        Me.grb.Location = New System.Drawing.Point(10, 10)
        Me.grb.Name = "grb"
        Me.grb.Size = New System.Drawing.Size(267, 113)
        Me.grb.TabIndex = 0
        Me.grb.Text = "Mặt hàng:"
        Me.grb.Text1 = Nothing
        Me.grb.Text2 = Nothing
        Me.grb.Value = CType(0, Byte)
        '
        'cmbUMID
        '
        Me.cmbUMID.ComboID = ""
        Me.cmbUMID.DataSource = Nothing
        Me.cmbUMID.EditValue = ""
        Me.cmbUMID.EnterMoveNextControl = True
        Me.cmbUMID.IsCanEdit = False
        Me.cmbUMID.IsMenuHide = False
        Me.cmbUMID.Location = New System.Drawing.Point(132, 56)
        Me.cmbUMID.MenuID = ""
        Me.cmbUMID.Name = "cmbUMID"
        Me.cmbUMID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbUMID.Size = New System.Drawing.Size(120, 20)
        Me.cmbUMID.TabIndex = 3
        '
        'nudFactor
        '
        Me.nudFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFactor.EnterMoveNextControl = True
        Me.nudFactor.FormatString = "N6"
        Me.nudFactor.IsCanEdit = False
        Me.nudFactor.Location = New System.Drawing.Point(132, 82)
        Me.nudFactor.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFactor.Name = "nudFactor"
        Me.nudFactor.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFactor.Properties.DisplayFormat.FormatString = "N6"
        Me.nudFactor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.EditFormat.FormatString = "N6"
        Me.nudFactor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFactor.Properties.ShowCloseButton = True
        Me.nudFactor.Size = New System.Drawing.Size(120, 20)
        Me.nudFactor.TabIndex = 5
        '
        'lblFactor
        '
        Me.lblFactor.Location = New System.Drawing.Point(17, 85)
        Me.lblFactor.Name = "lblFactor"
        Me.lblFactor.Size = New System.Drawing.Size(103, 14)
        Me.lblFactor.TabIndex = 4
        Me.lblFactor.Text = "Quy đổi (1-> mới):"
        Me.lblFactor.Text1 = Nothing
        Me.lblFactor.Text2 = Nothing
        '
        'lblUM2
        '
        Me.lblUM2.Location = New System.Drawing.Point(17, 59)
        Me.lblUM2.Name = "lblUM2"
        Me.lblUM2.Size = New System.Drawing.Size(97, 14)
        Me.lblUM2.TabIndex = 2
        Me.lblUM2.Text = "Đơn vị tính 2 mới:"
        Me.lblUM2.Text1 = Nothing
        Me.lblUM2.Text2 = Nothing
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = False
        Me.txtUMID1.Location = New System.Drawing.Point(132, 30)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Size = New System.Drawing.Size(120, 20)
        Me.txtUMID1.TabIndex = 1
        '
        'lblUM1
        '
        Me.lblUM1.Location = New System.Drawing.Point(17, 33)
        Me.lblUM1.Name = "lblUM1"
        Me.lblUM1.Size = New System.Drawing.Size(74, 14)
        Me.lblUM1.TabIndex = 0
        Me.lblUM1.Text = "Đơn vị tính 1:"
        Me.lblUM1.Text1 = Nothing
        Me.lblUM1.Text2 = Nothing
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DataSource = Nothing
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(10, 132)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.Position = -1
        Me.JS_ActionBar1.PositionOld = 0
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(267, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'CL_frmItemListUM
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(287, 180)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.grb)
        Me.IsShowed = False
        Me.Name = "CL_frmItemListUM"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "Sửa Đơn vị tính"
        CType(Me.grb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb.ResumeLayout(False)
        Me.grb.PerformLayout()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grb As Welvotro.Libs.JS_GroupControl
    Friend WithEvents lblUM2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMID1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lblUM1 As Welvotro.Libs.JS_Label
    Friend WithEvents nudFactor As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents lblFactor As Welvotro.Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents cmbUMID As Welvotro.Libs.JS_Combo
End Class
