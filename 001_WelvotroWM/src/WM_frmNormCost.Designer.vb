<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WM_frmNormCost
    Inherits Welvotro.OM.OM_frmOutsidePrice

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnExcel2 = New Welvotro.Libs.JS_Button()
        Me.chkIsBranch = New Welvotro.Libs.JS_CheckBox()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbList, pages and tools
        '
        Me.grbList.Text = "BẢNG GIÁ NGUYÊN LIỆU"
        Me.pageDoc.Text = "Bảng giá NL"
        Me.pageItem.Text = "Nguyên liệu"
        Me.pageObj.Text = "Nhà cung cấp"
        Me.btnMulti.Text = "Chọn nhanh nguyên liệu"
        Me.grbTool.Controls.Add(Me.btnExcel2)
        Me.pageGeneral.Controls.Add(Me.chkIsBranch)
        '
        'btnExcel2
        '
        Me.btnExcel2.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel2.ImageOptions.Image = My.Resources.Resources.Excel
        Me.btnExcel2.IsCanEdit = False
        Me.btnExcel2.MenuStrip = Nothing
        Me.btnExcel2.Name = "btnExcel2"
        Me.btnExcel2.TabIndex = 2
        Me.btnExcel2.Text = "Nhận đối tượng từ Excel"
        '
        'chkIsBranch
        '
        Me.chkIsBranch.EnterMoveNextControl = True
        Me.chkIsBranch.IsCanEdit = True
        Me.chkIsBranch.Name = "chkIsBranch"
        Me.chkIsBranch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBranch.Properties.Appearance.Options.UseFont = True
        Me.chkIsBranch.Properties.AutoHeight = False
        Me.chkIsBranch.Properties.AutoWidth = True
        Me.chkIsBranch.Properties.Caption = "Áp dụng riêng"
        Me.chkIsBranch.Size = New System.Drawing.Size(101, 20)
        Me.chkIsBranch.TabIndex = 18
        Me.chkIsBranch.TabStop = False
        Me.chkIsBranch.ToolTip = "Không tick: Áp dụng cho tất cả đơn vị" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Có Tick: Áp dụng riêng cho Đơn vị trên bảng giá"
        Me.chkIsBranch.Value = 0
        '
        'WM_frmNormCost
        '
        Me.Name = "WM_frmNormCost"
        Me.Text = "Bảng giá nguyên liệu"
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExcel2 As Libs.JS_Button
    Friend WithEvents chkIsBranch As Libs.JS_CheckBox
End Class
