<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JS_ImportExcel
    Inherits JS_Form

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
        Me.JS_ActionBar1 = New Welvotro.WMS.JS_ActionBar()
        Me.tabXtra = New DevExpress.XtraTab.XtraTabControl()
        Me.pageSource = New Welvotro.WMS.JS_XtraTabPage()
        Me.btnExcel2 = New Welvotro.WMS.JS_Button()
        Me.chkIsUpdate = New Welvotro.WMS.JS_CheckBox()
        Me.btnBrowse = New Welvotro.WMS.JS_Button()
        Me.txtFile = New Welvotro.WMS.JS_TextBox()
        Me.pageSheet = New Welvotro.WMS.JS_XtraTabPage()
        Me.dgcSheet = New Welvotro.WMS.JS_GridControl()
        Me.dgvSheet = New Welvotro.WMS.JS_GridView()
        CType(Me.tabXtra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabXtra.SuspendLayout()
        Me.pageSource.SuspendLayout()
        CType(Me.chkIsUpdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageSheet.SuspendLayout()
        CType(Me.dgcSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = My.Resources.Resources.Add
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = My.Resources.Resources.Home
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = My.Resources.Resources.Ok
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = My.Resources.Resources.Ok
        Me.JS_ActionBar1.EditText = "Lấy mẫu"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 240)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = My.Resources.Resources.Print2
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = My.Resources.Resources.Excel
        Me.JS_ActionBar1.SaveText = "Đọc Excel"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(488, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = My.Resources.Resources.Back
        Me.JS_ActionBar1.UndoText = "Khôi phục"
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
        Me.pageSource.Controls.Add(Me.btnExcel2)
        Me.pageSource.Controls.Add(Me.chkIsUpdate)
        Me.pageSource.Controls.Add(Me.btnBrowse)
        Me.pageSource.Controls.Add(Me.txtFile)
        Me.pageSource.Name = "pageSource"
        Me.pageSource.Size = New System.Drawing.Size(482, 202)
        Me.pageSource.Text = "Nguồn dữ liệu"
        Me.pageSource.Text1 = Nothing
        Me.pageSource.Text2 = Nothing
        '
        'btnExcel2
        '
        Me.btnExcel2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.[Default]
        Me.btnExcel2.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel2.IsCanEdit = False
        Me.btnExcel2.Location = New System.Drawing.Point(13, 166)
        Me.btnExcel2.MenuStrip = Nothing
        Me.btnExcel2.Name = "btnExcel2"
        Me.btnExcel2.Size = New System.Drawing.Size(116, 23)
        Me.btnExcel2.TabIndex = 7
        Me.btnExcel2.Text = "Lấy Excel mẫu"
        '
        'chkIsUpdate
        '
        Me.chkIsUpdate.EnterMoveNextControl = True
        Me.chkIsUpdate.IsCanEdit = False
        Me.chkIsUpdate.Location = New System.Drawing.Point(13, 30)
        Me.chkIsUpdate.Name = "chkIsUpdate"
        Me.chkIsUpdate.Properties.AutoHeight = False
        Me.chkIsUpdate.Properties.AutoWidth = True
        Me.chkIsUpdate.Properties.Caption = "Cập nhật lại thông tin, nếu mã bị trùng"
        Me.chkIsUpdate.Size = New System.Drawing.Size(236, 20)
        Me.chkIsUpdate.TabIndex = 5
        Me.chkIsUpdate.Value = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.[Default]
        Me.btnBrowse.IsCanEdit = False
        Me.btnBrowse.Location = New System.Drawing.Point(448, 79)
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
        Me.txtFile.Location = New System.Drawing.Point(13, 79)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(433, 20)
        Me.txtFile.TabIndex = 2
        '
        'pageSheet
        '
        Me.pageSheet.Controls.Add(Me.dgcSheet)
        Me.pageSheet.Name = "pageSheet"
        Me.pageSheet.Size = New System.Drawing.Size(482, 202)
        Me.pageSheet.Text = "Danh sách Sheet"
        Me.pageSheet.Text1 = Nothing
        Me.pageSheet.Text2 = Nothing
        '
        'dgcSheet
        '
        Me.dgcSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcSheet.Location = New System.Drawing.Point(0, 0)
        Me.dgcSheet.MainView = Me.dgvSheet
        Me.dgcSheet.Name = "dgcSheet"
        Me.dgcSheet.Size = New System.Drawing.Size(482, 202)
        Me.dgcSheet.TabIndex = 0
        Me.dgcSheet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvSheet})
        '
        'dgvSheet
        '
        Me.dgvSheet.CheckSelection = Nothing
        Me.dgvSheet.ColumnCheck = Nothing
        Me.dgvSheet.GridControl = Me.dgcSheet
        Me.dgvSheet.GridID = Nothing
        Me.dgvSheet.IsCopyRight = False
        Me.dgvSheet.IsCustomSelection = False
        Me.dgvSheet.IsEnterFocus = False
        Me.dgvSheet.IsRowHeader = True
        Me.dgvSheet.MenuID = ""
        Me.dgvSheet.MouseMoving = False
        Me.dgvSheet.Name = "dgvSheet"
        Me.dgvSheet.SetFocusCol = 0
        '
        'JS_ImportExcel
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 281)
        Me.Controls.Add(Me.tabXtra)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "JS_ImportExcel"
        Me.Text = "Nhập khẩu dữ liệu"
        CType(Me.tabXtra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabXtra.ResumeLayout(False)
        Me.pageSource.ResumeLayout(False)
        Me.pageSource.PerformLayout()
        CType(Me.chkIsUpdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageSheet.ResumeLayout(False)
        CType(Me.dgcSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_ActionBar1 As Welvotro.WMS.JS_ActionBar
    Friend WithEvents tabXtra As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageSource As Welvotro.WMS.JS_XtraTabPage
    Friend WithEvents btnBrowse As Welvotro.WMS.JS_Button
    Friend WithEvents txtFile As Welvotro.WMS.JS_TextBox
    Friend WithEvents pageSheet As Welvotro.WMS.JS_XtraTabPage
    Friend WithEvents dgcSheet As Welvotro.WMS.JS_GridControl
    Friend WithEvents dgvSheet As Welvotro.WMS.JS_GridView
    Friend WithEvents chkIsUpdate As Welvotro.WMS.JS_CheckBox
    Friend WithEvents btnExcel2 As Welvotro.WMS.JS_Button
End Class
