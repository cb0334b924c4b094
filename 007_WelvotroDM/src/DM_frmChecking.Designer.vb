<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DM_frmChecking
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DM_frmChecking))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.btnCancel = New Welvotro.Libs.JS_Button()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.optCheck = New Welvotro.Libs.JS_RadioGroup()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.optCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtMRowID)
        Me.JS_PanelControl1.Controls.Add(Me.btnCancel)
        Me.JS_PanelControl1.Controls.Add(Me.btnOK)
        Me.JS_PanelControl1.Controls.Add(Me.AP_PeriodDate1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1078, 74)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(792, 26)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Size = New System.Drawing.Size(83, 20)
        Me.txtMRowID.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.IsCanEdit = False
        Me.btnCancel.Location = New System.Drawing.Point(702, 41)
        Me.btnCancel.MenuStrip = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Đóng"
        '
        'btnOK
        '
        Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.IsCanEdit = False
        Me.btnOK.Location = New System.Drawing.Point(702, 8)
        Me.btnOK.MenuStrip = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Thực hiện"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.iRange = CType(1, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(10, 8)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(360, 60)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Collapsed = True
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 77)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 522)
        Me.SplitContainerControl1.SplitterPosition = 200
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = ""
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(119, 35)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(474, 183)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.Name = "dgvList"
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.optCheck)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(376, 9)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(318, 56)
        Me.JS_GroupControl2.TabIndex = 1
        Me.JS_GroupControl2.Text = "Nội dung kiểm tra"
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'optCheck
        '
        Me.optCheck.EditValue = CType(1, Byte)
        Me.optCheck.EnterMoveNextControl = True
        Me.optCheck.IsCanEdit = False
        Me.optCheck.Location = New System.Drawing.Point(15, 24)
        Me.optCheck.Name = "optCheck"
        Me.optCheck.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optCheck.Properties.Appearance.Options.UseBackColor = True
        Me.optCheck.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Byte), "Sai thông tin công nợ"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Byte), "Sai lớp dữ liệu")})
        Me.optCheck.Size = New System.Drawing.Size(288, 25)
        Me.optCheck.TabIndex = 0
        '
        'DM_frmChecking
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 602)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.IsShowed = False
        Me.Name = "DM_frmChecking"
        Me.Text = "Kiểm tra công nợ"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        CType(Me.optCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents btnCancel As Libs.JS_Button
    Friend WithEvents btnOK As Libs.JS_Button
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents JS_GroupControl2 As Libs.JS_GroupControl
    Friend WithEvents optCheck As Welvotro.Libs.JS_RadioGroup

End Class
