<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmCapacityCopy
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmCapacityCopy))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtMachineID = New Welvotro.Libs.JS_TextBox()
        Me.txtMachineName1 = New Welvotro.Libs.JS_TextBox()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMachineName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMachineID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(533, 44)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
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
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(3, 420)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.apply_16x16
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Exec"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(533, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(3, 47)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(533, 373)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        Me.dgvList.OptionsView.ShowViewCaption = True
        Me.dgvList.ViewCaption = "Đến máy được chọn trong danh sách"
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(10, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(98, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Sao chép từ máy:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtMachineID
        '
        Me.txtMachineID.Enabled = False
        Me.txtMachineID.EnterMoveNextControl = True
        Me.txtMachineID.IsASCII = False
        Me.txtMachineID.IsCanEdit = False
        Me.txtMachineID.Location = New System.Drawing.Point(114, 12)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineID.Properties.Appearance.Options.UseFont = True
        Me.txtMachineID.Size = New System.Drawing.Size(100, 20)
        Me.txtMachineID.TabIndex = 1
        '
        'txtMachineName1
        '
        Me.txtMachineName1.Enabled = False
        Me.txtMachineName1.EnterMoveNextControl = True
        Me.txtMachineName1.IsASCII = False
        Me.txtMachineName1.IsCanEdit = False
        Me.txtMachineName1.Location = New System.Drawing.Point(220, 12)
        Me.txtMachineName1.Name = "txtMachineName1"
        Me.txtMachineName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineName1.Properties.Appearance.Options.UseFont = True
        Me.txtMachineName1.Size = New System.Drawing.Size(300, 20)
        Me.txtMachineName1.TabIndex = 2
        '
        'MM_frmCapacityCopy2
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 461)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "MM_frmCapacityCopy2"
        Me.Text = "Sao chép năng suất máy "
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMachineName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents txtMachineName1 As Libs.JS_TextBox
    Friend WithEvents txtMachineID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
End Class
