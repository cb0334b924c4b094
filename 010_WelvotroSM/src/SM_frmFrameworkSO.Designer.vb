<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SM_frmFrameworkSO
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SM_frmFrameworkSO))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.nudtPerClosed = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.nudvPrintStatus = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudvPrintMenu = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudtChangeUnit = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudtChangeQty = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtTransName = New Welvotro.Libs.JS_TextBox()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgbList = New Welvotro.Libs.JS_GridBand()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.nudtPerClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudvPrintStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudvPrintMenu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtChangeUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudtChangeQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.nudtPerClosed)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.nudvPrintStatus)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudvPrintMenu)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.nudtChangeUnit)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudtChangeQty)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtTransName)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(984, 109)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'nudtPerClosed
        '
        Me.nudtPerClosed.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudtPerClosed.EnterMoveNextControl = True
        Me.nudtPerClosed.FormatString = "N0"
        Me.nudtPerClosed.IsCanEdit = True
        Me.nudtPerClosed.Location = New System.Drawing.Point(385, 79)
        Me.nudtPerClosed.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudtPerClosed.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudtPerClosed.Name = "nudtPerClosed"
        Me.nudtPerClosed.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudtPerClosed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudtPerClosed.Properties.Appearance.Options.UseFont = True
        Me.nudtPerClosed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudtPerClosed.Properties.DisplayFormat.FormatString = "N0"
        Me.nudtPerClosed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudtPerClosed.Properties.EditFormat.FormatString = "N0"
        Me.nudtPerClosed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudtPerClosed.Properties.ShowCloseButton = True
        Me.nudtPerClosed.Size = New System.Drawing.Size(50, 20)
        Me.nudtPerClosed.TabIndex = 7
        Me.nudtPerClosed.ToolTip = "0 - Không đóng tự động" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">1 - % hoàn thành sẽ đóng"
        '
        'JS_Label7
        '
        Me.JS_Label7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label7.Appearance.Options.UseFont = True
        Me.JS_Label7.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(365, 14)
        Me.JS_Label7.TabIndex = 6
        Me.JS_Label7.Text = "Tự động đóng, khi tình trạng thực hiện đơn đ.hàng đạt mức (%):"
        '
        'nudvPrintStatus
        '
        Me.nudvPrintStatus.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudvPrintStatus.EnterMoveNextControl = True
        Me.nudvPrintStatus.FormatString = "N0"
        Me.nudvPrintStatus.IsCanEdit = True
        Me.nudvPrintStatus.Location = New System.Drawing.Point(748, 56)
        Me.nudvPrintStatus.MaxValue = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudvPrintStatus.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudvPrintStatus.Name = "nudvPrintStatus"
        Me.nudvPrintStatus.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudvPrintStatus.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudvPrintStatus.Properties.Appearance.Options.UseFont = True
        Me.nudvPrintStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudvPrintStatus.Properties.DisplayFormat.FormatString = "N0"
        Me.nudvPrintStatus.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudvPrintStatus.Properties.EditFormat.FormatString = "N0"
        Me.nudvPrintStatus.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudvPrintStatus.Properties.ShowCloseButton = True
        Me.nudvPrintStatus.Size = New System.Drawing.Size(50, 20)
        Me.nudvPrintStatus.TabIndex = 11
        Me.nudvPrintStatus.ToolTip = "1 - Đơn chưa đóng trong kỳ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Đơn lập mới trong kỳ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - Đơn còn hoạt động"
        '
        'JS_Label5
        '
        Me.JS_Label5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label5.Appearance.Options.UseFont = True
        Me.JS_Label5.Location = New System.Drawing.Point(441, 59)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(303, 14)
        Me.JS_Label5.TabIndex = 10
        Me.JS_Label5.Text = "Chế độ mặc định lấy d.sách đ.đ.hàng khi xem báo cáo: "
        '
        'nudvPrintMenu
        '
        Me.nudvPrintMenu.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudvPrintMenu.EnterMoveNextControl = True
        Me.nudvPrintMenu.FormatString = "N0"
        Me.nudvPrintMenu.IsCanEdit = True
        Me.nudvPrintMenu.Location = New System.Drawing.Point(748, 33)
        Me.nudvPrintMenu.MaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudvPrintMenu.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudvPrintMenu.Name = "nudvPrintMenu"
        Me.nudvPrintMenu.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudvPrintMenu.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudvPrintMenu.Properties.Appearance.Options.UseFont = True
        Me.nudvPrintMenu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudvPrintMenu.Properties.DisplayFormat.FormatString = "N0"
        Me.nudvPrintMenu.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudvPrintMenu.Properties.EditFormat.FormatString = "N0"
        Me.nudvPrintMenu.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudvPrintMenu.Properties.ShowCloseButton = True
        Me.nudvPrintMenu.Size = New System.Drawing.Size(50, 20)
        Me.nudvPrintMenu.TabIndex = 9
        Me.nudvPrintMenu.ToolTip = "1 - Xem/In" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Xem lưới"
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(441, 36)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(290, 14)
        Me.JS_Label4.TabIndex = 8
        Me.JS_Label4.Text = "Chế độ xem báo cáo mặc định cho Menu chuột phải:"
        '
        'nudtChangeUnit
        '
        Me.nudtChangeUnit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudtChangeUnit.EnterMoveNextControl = True
        Me.nudtChangeUnit.FormatString = "N0"
        Me.nudtChangeUnit.IsCanEdit = True
        Me.nudtChangeUnit.Location = New System.Drawing.Point(385, 56)
        Me.nudtChangeUnit.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudtChangeUnit.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudtChangeUnit.Name = "nudtChangeUnit"
        Me.nudtChangeUnit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudtChangeUnit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudtChangeUnit.Properties.Appearance.Options.UseFont = True
        Me.nudtChangeUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudtChangeUnit.Properties.DisplayFormat.FormatString = "N0"
        Me.nudtChangeUnit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudtChangeUnit.Properties.EditFormat.FormatString = "N0"
        Me.nudtChangeUnit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudtChangeUnit.Properties.ShowCloseButton = True
        Me.nudtChangeUnit.Size = New System.Drawing.Size(50, 20)
        Me.nudtChangeUnit.TabIndex = 5
        Me.nudtChangeUnit.ToolTip = "0 - Cấm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - Cho phép"
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(15, 59)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(357, 14)
        Me.JS_Label3.TabIndex = 4
        Me.JS_Label3.Text = "Cho phép ""thay đổi đơn giá"" sau khi phiếu đã được thừa hưởng: "
        '
        'nudtChangeQty
        '
        Me.nudtChangeQty.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudtChangeQty.EnterMoveNextControl = True
        Me.nudtChangeQty.FormatString = "N0"
        Me.nudtChangeQty.IsCanEdit = True
        Me.nudtChangeQty.Location = New System.Drawing.Point(385, 33)
        Me.nudtChangeQty.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudtChangeQty.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudtChangeQty.Name = "nudtChangeQty"
        Me.nudtChangeQty.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudtChangeQty.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudtChangeQty.Properties.Appearance.Options.UseFont = True
        Me.nudtChangeQty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudtChangeQty.Properties.DisplayFormat.FormatString = "N0"
        Me.nudtChangeQty.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudtChangeQty.Properties.EditFormat.FormatString = "N0"
        Me.nudtChangeQty.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudtChangeQty.Properties.ShowCloseButton = True
        Me.nudtChangeQty.Size = New System.Drawing.Size(50, 20)
        Me.nudtChangeQty.TabIndex = 3
        Me.nudtChangeQty.ToolTip = "0 - Cấm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - Cho phép"
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 36)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(364, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Cho phép ""thay đổi số lượng"" sau khi phiếu đã được thừa hưởng: "
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(59, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Nghiệp vụ:"
        '
        'txtTransName
        '
        Me.txtTransName.EditValue = ""
        Me.txtTransName.Enabled = False
        Me.txtTransName.EnterMoveNextControl = True
        Me.txtTransName.IsASCII = False
        Me.txtTransName.IsCanEdit = False
        Me.txtTransName.Location = New System.Drawing.Point(80, 10)
        Me.txtTransName.Name = "txtTransName"
        Me.txtTransName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransName.Properties.Appearance.Options.UseFont = True
        Me.txtTransName.Size = New System.Drawing.Size(355, 20)
        Me.txtTransName.TabIndex = 1
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(213, 133)
        Me.dgcList.MainView = Me.dgbList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(400, 200)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbList})
        '
        'dgbList
        '
        Me.dgbList.GridControl = Me.dgcList
        Me.dgbList.IsCustomSelection = False
        Me.dgbList.Name = "dgbList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 407)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(984, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'SM_frmFrameworkSO
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 448)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "SM_frmFrameworkSO"
        Me.Text = "Thiết lập thông số"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.nudtPerClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudvPrintStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudvPrintMenu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtChangeUnit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudtChangeQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgbList As Libs.JS_GridBand
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtTransName As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents nudtChangeQty As Libs.JS_CalcEdit
    Friend WithEvents nudtChangeUnit As Libs.JS_CalcEdit
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents nudvPrintMenu As Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents nudvPrintStatus As Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents nudtPerClosed As Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Libs.JS_Label

End Class
