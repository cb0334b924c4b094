<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HT_frmMachineTimeSvr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_frmMachineTimeSvr))
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtSqlQuery = New Welvotro.Libs.JS_MemoText()
        Me.txtSvrType = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtSvrSQL = New Welvotro.Libs.JS_MemoText()
        Me.txtSvrName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSqlQuery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSvrType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSvrSQL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSvrName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 240)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(792, 225)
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
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 202)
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
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(792, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(792, 199)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.JS_PanelControl1)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(790, 173)
        Me.page1.Text = "Thông số"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtSqlQuery)
        Me.JS_PanelControl1.Controls.Add(Me.txtSvrType)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtSvrSQL)
        Me.JS_PanelControl1.Controls.Add(Me.txtSvrName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(790, 173)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsASCII = False
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(461, 10)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.MaxLength = 100
        Me.txtRemark.Size = New System.Drawing.Size(314, 20)
        Me.txtRemark.TabIndex = 5
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(410, 13)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(45, 14)
        Me.JS_Label4.TabIndex = 4
        Me.JS_Label4.Text = "Ghi chú:"
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(16, 93)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label3.TabIndex = 8
        Me.JS_Label3.Text = "Truy vấn:"
        '
        'txtSqlQuery
        '
        Me.txtSqlQuery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSqlQuery.EditValue = ""
        Me.txtSqlQuery.EnterMoveNextControl = True
        Me.txtSqlQuery.IsCanEdit = True
        Me.txtSqlQuery.Location = New System.Drawing.Point(97, 79)
        Me.txtSqlQuery.Name = "txtSqlQuery"
        Me.txtSqlQuery.Size = New System.Drawing.Size(678, 83)
        Me.txtSqlQuery.TabIndex = 9
        '
        'txtSvrType
        '
        Me.txtSvrType.EditValue = ""
        Me.txtSvrType.EnterMoveNextControl = True
        Me.txtSvrType.IsASCII = True
        Me.txtSvrType.IsCanEdit = True
        Me.txtSvrType.Location = New System.Drawing.Point(340, 10)
        Me.txtSvrType.Name = "txtSvrType"
        Me.txtSvrType.Properties.MaxLength = 100
        Me.txtSvrType.Size = New System.Drawing.Size(64, 20)
        Me.txtSvrType.TabIndex = 3
        Me.txtSvrType.ToolTip = "SQL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MDB" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "XLS"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(253, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(81, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Nguồn dữ liệu:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 47)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(76, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Chuỗi kết nối:"
        '
        'txtSvrSQL
        '
        Me.txtSvrSQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSvrSQL.EditValue = ""
        Me.txtSvrSQL.EnterMoveNextControl = True
        Me.txtSvrSQL.IsCanEdit = True
        Me.txtSvrSQL.Location = New System.Drawing.Point(97, 33)
        Me.txtSvrSQL.Name = "txtSvrSQL"
        Me.txtSvrSQL.Size = New System.Drawing.Size(678, 43)
        Me.txtSvrSQL.TabIndex = 7
        '
        'txtSvrName
        '
        Me.txtSvrName.EditValue = ""
        Me.txtSvrName.EnterMoveNextControl = True
        Me.txtSvrName.IsASCII = False
        Me.txtSvrName.IsCanEdit = True
        Me.txtSvrName.Location = New System.Drawing.Point(97, 10)
        Me.txtSvrName.Name = "txtSvrName"
        Me.txtSvrName.Properties.MaxLength = 100
        Me.txtSvrName.Size = New System.Drawing.Size(150, 20)
        Me.txtSvrName.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tên máy chủ:"
        '
        'HT_frmMachineTimeSvr
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 468)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Name = "HT_frmMachineTimeSvr"
        Me.Text = "Máy chủ dữ dữ liệu chấm công"
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSqlQuery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSvrType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSvrSQL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSvrName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents txtSvrName As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtSvrSQL As Libs.JS_MemoText
    Friend WithEvents txtSvrType As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtSqlQuery As Libs.JS_MemoText
    Friend WithEvents txtRemark As Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Libs.JS_Label

End Class
