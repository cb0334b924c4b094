<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EV_frmLoginList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EV_frmLoginList))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtLoginID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtLoginName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtLoginPass1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtLoginPass2 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtLoginEmail = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtObjectID = New Welvotro.Libs.JS_TextBox()
        Me.chkIsMailSend = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtLoginID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLoginName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLoginPass1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLoginPass2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLoginEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMailSend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = True
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = True
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.SplitContainerControl1.CaptionImageOptions.Image = CType(resources.GetObject("SplitContainerControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.AfterText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_ActionBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 555)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "TÀI KHOẢN TRA CỨU HÓA ĐƠN"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 197)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(804, 326)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 159)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(804, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtLoginID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtLoginName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtLoginPass1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtLoginPass2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtLoginEmail)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectID)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsMailSend)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(804, 159)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Tài khoản:"
        '
        'txtLoginID
        '
        Me.txtLoginID.EditValue = ""
        Me.txtLoginID.EnterMoveNextControl = True
        Me.txtLoginID.IsASCII = True
        Me.txtLoginID.IsCanEdit = True
        Me.txtLoginID.Location = New System.Drawing.Point(116, 10)
        Me.txtLoginID.Name = "txtLoginID"
        Me.txtLoginID.Properties.MaxLength = 50
        Me.txtLoginID.Size = New System.Drawing.Size(200, 20)
        Me.txtLoginID.TabIndex = 1
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(16, 36)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Tên khách hàng:"
        '
        'txtLoginName
        '
        Me.txtLoginName.EditValue = ""
        Me.txtLoginName.EnterMoveNextControl = True
        Me.txtLoginName.IsASCII = False
        Me.txtLoginName.IsCanEdit = True
        Me.txtLoginName.Location = New System.Drawing.Point(116, 33)
        Me.txtLoginName.Name = "txtLoginName"
        Me.txtLoginName.Properties.MaxLength = 200
        Me.txtLoginName.Size = New System.Drawing.Size(200, 20)
        Me.txtLoginName.TabIndex = 3
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(16, 59)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Mật khẩu:"
        '
        'txtLoginPass1
        '
        Me.txtLoginPass1.EditValue = ""
        Me.txtLoginPass1.EnterMoveNextControl = True
        Me.txtLoginPass1.IsASCII = True
        Me.txtLoginPass1.IsCanEdit = True
        Me.txtLoginPass1.Location = New System.Drawing.Point(116, 56)
        Me.txtLoginPass1.Name = "txtLoginPass1"
        Me.txtLoginPass1.Properties.MaxLength = 50
        Me.txtLoginPass1.Properties.UseSystemPasswordChar = True
        Me.txtLoginPass1.Size = New System.Drawing.Size(200, 20)
        Me.txtLoginPass1.TabIndex = 5
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(346, 13)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label4.TabIndex = 6
        Me.JS_Label4.Text = "Xác nhận:"
        '
        'txtLoginPass2
        '
        Me.txtLoginPass2.EditValue = ""
        Me.txtLoginPass2.EnterMoveNextControl = True
        Me.txtLoginPass2.IsASCII = True
        Me.txtLoginPass2.IsCanEdit = True
        Me.txtLoginPass2.Location = New System.Drawing.Point(446, 10)
        Me.txtLoginPass2.Name = "txtLoginPass2"
        Me.txtLoginPass2.Properties.MaxLength = 50
        Me.txtLoginPass2.Properties.UseSystemPasswordChar = True
        Me.txtLoginPass2.Size = New System.Drawing.Size(200, 20)
        Me.txtLoginPass2.TabIndex = 7
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(346, 36)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label5.TabIndex = 8
        Me.JS_Label5.Text = "Email:"
        '
        'txtLoginEmail
        '
        Me.txtLoginEmail.EditValue = ""
        Me.txtLoginEmail.EnterMoveNextControl = True
        Me.txtLoginEmail.IsASCII = True
        Me.txtLoginEmail.IsCanEdit = True
        Me.txtLoginEmail.Location = New System.Drawing.Point(446, 33)
        Me.txtLoginEmail.Name = "txtLoginEmail"
        Me.txtLoginEmail.Properties.MaxLength = 200
        Me.txtLoginEmail.Size = New System.Drawing.Size(200, 20)
        Me.txtLoginEmail.TabIndex = 9
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(346, 59)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(90, 14)
        Me.JS_Label6.TabIndex = 10
        Me.JS_Label6.Text = "Mã đối tượng:"
        '
        'txtObjectID
        '
        Me.txtObjectID.EditValue = ""
        Me.txtObjectID.EnterMoveNextControl = True
        Me.txtObjectID.IsASCII = True
        Me.txtObjectID.IsCanEdit = True
        Me.txtObjectID.Location = New System.Drawing.Point(446, 56)
        Me.txtObjectID.Name = "txtObjectID"
        Me.txtObjectID.Properties.MaxLength = 20
        Me.txtObjectID.Size = New System.Drawing.Size(200, 20)
        Me.txtObjectID.TabIndex = 11
        '
        'chkIsMailSend
        '
        Me.chkIsMailSend.EnterMoveNextControl = True
        Me.chkIsMailSend.IsCanEdit = True
        Me.chkIsMailSend.Location = New System.Drawing.Point(114, 82)
        Me.chkIsMailSend.Name = "chkIsMailSend"
        Me.chkIsMailSend.Properties.AutoHeight = False
        Me.chkIsMailSend.Properties.AutoWidth = True
        Me.chkIsMailSend.Properties.Caption = "Gửi email khi phát hành"
        Me.chkIsMailSend.Size = New System.Drawing.Size(160, 20)
        Me.chkIsMailSend.TabIndex = 12
        Me.chkIsMailSend.Value = 0
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(444, 82)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(160, 20)
        Me.chkIsLocked.TabIndex = 13
        Me.chkIsLocked.Value = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(265, 523)
        Me.JS_FindBar1.TabIndex = 0
        '
        'EV_frmLoginList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "EV_frmLoginList"
        Me.Text = "Tài khoản tra cứu hóa đơn"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtLoginID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLoginName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLoginPass1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLoginPass2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLoginEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMailSend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtLoginID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtLoginName As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents txtLoginPass1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtLoginPass2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents txtLoginEmail As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtObjectID As Welvotro.Libs.JS_TextBox
    Friend WithEvents chkIsMailSend As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
End Class
