<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AD_frmDataList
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
        Me.JS_PanelControl2 = New Welvotro.Libs.JS_PanelControl()
        Me.lblGroupCode = New Welvotro.Libs.JS_Label()
        Me.txtGroupCode = New Welvotro.Libs.JS_TextBox()
        Me.btnLoad = New Welvotro.Libs.JS_Button()
        Me.btnMaint = New Welvotro.Libs.JS_Button()
        Me.btnIndex = New Welvotro.Libs.JS_Button()
        Me.btnBackup = New Welvotro.Libs.JS_Button()
        Me.lblCustomerID = New Welvotro.Libs.JS_Label()
        Me.txtCustomerID = New Welvotro.Libs.JS_TextBox()
        Me.lblSqlData = New Welvotro.Libs.JS_Label()
        Me.txtSqlData = New Welvotro.Libs.JS_TextBox()
        Me.lblObjData = New Welvotro.Libs.JS_Label()
        Me.txtObjData = New Welvotro.Libs.JS_TextBox()
        Me.lblExpDate = New Welvotro.Libs.JS_Label()
        Me.cldExpDate = New Welvotro.Libs.JS_DateEdit()
        Me.lblBakFolder = New Welvotro.Libs.JS_Label()
        Me.txtBakFolder = New Welvotro.Libs.JS_TextBox()
        Me.lblRemark = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New Welvotro.Libs.JS_TextBox()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl2.SuspendLayout()
        CType(Me.txtGroupCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSqlData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldExpDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBakFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.lblGroupCode)
        Me.JS_PanelControl1.Controls.Add(Me.txtGroupCode)
        Me.JS_PanelControl1.Controls.Add(Me.btnLoad)
        Me.JS_PanelControl1.Controls.Add(Me.btnMaint)
        Me.JS_PanelControl1.Controls.Add(Me.btnIndex)
        Me.JS_PanelControl1.Controls.Add(Me.btnBackup)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(784, 40)
        Me.JS_PanelControl1.TabIndex = 0
        '
        'lblGroupCode
        '
        Me.lblGroupCode.Location = New System.Drawing.Point(12, 13)
        Me.lblGroupCode.Name = "lblGroupCode"
        Me.lblGroupCode.Size = New System.Drawing.Size(60, 14)
        Me.lblGroupCode.TabIndex = 0
        Me.lblGroupCode.Text = "Nhóm:"
        '
        'txtGroupCode
        '
        Me.txtGroupCode.EditValue = ""
        Me.txtGroupCode.Location = New System.Drawing.Point(80, 10)
        Me.txtGroupCode.Name = "txtGroupCode"
        Me.txtGroupCode.Size = New System.Drawing.Size(150, 20)
        Me.txtGroupCode.TabIndex = 1
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(240, 8)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(120, 24)
        Me.btnLoad.TabIndex = 2
        Me.btnLoad.Text = "Tải danh sách"
        '
        'btnMaint
        '
        Me.btnMaint.Location = New System.Drawing.Point(366, 8)
        Me.btnMaint.Name = "btnMaint"
        Me.btnMaint.Size = New System.Drawing.Size(120, 24)
        Me.btnMaint.TabIndex = 3
        Me.btnMaint.Text = "Bảo trì"
        '
        'btnIndex
        '
        Me.btnIndex.Location = New System.Drawing.Point(492, 8)
        Me.btnIndex.Name = "btnIndex"
        Me.btnIndex.Size = New System.Drawing.Size(120, 24)
        Me.btnIndex.TabIndex = 4
        Me.btnIndex.Text = "Đánh lại chỉ mục"
        '
        'btnBackup
        '
        Me.btnBackup.Location = New System.Drawing.Point(618, 8)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(120, 24)
        Me.btnBackup.TabIndex = 5
        Me.btnBackup.Text = "Sao lưu"
        '
        'JS_PanelControl2
        '
        Me.JS_PanelControl2.Controls.Add(Me.lblCustomerID)
        Me.JS_PanelControl2.Controls.Add(Me.txtCustomerID)
        Me.JS_PanelControl2.Controls.Add(Me.lblSqlData)
        Me.JS_PanelControl2.Controls.Add(Me.txtSqlData)
        Me.JS_PanelControl2.Controls.Add(Me.lblObjData)
        Me.JS_PanelControl2.Controls.Add(Me.txtObjData)
        Me.JS_PanelControl2.Controls.Add(Me.lblExpDate)
        Me.JS_PanelControl2.Controls.Add(Me.cldExpDate)
        Me.JS_PanelControl2.Controls.Add(Me.lblBakFolder)
        Me.JS_PanelControl2.Controls.Add(Me.txtBakFolder)
        Me.JS_PanelControl2.Controls.Add(Me.lblRemark)
        Me.JS_PanelControl2.Controls.Add(Me.txtRemark)
        Me.JS_PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl2.Location = New System.Drawing.Point(0, 40)
        Me.JS_PanelControl2.Name = "JS_PanelControl2"
        Me.JS_PanelControl2.Size = New System.Drawing.Size(784, 92)
        Me.JS_PanelControl2.TabIndex = 1
        '
        'lblCustomerID
        '
        Me.lblCustomerID.Location = New System.Drawing.Point(12, 13)
        Me.lblCustomerID.Name = "lblCustomerID"
        Me.lblCustomerID.Size = New System.Drawing.Size(95, 14)
        Me.lblCustomerID.TabIndex = 0
        Me.lblCustomerID.Text = "Mã dữ liệu:"
        '
        'txtCustomerID
        '
        Me.txtCustomerID.EditValue = ""
        Me.txtCustomerID.EnterMoveNextControl = True
        Me.txtCustomerID.IsCanEdit = True
        Me.txtCustomerID.Location = New System.Drawing.Point(117, 10)
        Me.txtCustomerID.Name = "txtCustomerID"
        Me.txtCustomerID.Size = New System.Drawing.Size(260, 20)
        Me.txtCustomerID.TabIndex = 1
        '
        'lblSqlData
        '
        Me.lblSqlData.Location = New System.Drawing.Point(12, 39)
        Me.lblSqlData.Name = "lblSqlData"
        Me.lblSqlData.Size = New System.Drawing.Size(95, 14)
        Me.lblSqlData.TabIndex = 2
        Me.lblSqlData.Text = "Dữ liệu SQL:"
        '
        'txtSqlData
        '
        Me.txtSqlData.EditValue = ""
        Me.txtSqlData.EnterMoveNextControl = True
        Me.txtSqlData.IsCanEdit = True
        Me.txtSqlData.Location = New System.Drawing.Point(117, 36)
        Me.txtSqlData.Name = "txtSqlData"
        Me.txtSqlData.Size = New System.Drawing.Size(260, 20)
        Me.txtSqlData.TabIndex = 3
        '
        'lblObjData
        '
        Me.lblObjData.Location = New System.Drawing.Point(12, 65)
        Me.lblObjData.Name = "lblObjData"
        Me.lblObjData.Size = New System.Drawing.Size(95, 14)
        Me.lblObjData.TabIndex = 4
        Me.lblObjData.Text = "Đối tượng:"
        '
        'txtObjData
        '
        Me.txtObjData.EditValue = ""
        Me.txtObjData.EnterMoveNextControl = True
        Me.txtObjData.IsCanEdit = True
        Me.txtObjData.Location = New System.Drawing.Point(117, 62)
        Me.txtObjData.Name = "txtObjData"
        Me.txtObjData.Size = New System.Drawing.Size(260, 20)
        Me.txtObjData.TabIndex = 5
        '
        'lblExpDate
        '
        Me.lblExpDate.Location = New System.Drawing.Point(402, 13)
        Me.lblExpDate.Name = "lblExpDate"
        Me.lblExpDate.Size = New System.Drawing.Size(95, 14)
        Me.lblExpDate.TabIndex = 6
        Me.lblExpDate.Text = "Ngày hết hạn:"
        '
        'cldExpDate
        '
        Me.cldExpDate.EnterMoveNextControl = True
        Me.cldExpDate.IsCanEdit = True
        Me.cldExpDate.Location = New System.Drawing.Point(507, 10)
        Me.cldExpDate.Name = "cldExpDate"
        Me.cldExpDate.Size = New System.Drawing.Size(260, 20)
        Me.cldExpDate.TabIndex = 7
        '
        'lblBakFolder
        '
        Me.lblBakFolder.Location = New System.Drawing.Point(402, 39)
        Me.lblBakFolder.Name = "lblBakFolder"
        Me.lblBakFolder.Size = New System.Drawing.Size(95, 14)
        Me.lblBakFolder.TabIndex = 8
        Me.lblBakFolder.Text = "Thư mục backup:"
        '
        'txtBakFolder
        '
        Me.txtBakFolder.EditValue = ""
        Me.txtBakFolder.EnterMoveNextControl = True
        Me.txtBakFolder.IsCanEdit = True
        Me.txtBakFolder.Location = New System.Drawing.Point(507, 36)
        Me.txtBakFolder.Name = "txtBakFolder"
        Me.txtBakFolder.Size = New System.Drawing.Size(260, 20)
        Me.txtBakFolder.TabIndex = 9
        '
        'lblRemark
        '
        Me.lblRemark.Location = New System.Drawing.Point(402, 65)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(95, 14)
        Me.lblRemark.TabIndex = 10
        Me.lblRemark.Text = "Ghi chú:"
        '
        'txtRemark
        '
        Me.txtRemark.EditValue = ""
        Me.txtRemark.EnterMoveNextControl = True
        Me.txtRemark.IsCanEdit = True
        Me.txtRemark.Location = New System.Drawing.Point(507, 62)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(260, 20)
        Me.txtRemark.TabIndex = 11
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 132)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.Size = New System.Drawing.Size(784, 38)
        Me.JS_ActionBar1.TabIndex = 2
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 170)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(784, 291)
        Me.dgcList.TabIndex = 3
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'AD_frmDataList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl2)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "AD_frmDataList"
        Me.Text = "Danh sách Cơ sở dữ liệu"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.JS_PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl2.ResumeLayout(False)
        Me.JS_PanelControl2.PerformLayout()
        CType(Me.txtGroupCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSqlData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldExpDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBakFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_PanelControl2 As Libs.JS_PanelControl
    Friend WithEvents lblGroupCode As Libs.JS_Label
    Friend WithEvents txtGroupCode As Libs.JS_TextBox
    Friend WithEvents btnLoad As Libs.JS_Button
    Friend WithEvents btnMaint As Libs.JS_Button
    Friend WithEvents btnIndex As Libs.JS_Button
    Friend WithEvents btnBackup As Libs.JS_Button
    Friend WithEvents lblCustomerID As Libs.JS_Label
    Friend WithEvents txtCustomerID As Libs.JS_TextBox
    Friend WithEvents lblSqlData As Libs.JS_Label
    Friend WithEvents txtSqlData As Libs.JS_TextBox
    Friend WithEvents lblObjData As Libs.JS_Label
    Friend WithEvents txtObjData As Libs.JS_TextBox
    Friend WithEvents lblExpDate As Libs.JS_Label
    Friend WithEvents cldExpDate As Libs.JS_DateEdit
    Friend WithEvents lblBakFolder As Libs.JS_Label
    Friend WithEvents txtBakFolder As Libs.JS_TextBox
    Friend WithEvents lblRemark As Libs.JS_Label
    Friend WithEvents txtRemark As Libs.JS_TextBox
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
End Class
