<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QC_rptItem
    Inherits Welvotro.Libs.JS_Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QC_rptItem))
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.AP_MPList = New Welvotro.AP.AP_PrintListed()
        Me.AP_SOList = New Welvotro.AP.AP_PrintListed()
        Me.AP_Staff = New Welvotro.AP.AP_PrintListed()
        Me.AP_Object = New Welvotro.AP.AP_PrintListed()
        Me.AP_Branch1 = New Welvotro.AP.AP_Branch()
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_PeriodDate()
        Me.dgvControl = New Welvotro.Libs.JS_GridControl()
        Me.dgvView = New Welvotro.Libs.JS_GridView()
        Me.AP_Item = New Welvotro.AP.AP_PrintListed()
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
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PrintBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Item)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_MPList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_SOList)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Staff)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Object)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Branch1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_PeriodDate1)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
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
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 418)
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
        Me.JS_PrintBar1.TabIndex = 7
        '
        'AP_MPList
        '
        Me.AP_MPList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_MPList.Appearance.Options.UseFont = True
        Me.AP_MPList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_MPList.IsAllowListed = True
        Me.AP_MPList.Location = New System.Drawing.Point(0, 306)
        Me.AP_MPList.Name = "AP_MPList"
        Me.AP_MPList.Size = New System.Drawing.Size(364, 56)
        Me.AP_MPList.TabIndex = 5
        Me.AP_MPList.Text1Name = "Chọn kế hoạch:"
        Me.AP_MPList.Text1Title = "Kế hoạch triển khai"
        Me.AP_MPList.Text2Name = Nothing
        Me.AP_MPList.Text2Title = Nothing
        '
        'AP_SOList
        '
        Me.AP_SOList.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_SOList.Appearance.Options.UseFont = True
        Me.AP_SOList.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_SOList.IsAllowListed = True
        Me.AP_SOList.Location = New System.Drawing.Point(0, 250)
        Me.AP_SOList.Name = "AP_SOList"
        Me.AP_SOList.Size = New System.Drawing.Size(364, 56)
        Me.AP_SOList.TabIndex = 4
        Me.AP_SOList.Text1Name = "Chọn đơn hàng:"
        Me.AP_SOList.Text1Title = "Đơn hàng"
        Me.AP_SOList.Text2Name = Nothing
        Me.AP_SOList.Text2Title = Nothing
        '
        'AP_Staff
        '
        Me.AP_Staff.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Staff.Appearance.Options.UseFont = True
        Me.AP_Staff.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Staff.IsAllowListed = True
        Me.AP_Staff.Location = New System.Drawing.Point(0, 194)
        Me.AP_Staff.Name = "AP_Staff"
        Me.AP_Staff.Size = New System.Drawing.Size(364, 56)
        Me.AP_Staff.TabIndex = 3
        Me.AP_Staff.Text1Name = "Chọn nhân viên:"
        Me.AP_Staff.Text1Title = "Nhân viên kiểm hàng"
        Me.AP_Staff.Text2Name = Nothing
        Me.AP_Staff.Text2Title = Nothing
        '
        'AP_Object
        '
        Me.AP_Object.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Object.Appearance.Options.UseFont = True
        Me.AP_Object.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Object.IsAllowListed = True
        Me.AP_Object.Location = New System.Drawing.Point(0, 138)
        Me.AP_Object.Name = "AP_Object"
        Me.AP_Object.Size = New System.Drawing.Size(364, 56)
        Me.AP_Object.TabIndex = 2
        Me.AP_Object.Text1Name = "Chọn đối tượng:"
        Me.AP_Object.Text1Title = "Đối tượng"
        Me.AP_Object.Text2Name = Nothing
        Me.AP_Object.Text2Title = Nothing
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 58)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(364, 80)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "In nhóm theo từng Đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = True
        Me.AP_PeriodDate1.Date2Enable = True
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
        Me.dgvView.MouseMoving = False
        Me.dgvView.Name = "dgvView"
        '
        'AP_Item
        '
        Me.AP_Item.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Item.Appearance.Options.UseFont = True
        Me.AP_Item.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Item.IsAllowListed = True
        Me.AP_Item.Location = New System.Drawing.Point(0, 362)
        Me.AP_Item.Name = "AP_Item"
        Me.AP_Item.Size = New System.Drawing.Size(364, 56)
        Me.AP_Item.TabIndex = 6
        Me.AP_Item.Text1Name = "Chọn mặt hàng:"
        Me.AP_Item.Text1Title = "Mặt hàng:"
        Me.AP_Item.Text2Name = Nothing
        Me.AP_Item.Text2Title = Nothing
        '
        'QC_rptItem
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 501)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.IsShowed = False
        Me.Name = "QC_rptItem"
        Me.Text = "Báo cáo kiểm hàng tổng hợp"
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
    Friend WithEvents AP_Staff As AP.AP_PrintListed
    Friend WithEvents AP_Branch1 As AP.AP_Branch
    Friend WithEvents AP_Object As AP.AP_PrintListed
    Friend WithEvents AP_MPList As AP.AP_PrintListed
    Friend WithEvents AP_SOList As AP.AP_PrintListed
    Friend WithEvents AP_Item As AP.AP_PrintListed
End Class
