<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmEmail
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


    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageSender As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageRecipient As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcFiles As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvFiles As Welvotro.Libs.JS_GridView
    Friend WithEvents txtMsg As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtSubject As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents btnFile As Welvotro.Libs.JS_Button
    Friend WithEvents dgcRecipient As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvRecipient As Welvotro.Libs.JS_GridView

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmEmail))
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.pageSender = New DevExpress.XtraTab.XtraTabPage()
        Me.btnFile = New Welvotro.Libs.JS_Button()
        Me.dgcFiles = New Welvotro.Libs.JS_GridControl()
        Me.dgvFiles = New Welvotro.Libs.JS_GridView()
        Me.txtMsg = New Welvotro.Libs.JS_MemoText()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtSubject = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.pageRecipient = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcRecipient = New Welvotro.Libs.JS_GridControl()
        Me.dgvRecipient = New Welvotro.Libs.JS_GridView()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.pageSender.SuspendLayout()
        CType(Me.dgcFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageRecipient.SuspendLayout()
        CType(Me.dgcRecipient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRecipient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = Global.Welvotro.AP.My.Resources.Resources.usergroup_16x16
        Me.JS_PrintBar1.GridText1 = "Gửi CC"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 520)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = Global.Welvotro.AP.My.Resources.Resources.usergroup_16x16
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = Global.Welvotro.AP.My.Resources.Resources.send_16x16
        Me.JS_PrintBar1.PrintText1 = "Gửi BCC"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(778, 38)
        Me.JS_PrintBar1.TabIndex = 0
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.pageSender
        Me.XtraTabControl1.Size = New System.Drawing.Size(778, 517)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageSender, Me.pageRecipient})
        '
        'pageSender
        '
        Me.pageSender.Controls.Add(Me.btnFile)
        Me.pageSender.Controls.Add(Me.dgcFiles)
        Me.pageSender.Controls.Add(Me.txtMsg)
        Me.pageSender.Controls.Add(Me.JS_Label2)
        Me.pageSender.Controls.Add(Me.txtSubject)
        Me.pageSender.Controls.Add(Me.JS_Label1)
        Me.pageSender.Name = "pageSender"
        Me.pageSender.Size = New System.Drawing.Size(772, 488)
        Me.pageSender.Text = "Người gửi"
        '
        'btnFile
        '
        Me.btnFile.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFile.Appearance.Options.UseFont = True
        Me.btnFile.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnFile.ImageOptions.Image = CType(resources.GetObject("JS_Button1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFile.IsCanEdit = False
        Me.btnFile.Location = New System.Drawing.Point(15, 275)
        Me.btnFile.MenuStrip = Nothing
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(80, 23)
        Me.btnFile.TabIndex = 4
        Me.btnFile.Text = "Đính kèm"
        '
        'dgcFiles
        '
        Me.dgcFiles.Location = New System.Drawing.Point(101, 275)
        Me.dgcFiles.MainView = Me.dgvFiles
        Me.dgcFiles.Name = "dgcFiles"
        Me.dgcFiles.Size = New System.Drawing.Size(655, 200)
        Me.dgcFiles.TabIndex = 5
        Me.dgcFiles.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvFiles})
        '
        'dgvFiles
        '
        Me.dgvFiles.GridControl = Me.dgcFiles
        Me.dgvFiles.GridID = ""
        Me.dgvFiles.IsCopyRight = False
        Me.dgvFiles.IsEnterFocus = False
        Me.dgvFiles.IsRowHeader = True
        Me.dgvFiles.MouseMoving = False
        Me.dgvFiles.Name = "dgvFiles"
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(101, 35)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(655, 237)
        Me.txtMsg.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 39)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(53, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Nội dung:"
        '
        'txtSubject
        '
        Me.txtSubject.EditValue = ""
        Me.txtSubject.EnterMoveNextControl = True
        Me.txtSubject.IsASCII = False
        Me.txtSubject.IsCanEdit = False
        Me.txtSubject.Location = New System.Drawing.Point(101, 12)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject.Properties.Appearance.Options.UseFont = True
        Me.txtSubject.Size = New System.Drawing.Size(655, 20)
        Me.txtSubject.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(43, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Chủ đề:"
        '
        'pageRecipient
        '
        Me.pageRecipient.Controls.Add(Me.dgcRecipient)
        Me.pageRecipient.Name = "pageRecipient"
        Me.pageRecipient.Size = New System.Drawing.Size(772, 488)
        Me.pageRecipient.Text = "Người nhận"
        '
        'dgcRecipient
        '
        Me.dgcRecipient.Location = New System.Drawing.Point(40, 72)
        Me.dgcRecipient.MainView = Me.dgvRecipient
        Me.dgcRecipient.Name = "dgcRecipient"
        Me.dgcRecipient.Size = New System.Drawing.Size(655, 200)
        Me.dgcRecipient.TabIndex = 5
        Me.dgcRecipient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvRecipient})
        '
        'dgvRecipient
        '
        Me.dgvRecipient.GridControl = Me.dgcRecipient
        Me.dgvRecipient.GridID = ""
        Me.dgvRecipient.IsCopyRight = False
        Me.dgvRecipient.IsEnterFocus = False
        Me.dgvRecipient.IsRowHeader = True
        Me.dgvRecipient.MouseMoving = False
        Me.dgvRecipient.Name = "dgvRecipient"
        '
        'AP_frmEmail
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.IsShowed = False
        Me.Name = "AP_frmEmail"
        Me.Text = "Gửi email"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.pageSender.ResumeLayout(False)
        Me.pageSender.PerformLayout()
        CType(Me.dgcFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageRecipient.ResumeLayout(False)
        CType(Me.dgcRecipient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRecipient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
