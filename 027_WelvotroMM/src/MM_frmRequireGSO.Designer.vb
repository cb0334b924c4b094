<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmRequireGSO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmRequireGSO))
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.btnCancel = New Welvotro.Libs.JS_Button()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.btnCalc = New Welvotro.Libs.JS_Button()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtSOID = New DevExpress.XtraEditors.ButtonEdit()
        Me.dgcItem = New Welvotro.Libs.JS_GridControl()
        Me.dgvItem = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnCancel)
        Me.JS_PanelControl1.Controls.Add(Me.btnOK)
        Me.JS_PanelControl1.Controls.Add(Me.btnCalc)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtSOID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(778, 44)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Appearance.Options.UseFont = True
        Me.btnCancel.Appearance.Options.UseImage = True
        Me.btnCancel.Appearance.Options.UseTextOptions = True
        Me.btnCancel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnCancel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCancel.ImageOptions.Image = My.Resources.Resources.home_16x16
        Me.btnCancel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCancel.IsCanEdit = False
        Me.btnCancel.Location = New System.Drawing.Point(699, 10)
        Me.btnCancel.MenuStrip = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Đóng"
        Me.btnCancel.Text1 = Nothing
        Me.btnCancel.Text2 = Nothing
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Appearance.Options.UseFont = True
        Me.btnOK.Appearance.Options.UseImage = True
        Me.btnOK.Appearance.Options.UseTextOptions = True
        Me.btnOK.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnOK.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnOK.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnOK.IsCanEdit = False
        Me.btnOK.Location = New System.Drawing.Point(629, 10)
        Me.btnOK.MenuStrip = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "Chọn"
        Me.btnOK.Text1 = Nothing
        Me.btnOK.Text2 = Nothing
        '
        'btnCalc
        '
        Me.btnCalc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Appearance.Options.UseFont = True
        Me.btnCalc.Appearance.Options.UseImage = True
        Me.btnCalc.Appearance.Options.UseTextOptions = True
        Me.btnCalc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnCalc.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCalc.ImageOptions.Image = My.Resources.Resources.addcalculatedfield_16x16
        Me.btnCalc.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCalc.IsCanEdit = False
        Me.btnCalc.Location = New System.Drawing.Point(240, 10)
        Me.btnCalc.MenuStrip = Nothing
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(60, 24)
        Me.btnCalc.TabIndex = 2
        Me.btnCalc.Text = "Tính"
        Me.btnCalc.Text1 = Nothing
        Me.btnCalc.Text2 = Nothing
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(20, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label1.TabIndex = 1
        Me.JS_Label1.Text = "Đơn hàng:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtSOID
        '
        Me.txtSOID.Location = New System.Drawing.Point(83, 12)
        Me.txtSOID.Name = "txtSOID"
        Me.txtSOID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSOID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSOID.Properties.MaxLength = 15
        Me.txtSOID.Size = New System.Drawing.Size(150, 20)
        Me.txtSOID.TabIndex = 0
        '
        'dgcItem
        '
        Me.dgcItem.Location = New System.Drawing.Point(100, 177)
        Me.dgcItem.MainView = Me.dgvItem
        Me.dgcItem.Name = "dgcItem"
        Me.dgcItem.Size = New System.Drawing.Size(400, 200)
        Me.dgcItem.TabIndex = 1
        Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
        '
        'dgvItem
        '
        Me.dgvItem.ColumnCheck = CType(resources.GetObject("dgvItem.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvItem.GridControl = Me.dgcItem
        Me.dgvItem.GridID = ""
        Me.dgvItem.IsCopyRight = False
        Me.dgvItem.IsEnterFocus = False
        Me.dgvItem.IsRowHeader = True
        Me.dgvItem.MenuID = ""
        Me.dgvItem.MouseMoving = False
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.SetFocusCol = 0
        '
        'MM_frmRequireGSO
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.dgcItem)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "MM_frmRequireGSO"
        Me.Text = "Thừa hưởng từ Đơn hàng"
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtSOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents dgcItem As Libs.JS_GridControl
    Friend WithEvents dgvItem As Libs.JS_GridView
    Friend WithEvents btnCalc As Libs.JS_Button
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtSOID As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnCancel As Libs.JS_Button
    Friend WithEvents btnOK As Libs.JS_Button
End Class
