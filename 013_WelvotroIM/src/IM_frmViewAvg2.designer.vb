<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class IM_frmViewAvg2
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IM_frmViewAvg2))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_iData1 = New Welvotro.AP.AP_ucData()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.chkNoneSet = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsExpII = New Welvotro.Libs.JS_CheckBox()
        Me.nudCount = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsAcct = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsScale = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsDel = New Welvotro.Libs.JS_CheckBox()
        Me.page2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.Panel1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.chkNoneSet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsExpII.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAcct.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsScale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page2.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.JS_PrintBar1)
        Me.Panel1.Controls.Add(Me.AP_iData1)
        Me.Panel1.Controls.Add(Me.XtraTabControl1)
        Me.Panel1.Controls.Add(Me.AP_Branch1)
        Me.Panel1.Controls.Add(Me.AP_PeriodDate1)
        Me.Panel1.Location = New System.Drawing.Point(45, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(395, 420)
        Me.Panel1.TabIndex = 0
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
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 294)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(395, 40)
        Me.JS_PrintBar1.TabIndex = 4
        '
        'AP_iData1
        '
        Me.AP_iData1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Appearance.Options.UseFont = True
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Location = New System.Drawing.Point(0, 260)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_iData1.Size = New System.Drawing.Size(395, 34)
        Me.AP_iData1.TabIndex = 3
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 80)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(395, 180)
        Me.XtraTabControl1.TabIndex = 2
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1, Me.page2})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.chkNoneSet)
        Me.page1.Controls.Add(Me.chkIsExpII)
        Me.page1.Controls.Add(Me.nudCount)
        Me.page1.Controls.Add(Me.LabelControl1)
        Me.page1.Controls.Add(Me.chkIsAcct)
        Me.page1.Controls.Add(Me.chkIsScale)
        Me.page1.Controls.Add(Me.chkIsDel)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(393, 154)
        Me.page1.Text = "Tùy chọn"
        '
        'chkNoneSet
        '
        Me.chkNoneSet.EnterMoveNextControl = True
        Me.chkNoneSet.IsCanEdit = False
        Me.chkNoneSet.Location = New System.Drawing.Point(224, 118)
        Me.chkNoneSet.Name = "chkNoneSet"
        Me.chkNoneSet.Properties.AutoHeight = False
        Me.chkNoneSet.Properties.AutoWidth = True
        Me.chkNoneSet.Properties.Caption = "Không áp giá BQGQ"
        Me.chkNoneSet.Size = New System.Drawing.Size(131, 20)
        Me.chkNoneSet.TabIndex = 7
        Me.chkNoneSet.ToolTip = "Chỉ tính giá BQGQ, nhưng không áp giá cho phiếu xuất."
        Me.chkNoneSet.Value = 0
        '
        'chkIsExpII
        '
        Me.chkIsExpII.EnterMoveNextControl = True
        Me.chkIsExpII.IsCanEdit = False
        Me.chkIsExpII.Location = New System.Drawing.Point(18, 90)
        Me.chkIsExpII.Name = "chkIsExpII"
        Me.chkIsExpII.Properties.AutoHeight = False
        Me.chkIsExpII.Properties.AutoWidth = True
        Me.chkIsExpII.Properties.Caption = "Áp giá cho Phiếu nhập nội bộ"
        Me.chkIsExpII.Size = New System.Drawing.Size(184, 20)
        Me.chkIsExpII.TabIndex = 5
        Me.chkIsExpII.Value = 0
        '
        'nudCount
        '
        Me.nudCount.EditValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudCount.EnterMoveNextControl = True
        Me.nudCount.FormatString = "N0"
        Me.nudCount.IsCanEdit = False
        Me.nudCount.Location = New System.Drawing.Point(138, 118)
        Me.nudCount.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCount.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCount.Name = "nudCount"
        Me.nudCount.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudCount.Properties.DisplayFormat.FormatString = "N0"
        Me.nudCount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCount.Properties.EditFormat.FormatString = "N0"
        Me.nudCount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudCount.Properties.ShowCloseButton = True
        Me.nudCount.Size = New System.Drawing.Size(80, 20)
        Me.nudCount.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(38, 121)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Số lần thực hiện:"
        '
        'chkIsAcct
        '
        Me.chkIsAcct.EnterMoveNextControl = True
        Me.chkIsAcct.IsCanEdit = False
        Me.chkIsAcct.Location = New System.Drawing.Point(18, 64)
        Me.chkIsAcct.Name = "chkIsAcct"
        Me.chkIsAcct.Properties.AutoHeight = False
        Me.chkIsAcct.Properties.AutoWidth = True
        Me.chkIsAcct.Properties.Caption = "Tính giá BQ riêng từng tài khoản tồn kho"
        Me.chkIsAcct.Size = New System.Drawing.Size(249, 20)
        Me.chkIsAcct.TabIndex = 2
        Me.chkIsAcct.Value = 0
        '
        'chkIsScale
        '
        Me.chkIsScale.EditValue = True
        Me.chkIsScale.Enabled = False
        Me.chkIsScale.EnterMoveNextControl = True
        Me.chkIsScale.IsCanEdit = False
        Me.chkIsScale.Location = New System.Drawing.Point(18, 38)
        Me.chkIsScale.Name = "chkIsScale"
        Me.chkIsScale.Properties.AutoHeight = False
        Me.chkIsScale.Properties.AutoWidth = True
        Me.chkIsScale.Properties.Caption = "Tự động cân vét kho sau khi thực hiện"
        Me.chkIsScale.Size = New System.Drawing.Size(238, 20)
        Me.chkIsScale.TabIndex = 1
        Me.chkIsScale.Value = 0
        '
        'chkIsDel
        '
        Me.chkIsDel.EditValue = True
        Me.chkIsDel.Enabled = False
        Me.chkIsDel.EnterMoveNextControl = True
        Me.chkIsDel.IsCanEdit = False
        Me.chkIsDel.Location = New System.Drawing.Point(18, 12)
        Me.chkIsDel.Name = "chkIsDel"
        Me.chkIsDel.Properties.AutoHeight = False
        Me.chkIsDel.Properties.AutoWidth = True
        Me.chkIsDel.Properties.Caption = "Xóa phiếu cân vét kho trước khi thực hiện"
        Me.chkIsDel.Size = New System.Drawing.Size(256, 20)
        Me.chkIsDel.TabIndex = 0
        Me.chkIsDel.Value = 0
        '
        'page2
        '
        Me.page2.Controls.Add(Me.dgcList)
        Me.page2.Name = "page2"
        Me.page2.Size = New System.Drawing.Size(393, 154)
        Me.page2.Text = "Tài khoản"
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 0)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(393, 154)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 40)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.Size = New System.Drawing.Size(395, 40)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "Tính giá riêng cho từng Đơn vị"
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = False
        Me.AP_PeriodDate1.Date2Enable = False
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(1, Byte)
        Me.AP_PeriodDate1.iRange = CType(1, Byte)
        Me.AP_PeriodDate1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(395, 40)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'IM_frmViewAvg2
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 478)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "IM_frmViewAvg2"
        Me.Text = "Tính giá BQGQ theo Lô"
        Me.Panel1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        Me.page1.PerformLayout()
        CType(Me.chkNoneSet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsExpII.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAcct.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsScale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page2.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents AP_iData1 As AP.AP_ucData
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents page2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents chkIsScale As Libs.JS_CheckBox
    Friend WithEvents chkIsDel As Libs.JS_CheckBox
    Friend WithEvents chkIsAcct As Libs.JS_CheckBox
    Friend WithEvents nudCount As Libs.JS_CalcEdit
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents AP_PeriodDate1 As AP.AP_ucPeriodDate
    Friend WithEvents chkIsExpII As Libs.JS_CheckBox
    Friend WithEvents chkNoneSet As Libs.JS_CheckBox
    Friend WithEvents AP_Branch1 As AP.AP_ucBranch
End Class
