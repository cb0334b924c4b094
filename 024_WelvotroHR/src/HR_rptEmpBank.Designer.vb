<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HR_rptEmpBank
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_rptEmpBank))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_DepartmentList = New Welvotro.AP.AP_ucPrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.dgvControl = New Welvotro.Libs.JS_GridControl()
        Me.dgvView = New Welvotro.Libs.JS_GridView()
        Me.AP_JobtitleList = New Welvotro.AP.AP_ucPrintListed()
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
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_JobtitleList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_DepartmentList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Branch1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_PeriodDate1)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.dgvControl)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.ShowCaption = True
        Me.SplitContainerControl1.Size = New System.Drawing.Size(741, 495)
        Me.SplitContainerControl1.SplitterPosition = 364
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = ""
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 250)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(364, 38)
        Me.JS_PrintBar1.TabIndex = 4
        '
        'AP_DepartmentList
        '
        Me.AP_DepartmentList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_DepartmentList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_DepartmentList.Location = New System.Drawing.Point(0, 138)
        Me.AP_DepartmentList.Name = "AP_DepartmentList"
        Me.AP_DepartmentList.Size = New System.Drawing.Size(364, 56)
        Me.AP_DepartmentList.TabIndex = 2
        Me.AP_DepartmentList.TextTitle = "Bộ phận"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 58)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(364, 80)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = True
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.dgvView.GridControl = Me.dgvControl
        Me.dgvView.GridID = Nothing
        Me.dgvView.MouseMoving = False
        Me.dgvView.Name = "dgvView"
        '
        'AP_JobtitleList
        '
        Me.AP_JobtitleList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_JobtitleList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_JobtitleList.Location = New System.Drawing.Point(0, 194)
        Me.AP_JobtitleList.Name = "AP_JobtitleList"
        Me.AP_JobtitleList.Size = New System.Drawing.Size(364, 56)
        Me.AP_JobtitleList.TabIndex = 3
        Me.AP_JobtitleList.TextTitle = "Chức danh công việc"
        '
        'HR_rptEmpBank
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 501)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.IsShowed = False
        Me.Name = "HR_rptEmpBank"
        Me.Text = "Tài khoản ngân hàng của nhân viên"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents dgvControl As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvView As Welvotro.Libs.JS_GridView
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents AP_DepartmentList As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents AP_JobtitleList As Welvotro.AP.AP_ucPrintListed
End Class
