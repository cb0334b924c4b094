<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmMsg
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmMsg))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.JS_GroupControl1 = New Libs.JS_GroupControl()
        Me.chkIsMail = New Libs.JS_CheckBox()
        Me.txtSubjText = New Libs.JS_TextBox()
        Me.txtMsgText = New Libs.JS_MemoText()
        Me.LabelControl1 = New Libs.JS_Label()
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.grbUser = New Libs.JS_GroupControl()
        Me.dgcUser = New Libs.JS_GridControl()
        Me.dgvUser = New Libs.JS_GridView()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.chkIsMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubjText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMsgText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbUser.SuspendLayout()
        CType(Me.dgcUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.chkIsMail)
        Me.JS_GroupControl1.Controls.Add(Me.txtSubjText)
        Me.JS_GroupControl1.Controls.Add(Me.txtMsgText)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(617, 511)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'chkIsMail
        '
        Me.chkIsMail.EditValue = True
        Me.chkIsMail.EnterMoveNextControl = True
        Me.chkIsMail.IsCanEdit = False
        Me.chkIsMail.Location = New System.Drawing.Point(473, 33)
        Me.chkIsMail.Name = "chkIsMail"
        Me.chkIsMail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsMail.Properties.Appearance.Options.UseFont = True
        Me.chkIsMail.Properties.AutoHeight = False
        Me.chkIsMail.Properties.AutoWidth = True
        Me.chkIsMail.Properties.Caption = "Thông báo qua mail"
        Me.chkIsMail.Size = New System.Drawing.Size(131, 20)
        Me.chkIsMail.TabIndex = 4
        Me.chkIsMail.Value = 0
        '
        'txtSubjText
        '
        Me.txtSubjText.EditValue = ""
        Me.txtSubjText.EnterMoveNextControl = True
        Me.txtSubjText.IsASCII = False
        Me.txtSubjText.IsCanEdit = False
        Me.txtSubjText.Location = New System.Drawing.Point(69, 33)
        Me.txtSubjText.Name = "txtSubjText"
        Me.txtSubjText.Size = New System.Drawing.Size(397, 20)
        Me.txtSubjText.TabIndex = 1
        '
        'txtMsgText
        '
        Me.txtMsgText.EditValue = ""
        Me.txtMsgText.EnterMoveNextControl = True
        Me.txtMsgText.IsCanEdit = False
        Me.txtMsgText.Location = New System.Drawing.Point(20, 68)
        Me.txtMsgText.Name = "txtMsgText"
        Me.txtMsgText.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMsgText.Size = New System.Drawing.Size(584, 425)
        Me.txtMsgText.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Chủ đề:"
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
        Me.JS_ActionBar1.CloseText = "Không gửi"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Gửi"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 520)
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
        Me.JS_ActionBar1.SaveVisible = False
        Me.JS_ActionBar1.Size = New System.Drawing.Size(617, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'grbUser
        '
        Me.grbUser.Controls.Add(Me.dgcUser)
        ButtonImageOptions1.Image = Global.Welvotro.AP.My.Resources.Resources.Save
        Me.grbUser.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Lưu mặc định", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.grbUser.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbUser.Dock = System.Windows.Forms.DockStyle.Right
        Me.grbUser.IsCanEdit = False
        Me.grbUser.Location = New System.Drawing.Point(620, 3)
        Me.grbUser.Name = "grbUser"
        Me.grbUser.Size = New System.Drawing.Size(361, 555)
        Me.grbUser.TabIndex = 1
        Me.grbUser.Text = "Người nhận"
        Me.grbUser.Value = CType(0, Byte)
        '
        'dgcUser
        '
        Me.dgcUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcUser.Location = New System.Drawing.Point(2, 23)
        Me.dgcUser.MainView = Me.dgvUser
        Me.dgcUser.Name = "dgcUser"
        Me.dgcUser.Size = New System.Drawing.Size(357, 530)
        Me.dgcUser.TabIndex = 0
        Me.dgcUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvUser})
        '
        'dgvUser
        '
        Me.dgvUser.GridControl = Me.dgcUser
        Me.dgvUser.Name = "dgvUser"
        '
        'AP_frmMsg
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.grbUser)
        Me.Name = "AP_frmMsg"
        Me.Text = "Gửi thông báo"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.chkIsMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubjText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMsgText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbUser.ResumeLayout(False)
        CType(Me.dgcUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents txtSubjText As Libs.JS_TextBox
    Friend WithEvents txtMsgText As Libs.JS_MemoText
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents grbUser As Libs.JS_GroupControl
    Friend WithEvents dgcUser As Libs.JS_GridControl
    Friend WithEvents dgvUser As Libs.JS_GridView
    Friend WithEvents chkIsMail As Libs.JS_CheckBox
End Class
