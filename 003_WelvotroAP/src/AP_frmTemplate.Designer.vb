<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_frmTemplate
    Inherits Welvotro.Libs.JS_Form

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
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.lblTemplateID = New Welvotro.Libs.JS_Label()
        Me.txtTemplateID = New Welvotro.Libs.JS_TextBox()
        Me.lblTemplateName = New Welvotro.Libs.JS_Label()
        Me.txtTemplateName = New Welvotro.Libs.JS_TextBox()
        Me.lblEntryDate = New Welvotro.Libs.JS_Label()
        Me.cldEntryDate = New Welvotro.Libs.JS_DateEdit()
        Me.lblAmount = New Welvotro.Libs.JS_Label()
        Me.calAmount = New Welvotro.Libs.JS_CalcEdit()
        Me.lblRemark = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtTemplateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTemplateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldEntryDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.lblTemplateID)
        Me.JS_PanelControl1.Controls.Add(Me.txtTemplateID)
        Me.JS_PanelControl1.Controls.Add(Me.lblTemplateName)
        Me.JS_PanelControl1.Controls.Add(Me.txtTemplateName)
        Me.JS_PanelControl1.Controls.Add(Me.lblEntryDate)
        Me.JS_PanelControl1.Controls.Add(Me.cldEntryDate)
        Me.JS_PanelControl1.Controls.Add(Me.lblAmount)
        Me.JS_PanelControl1.Controls.Add(Me.calAmount)
        Me.JS_PanelControl1.Controls.Add(Me.lblRemark)
        Me.JS_PanelControl1.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(784, 92)
        Me.JS_PanelControl1.TabIndex = 0
        '
        'lblTemplateID
        '
        Me.lblTemplateID.Location = New System.Drawing.Point(12, 13)
        Me.lblTemplateID.Name = "lblTemplateID"
        Me.lblTemplateID.Size = New System.Drawing.Size(95, 14)
        Me.lblTemplateID.TabIndex = 0
        Me.lblTemplateID.Text = "Mã:"
        '
        'txtTemplateID
        '
        Me.txtTemplateID.EditValue = ""
        Me.txtTemplateID.EnterMoveNextControl = True
        Me.txtTemplateID.IsCanEdit = True
        Me.txtTemplateID.Location = New System.Drawing.Point(117, 10)
        Me.txtTemplateID.Name = "txtTemplateID"
        Me.txtTemplateID.Size = New System.Drawing.Size(260, 20)
        Me.txtTemplateID.TabIndex = 1
        '
        'lblTemplateName
        '
        Me.lblTemplateName.Location = New System.Drawing.Point(12, 39)
        Me.lblTemplateName.Name = "lblTemplateName"
        Me.lblTemplateName.Size = New System.Drawing.Size(95, 14)
        Me.lblTemplateName.TabIndex = 2
        Me.lblTemplateName.Text = "Tên:"
        '
        'txtTemplateName
        '
        Me.txtTemplateName.EditValue = ""
        Me.txtTemplateName.EnterMoveNextControl = True
        Me.txtTemplateName.IsCanEdit = True
        Me.txtTemplateName.Location = New System.Drawing.Point(117, 36)
        Me.txtTemplateName.Name = "txtTemplateName"
        Me.txtTemplateName.Size = New System.Drawing.Size(260, 20)
        Me.txtTemplateName.TabIndex = 3
        '
        'lblEntryDate
        '
        Me.lblEntryDate.Location = New System.Drawing.Point(12, 65)
        Me.lblEntryDate.Name = "lblEntryDate"
        Me.lblEntryDate.Size = New System.Drawing.Size(95, 14)
        Me.lblEntryDate.TabIndex = 4
        Me.lblEntryDate.Text = "Ngày:"
        '
        'cldEntryDate
        '
        Me.cldEntryDate.EnterMoveNextControl = True
        Me.cldEntryDate.IsCanEdit = True
        Me.cldEntryDate.Location = New System.Drawing.Point(117, 62)
        Me.cldEntryDate.Name = "cldEntryDate"
        Me.cldEntryDate.Size = New System.Drawing.Size(260, 20)
        Me.cldEntryDate.TabIndex = 5
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(402, 13)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(95, 14)
        Me.lblAmount.TabIndex = 6
        Me.lblAmount.Text = "Số tiền:"
        '
        'calAmount
        '
        Me.calAmount.EnterMoveNextControl = True
        Me.calAmount.IsCanEdit = True
        Me.calAmount.Location = New System.Drawing.Point(507, 10)
        Me.calAmount.Name = "calAmount"
        Me.calAmount.Size = New System.Drawing.Size(260, 20)
        Me.calAmount.TabIndex = 7
        '
        'lblRemark
        '
        Me.lblRemark.Location = New System.Drawing.Point(402, 39)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(95, 14)
        Me.lblRemark.TabIndex = 8
        Me.lblRemark.Text = "Ghi chú:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(507, 36)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(260, 20)
        Me.txtRemark.TabIndex = 9
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 92)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.Size = New System.Drawing.Size(784, 38)
        Me.JS_ActionBar1.TabIndex = 1
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 130)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(784, 331)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'AP_frmTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "AP_frmTemplate"
        Me.Text = "Danh mục mẫu"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtTemplateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTemplateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldEntryDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents lblTemplateID As Libs.JS_Label
    Friend WithEvents txtTemplateID As Libs.JS_TextBox
    Friend WithEvents lblTemplateName As Libs.JS_Label
    Friend WithEvents txtTemplateName As Libs.JS_TextBox
    Friend WithEvents lblEntryDate As Libs.JS_Label
    Friend WithEvents cldEntryDate As Libs.JS_DateEdit
    Friend WithEvents lblAmount As Libs.JS_Label
    Friend WithEvents calAmount As Libs.JS_CalcEdit
    Friend WithEvents lblRemark As Libs.JS_Label
    Friend WithEvents txtRemark As Libs.JS_TextBox
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
End Class
