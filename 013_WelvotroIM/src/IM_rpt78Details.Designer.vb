<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IM_rpt78Details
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
        Me.components = New System.ComponentModel.Container
        Me.pnlInfo = New Welvotro.Libs.JS_PanelControl
        Me.btnPrint = New Welvotro.Libs.JS_Button
        Me.txtIdentityID = New Welvotro.Libs.JS_TextBox
        Me.JS_Label1 = New Welvotro.Libs.JS_Label
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl
        Me.dgbGrid = New Welvotro.Libs.JS_GridBand
        Me.dgcInfo = New Welvotro.Libs.JS_GridControl
        Me.dgbInfo = New Welvotro.Libs.JS_GridBand
        CType(Me.pnlInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo.SuspendLayout()
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlInfo
        '
        Me.pnlInfo.Controls.Add(Me.btnPrint)
        Me.pnlInfo.Controls.Add(Me.txtIdentityID)
        Me.pnlInfo.Controls.Add(Me.JS_Label1)
        Me.pnlInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlInfo.IsCanEdit = False
        Me.pnlInfo.Location = New System.Drawing.Point(3, 3)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(1078, 40)
        Me.pnlInfo.TabIndex = 0
        Me.pnlInfo.Value = CType(0, Byte)
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Appearance.Options.UseFont = True
        Me.btnPrint.DropDownArrowStyle = CType(2, DevExpress.XtraEditors.DropDownArrowStyle)
        Me.btnPrint.ImageOptions.Image = My.Resources.Resources.Print2
        Me.btnPrint.IsCanEdit = False
        Me.btnPrint.Location = New System.Drawing.Point(1042, 14)
        Me.btnPrint.MenuStrip = Nothing
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(23, 23)
        Me.btnPrint.TabIndex = 6
        Me.btnPrint.ToolTip = "In lại nhãn mã định danh, theo số tồn kho hiện tại"
        '
        'txtIdentityID
        '
        Me.txtIdentityID.EditValue = ""
        Me.txtIdentityID.EnterMoveNextControl = True
        Me.txtIdentityID.IsASCII = False
        Me.txtIdentityID.IsCanEdit = False
        Me.txtIdentityID.Location = New System.Drawing.Point(98, 10)
        Me.txtIdentityID.Name = "txtIdentityID"
        Me.txtIdentityID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentityID.Properties.Appearance.Options.UseFont = True
        Me.txtIdentityID.Size = New System.Drawing.Size(150, 20)
        Me.txtIdentityID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Mã định danh:"
        '
        'dgcGrid
        '
        Me.dgcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcGrid.Location = New System.Drawing.Point(3, 243)
        Me.dgcGrid.MainView = Me.dgbGrid
        Me.dgcGrid.Name = "dgcGrid"
        Me.dgcGrid.Size = New System.Drawing.Size(1078, 503)
        Me.dgcGrid.TabIndex = 2
        Me.dgcGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbGrid})
        '
        'dgbGrid
        '
        Me.dgbGrid.GridControl = Me.dgcGrid
        Me.dgbGrid.IsCustomSelection = False
        Me.dgbGrid.Name = "dgbGrid"
        '
        'dgcInfo
        '
        Me.dgcInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgcInfo.Location = New System.Drawing.Point(3, 43)
        Me.dgcInfo.MainView = Me.dgbInfo
        Me.dgcInfo.Name = "dgcInfo"
        Me.dgcInfo.Size = New System.Drawing.Size(1078, 200)
        Me.dgcInfo.TabIndex = 1
        Me.dgcInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbInfo})
        '
        'dgbInfo
        '
        Me.dgbInfo.GridControl = Me.dgcInfo
        Me.dgbInfo.IsCustomSelection = False
        Me.dgbInfo.Name = "dgbInfo"
        '
        'IM_rpt78Details
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.dgcGrid)
        Me.Controls.Add(Me.dgcInfo)
        Me.Controls.Add(Me.pnlInfo)
        Me.Name = "IM_rpt78Details"
        Me.Text = "Thông tin mã định danh"
        CType(Me.pnlInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlInfo As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtIdentityID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcGrid As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbGrid As Welvotro.Libs.JS_GridBand
    Friend WithEvents dgcInfo As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbInfo As Welvotro.Libs.JS_GridBand
    Friend WithEvents btnPrint As Welvotro.Libs.JS_Button
End Class
