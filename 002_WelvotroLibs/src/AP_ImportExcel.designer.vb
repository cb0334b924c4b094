<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ImportExcel
    Inherits Welvotro.Libs.JS_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_ImportExcel))
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar
        Me.tabXtra = New DevExpress.XtraTab.XtraTabControl
        Me.pageSource = New DevExpress.XtraTab.XtraTabPage
        Me.chkExcelExcel = New Welvotro.Libs.JS_CheckBox
        Me.btnExcel2 = New Welvotro.Libs.JS_Button
        Me.btnBrowse = New Welvotro.Libs.JS_Button
        Me.txtFile = New Welvotro.Libs.JS_TextBox
        Me.pageSheet = New DevExpress.XtraTab.XtraTabPage
        Me.dgvControl = New Welvotro.Libs.JS_GridControl
        Me.dgvSheet = New Welvotro.Libs.JS_GridView
        CType(Me.tabXtra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabXtra.SuspendLayout()
        Me.pageSource.SuspendLayout()
        CType(Me.chkExcelExcel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSheet.SuspendLayout()
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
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
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Lấy mẫu"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 240)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = My.Resources.Resources.Excel
        Me.JS_ActionBar1.SaveText = "Đọc Excel"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(488, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'tabXtra
        '
        Me.tabXtra.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabXtra.Location = New System.Drawing.Point(3, 3)
        Me.tabXtra.Name = "tabXtra"
        Me.tabXtra.SelectedTabPage = Me.pageSource
        Me.tabXtra.Size = New System.Drawing.Size(488, 231)
        Me.tabXtra.TabIndex = 2
        Me.tabXtra.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageSource, Me.pageSheet})
        '
        'pageSource
        '
        Me.pageSource.Controls.Add(Me.chkExcelExcel)
        Me.pageSource.Controls.Add(Me.btnExcel2)
        Me.pageSource.Controls.Add(Me.btnBrowse)
        Me.pageSource.Controls.Add(Me.txtFile)
        Me.pageSource.Name = "pageSource"
        Me.pageSource.Size = New System.Drawing.Size(486, 205)
        Me.pageSource.Text = "Nguồn dữ liệu"
        '
        'chkExcelExcel
        '
        Me.chkExcelExcel.EnterMoveNextControl = True
        Me.chkExcelExcel.IsCanEdit = False
        Me.chkExcelExcel.Location = New System.Drawing.Point(13, 99)
        Me.chkExcelExcel.Name = "chkExcelExcel"
        Me.chkExcelExcel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcelExcel.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.chkExcelExcel.Properties.Appearance.Options.UseFont = True
        Me.chkExcelExcel.Properties.Appearance.Options.UseForeColor = True
        Me.chkExcelExcel.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkExcelExcel.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkExcelExcel.Properties.AutoHeight = False
        Me.chkExcelExcel.Properties.AutoWidth = True
        Me.chkExcelExcel.Properties.Caption = "Phần mềm sẽ đóng tất cả file Excel đang mở, trước khi nhấn Đọc Excel"
        Me.chkExcelExcel.Size = New System.Drawing.Size(417, 20)
        Me.chkExcelExcel.TabIndex = 10
        Me.chkExcelExcel.Value = 0
        '
        'btnExcel2
        '
        Me.btnExcel2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel2.ImageOptions.Image = CType(resources.GetObject("btnExcel2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExcel2.IsCanEdit = False
        Me.btnExcel2.Location = New System.Drawing.Point(13, 166)
        Me.btnExcel2.MenuStrip = Nothing
        Me.btnExcel2.Name = "btnExcel2"
        Me.btnExcel2.Size = New System.Drawing.Size(116, 23)
        Me.btnExcel2.TabIndex = 7
        Me.btnExcel2.Text = "Lấy Excel mẫu"
        '
        'btnBrowse
        '
        Me.btnBrowse.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBrowse.IsCanEdit = False
        Me.btnBrowse.Location = New System.Drawing.Point(448, 73)
        Me.btnBrowse.MenuStrip = Nothing
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(20, 20)
        Me.btnBrowse.TabIndex = 3
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.ToolTip = "Nhấn để chọn File nguồn dữ liệu"
        '
        'txtFile
        '
        Me.txtFile.EditValue = ""
        Me.txtFile.EnterMoveNextControl = True
        Me.txtFile.IsASCII = False
        Me.txtFile.IsCanEdit = False
        Me.txtFile.Location = New System.Drawing.Point(13, 73)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(433, 20)
        Me.txtFile.TabIndex = 2
        '
        'pageSheet
        '
        Me.pageSheet.Controls.Add(Me.dgvControl)
        Me.pageSheet.Name = "pageSheet"
        Me.pageSheet.Size = New System.Drawing.Size(486, 205)
        Me.pageSheet.Text = "Danh sách Sheet"
        '
        'dgvControl
        '
        Me.dgvControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvControl.Location = New System.Drawing.Point(0, 0)
        Me.dgvControl.MainView = Me.dgvSheet
        Me.dgvControl.Name = "dgvControl"
        Me.dgvControl.Size = New System.Drawing.Size(486, 205)
        Me.dgvControl.TabIndex = 0
        Me.dgvControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSheet})
        '
        'dgvSheet
        '
        Me.dgvSheet.GridControl = Me.dgvControl
        Me.dgvSheet.Name = "dgvSheet"
        '
        'AP_ImportExcel
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 281)
        Me.Controls.Add(Me.tabXtra)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "AP_ImportExcel"
        Me.Text = "Nhập khẩu dữ liệu"
        CType(Me.tabXtra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabXtra.ResumeLayout(False)
        Me.pageSource.ResumeLayout(False)
        Me.pageSource.PerformLayout()
        CType(Me.chkExcelExcel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSheet.ResumeLayout(False)
        CType(Me.dgvControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents tabXtra As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageSource As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnBrowse As Welvotro.Libs.JS_Button
    Friend WithEvents txtFile As Welvotro.Libs.JS_TextBox
    Friend WithEvents pageSheet As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgvControl As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvSheet As Welvotro.Libs.JS_GridView
    Friend WithEvents btnExcel2 As Welvotro.Libs.JS_Button
    Friend WithEvents chkExcelExcel As Welvotro.Libs.JS_CheckBox
End Class
