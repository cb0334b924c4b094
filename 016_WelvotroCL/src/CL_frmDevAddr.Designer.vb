<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CL_frmDevAddr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmDevAddr))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.dgvControl = New Welvotro.Libs.JS_GridControl()
        Me.dgvView = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.txtTel = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtContact = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtFax = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtAddr = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        CType(Me.JS_GroupControl1, ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.dgvControl, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvView, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtName.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContact.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddr.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.dgvControl)
        Me.JS_GroupControl1.Controls.Add(Me.JS_ActionBar1)
        Me.JS_GroupControl1.Controls.Add(Me.JS_PanelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(717, 455)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "Địa chỉ giao hàng"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'dgvControl
        '
        Me.dgvControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControl.Location = New System.Drawing.Point(2, 156)
        Me.dgvControl.MainView = Me.dgvView
        Me.dgvControl.Name = "dgvControl"
        Me.dgvControl.Size = New System.Drawing.Size(713, 274)
        Me.dgvControl.TabIndex = 2
        Me.dgvControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvView})
        '
        'dgvView
        '
        Me.dgvView.CheckSelection = Nothing
        Me.dgvView.ColumnCheck = CType(resources.GetObject("dgvView.ColumnCheck"), Collections.ObjectModel.Collection(Of String))
        Me.dgvView.GridControl = Me.dgvControl
        Me.dgvView.GridID = Nothing
        Me.dgvView.IsCopyRight = False
        Me.dgvView.IsCustomSelection = False
        Me.dgvView.IsEnterFocus = False
        Me.dgvView.IsRowHeader = True
        Me.dgvView.MenuID = ""
        Me.dgvView.MouseMoving = False
        Me.dgvView.Name = "dgvView"
        Me.dgvView.SetFocusCol = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 118)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(713, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.btnOK)
        Me.JS_PanelControl1.Controls.Add(Me.txtTel)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtContact)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtFax)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtAddr)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMRowID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(713, 88)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtName
        '
        Me.txtName.EditValue = ""
        Me.txtName.EnterMoveNextControl = True
        Me.txtName.IsASCII = False
        Me.txtName.IsCanEdit = True
        Me.txtName.Location = New System.Drawing.Point(93, 10)
        Me.txtName.Name = "txtName"
        Me.txtName.Properties.MaxLength = 250
        Me.txtName.Size = New System.Drawing.Size(518, 20)
        Me.txtName.TabIndex = 4
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 13)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 3
        Me.LabelControl5.Text = "Tên nơi nhận:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'btnOK
        '
        Me.btnOK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Appearance.Options.UseFont = True
        Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOK.ImageOptions.Image = My.Resources.Resources.Apply_16x16
        Me.btnOK.IsCanEdit = False
        Me.btnOK.Location = New System.Drawing.Point(626, 10)
        Me.btnOK.MenuStrip = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(62, 20)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "Chọn"
        Me.btnOK.Text1 = Nothing
        Me.btnOK.Text2 = Nothing
        '
        'txtTel
        '
        Me.txtTel.EditValue = ""
        Me.txtTel.EnterMoveNextControl = True
        Me.txtTel.IsASCII = False
        Me.txtTel.IsCanEdit = True
        Me.txtTel.Location = New System.Drawing.Point(323, 56)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Properties.MaxLength = 50
        Me.txtTel.Size = New System.Drawing.Size(120, 20)
        Me.txtTel.TabIndex = 10
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(249, 59)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Điện thoại:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'txtContact
        '
        Me.txtContact.EditValue = ""
        Me.txtContact.Enabled = False
        Me.txtContact.EnterMoveNextControl = True
        Me.txtContact.IsASCII = False
        Me.txtContact.IsCanEdit = True
        Me.txtContact.Location = New System.Drawing.Point(93, 56)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Properties.MaxLength = 250
        Me.txtContact.Size = New System.Drawing.Size(150, 20)
        Me.txtContact.TabIndex = 8
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 60)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl3.TabIndex = 7
        Me.LabelControl3.Text = "Người liên hệ:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'txtFax
        '
        Me.txtFax.EditValue = ""
        Me.txtFax.EnterMoveNextControl = True
        Me.txtFax.IsASCII = False
        Me.txtFax.IsCanEdit = True
        Me.txtFax.Location = New System.Drawing.Point(491, 56)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Properties.MaxLength = 50
        Me.txtFax.Size = New System.Drawing.Size(120, 20)
        Me.txtFax.TabIndex = 12
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(463, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(22, 14)
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "Fax:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'txtAddr
        '
        Me.txtAddr.EditValue = ""
        Me.txtAddr.EnterMoveNextControl = True
        Me.txtAddr.IsASCII = False
        Me.txtAddr.IsCanEdit = True
        Me.txtAddr.Location = New System.Drawing.Point(93, 33)
        Me.txtAddr.Name = "txtAddr"
        Me.txtAddr.Properties.MaxLength = 250
        Me.txtAddr.Size = New System.Drawing.Size(518, 20)
        Me.txtAddr.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Địa chỉ:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = True
        Me.txtMRowID.Location = New System.Drawing.Point(631, 56)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 13
        '
        'CL_frmDevAddr
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 461)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "CL_frmDevAddr"
        Me.Text = "Địa chỉ giao hàng"
        CType(Me.JS_GroupControl1, ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        CType(Me.dgvControl, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvView, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtName.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContact.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddr.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents dgvControl As Libs.JS_GridControl
    Friend WithEvents dgvView As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtContact As Libs.JS_TextBox
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents txtFax As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents txtAddr As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtTel As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents btnOK As Libs.JS_Button
    Friend WithEvents txtName As Libs.JS_TextBox
    Friend WithEvents LabelControl5 As Libs.JS_Label
End Class
