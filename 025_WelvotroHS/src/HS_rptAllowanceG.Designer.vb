<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HS_rptAllowanceG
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HS_rptAllowanceG))
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_Allowance1 = New Welvotro.AP.AP_PrintListed()
        Me.AP_EmpList = New Welvotro.AP.AP_PrintListed()
        Me.AP_DepartmentList = New Welvotro.AP.AP_PrintListed()
        Me.AP_BranchList = New Welvotro.AP.AP_Branch()
        Me.AP_Option21 = New Welvotro.AP.AP_Option2()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        Me.dgvControl = New Welvotro.Libs.JS_GridControl()
        Me.dgvView = New Welvotro.Libs.JS_GridView()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PrintBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Allowance1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_EmpList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_DepartmentList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_BranchList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Option21)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_PeriodDate1)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgvControl)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(741, 495)
        Me.SplitContainerControl1.SplitterPosition = 364
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text1 = Nothing
        Me.SplitContainerControl1.Text2 = Nothing
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 360)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintText2 = "Print"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(364, 38)
        Me.JS_PrintBar1.TabIndex = 6
        '
        'AP_Allowance1
        '
        Me.AP_Allowance1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Allowance1.Appearance.Options.UseFont = True
        Me.AP_Allowance1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Allowance1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Allowance1.IsAllowListed = True
        Me.AP_Allowance1.Location = New System.Drawing.Point(0, 304)
        Me.AP_Allowance1.Name = "AP_Allowance1"
        Me.AP_Allowance1.Size = New System.Drawing.Size(364, 56)
        Me.AP_Allowance1.TabIndex = 5
        Me.AP_Allowance1.Text1Name = "Chọn Phụ cấp:"
        Me.AP_Allowance1.Text1Title = "Phụ cấp hiện vật"
        Me.AP_Allowance1.Text2Name = Nothing
        Me.AP_Allowance1.Text2Title = Nothing
        '
        'AP_EmpList
        '
        Me.AP_EmpList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_EmpList.Appearance.Options.UseFont = True
        Me.AP_EmpList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_EmpList.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_EmpList.IsAllowListed = True
        Me.AP_EmpList.Location = New System.Drawing.Point(0, 248)
        Me.AP_EmpList.Name = "AP_EmpList"
        Me.AP_EmpList.Size = New System.Drawing.Size(364, 56)
        Me.AP_EmpList.TabIndex = 4
        Me.AP_EmpList.Text1Name = "Chọn Nhân viên:"
        Me.AP_EmpList.Text1Title = "Nhân viên"
        Me.AP_EmpList.Text2Name = Nothing
        Me.AP_EmpList.Text2Title = Nothing
        '
        'AP_DepartmentList
        '
        Me.AP_DepartmentList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_DepartmentList.Appearance.Options.UseFont = True
        Me.AP_DepartmentList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_DepartmentList.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_DepartmentList.IsAllowListed = True
        Me.AP_DepartmentList.Location = New System.Drawing.Point(0, 192)
        Me.AP_DepartmentList.Name = "AP_DepartmentList"
        Me.AP_DepartmentList.Size = New System.Drawing.Size(364, 56)
        Me.AP_DepartmentList.TabIndex = 3
        Me.AP_DepartmentList.Text1Name = "Chọn bộ phận:"
        Me.AP_DepartmentList.Text1Title = "Bộ phận"
        Me.AP_DepartmentList.Text2Name = Nothing
        Me.AP_DepartmentList.Text2Title = Nothing
        '
        'AP_BranchList
        '
        Me.AP_BranchList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_BranchList.Appearance.Options.UseFont = True
        Me.AP_BranchList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_BranchList.IsBranch = False
        Me.AP_BranchList.IsBranchEnable = True
        Me.AP_BranchList.Location = New System.Drawing.Point(0, 112)
        Me.AP_BranchList.Name = "AP_BranchList"
        Me.AP_BranchList.Size = New System.Drawing.Size(364, 80)
        Me.AP_BranchList.TabIndex = 2
        Me.AP_BranchList.TextCheck = "In nhóm theo từng Đơn vị"
        Me.AP_BranchList.TextName = "Chọn đơn vị:"
        Me.AP_BranchList.TextTitle = "Đơn vị"
        '
        'AP_Option21
        '
        Me.AP_Option21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Option21.Appearance.Options.UseFont = True
        Me.AP_Option21.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Option21.Location = New System.Drawing.Point(0, 58)
        Me.AP_Option21.Name = "AP_Option21"
        Me.AP_Option21.Size = New System.Drawing.Size(364, 54)
        Me.AP_Option21.TabIndex = 1
        Me.AP_Option21.Text1Opt1 = "Chi tiết"
        Me.AP_Option21.Text1Opt2 = "Tổng hợp"
        Me.AP_Option21.Text1Title = "Tùy chọn in"
        Me.AP_Option21.Text2Opt1 = ""
        Me.AP_Option21.Text2Opt2 = ""
        Me.AP_Option21.Text2Title = Nothing
        Me.AP_Option21.Value = CType(1, Byte)
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(364, 58)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'dgvControl
        '
        Me.dgvControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControl.Location = New System.Drawing.Point(0, 0)
        Me.dgvControl.MainView = Me.dgvView
        Me.dgvControl.Name = "dgvControl"
        Me.dgvControl.Size = New System.Drawing.Size(372, 495)
        Me.dgvControl.TabIndex = 0
        Me.dgvControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvView})
        '
        'dgvView
        '
        Me.dgvView.ColumnCheck = CType(resources.GetObject("dgvView.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvView.GridControl = Me.dgvControl
        Me.dgvView.GridID = Nothing
        Me.dgvView.IsCopyRight = False
        Me.dgvView.IsEnterFocus = False
        Me.dgvView.IsRowHeader = True
        Me.dgvView.MenuID = ""
        Me.dgvView.MouseMoving = False
        Me.dgvView.Name = "dgvView"
        Me.dgvView.SetFocusCol = 0
        '
        'HS_rptAllowanceG
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 501)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "HS_rptAllowanceG"
        Me.Text = "Bảng kê phụ cấp hiện vật"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As Libs.JS_SplitContainerControl
    Friend WithEvents AP_PeriodDate1 As AP.AP_PeriodDate
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents dgvControl As Libs.JS_GridControl
    Friend WithEvents dgvView As Libs.JS_GridView
    Friend WithEvents AP_BranchList As AP.AP_Branch
    Friend WithEvents AP_DepartmentList As AP.AP_PrintListed
    Friend WithEvents AP_EmpList As AP.AP_PrintListed
    Friend WithEvents AP_Option21 As AP.AP_Option2
    Friend WithEvents AP_Allowance1 As AP.AP_PrintListed
End Class
