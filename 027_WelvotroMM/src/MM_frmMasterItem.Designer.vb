<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmMasterItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmMasterItem))
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        Me.btnRQ = New Welvotro.Libs.JS_Button()
        Me.btnClose = New Welvotro.Libs.JS_Button()
        Me.btnSave = New Welvotro.Libs.JS_Button()
        Me.btnIV = New Welvotro.Libs.JS_Button()
        Me.btnMP = New Welvotro.Libs.JS_Button()
        Me.txtRemark1 = New Welvotro.Libs.JS_TextBox()
        Me.txtRemark2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.dgcRQ = New Welvotro.Libs.JS_GridControl()
        Me.dgvRQ = New Welvotro.Libs.JS_GridView()
        Me.dgcMP = New Welvotro.Libs.JS_GridControl()
        Me.dgvMP = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcRQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.Controls.Add(Me.btnRQ)
        Me.JS_GroupControl1.Controls.Add(Me.btnClose)
        Me.JS_GroupControl1.Controls.Add(Me.btnSave)
        Me.JS_GroupControl1.Controls.Add(Me.btnIV)
        Me.JS_GroupControl1.Controls.Add(Me.btnMP)
        Me.JS_GroupControl1.Controls.Add(Me.txtRemark1)
        Me.JS_GroupControl1.Controls.Add(Me.txtRemark2)
        Me.JS_GroupControl1.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_GroupControl1.IsCanEdit = False
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1045, 84)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0, Byte)
        '
        'btnRQ
        '
        Me.btnRQ.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRQ.Appearance.Options.UseFont = True
        Me.btnRQ.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnRQ.ImageOptions.Image = CType(resources.GetObject("btnRQ.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRQ.IsCanEdit = False
        Me.btnRQ.Location = New System.Drawing.Point(557, 50)
        Me.btnRQ.MenuStrip = Nothing
        Me.btnRQ.Name = "btnRQ"
        Me.btnRQ.Size = New System.Drawing.Size(70, 23)
        Me.btnRQ.TabIndex = 3
        Me.btnRQ.Text = "Nhu cầu"
        Me.btnRQ.Text1 = Nothing
        Me.btnRQ.Text2 = Nothing
        '
        'btnClose
        '
        Me.btnClose.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Appearance.Options.UseFont = True
        Me.btnClose.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnClose.ImageOptions.Image = CType(resources.GetObject("btnClose.ImageOptions.Image"), System.Drawing.Image)
        Me.btnClose.IsCanEdit = False
        Me.btnClose.Location = New System.Drawing.Point(964, 50)
        Me.btnClose.MenuStrip = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(70, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Đóng"
        Me.btnClose.Text1 = Nothing
        Me.btnClose.Text2 = Nothing
        '
        'btnSave
        '
        Me.btnSave.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Appearance.Options.UseFont = True
        Me.btnSave.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSave.ImageOptions.Image = CType(resources.GetObject("btnSave.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSave.IsCanEdit = False
        Me.btnSave.Location = New System.Drawing.Point(888, 50)
        Me.btnSave.MenuStrip = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Lưu"
        Me.btnSave.Text1 = Nothing
        Me.btnSave.Text2 = Nothing
        '
        'btnIV
        '
        Me.btnIV.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIV.Appearance.Options.UseFont = True
        Me.btnIV.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIV.ImageOptions.Image = CType(resources.GetObject("btnIV.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIV.IsCanEdit = False
        Me.btnIV.Location = New System.Drawing.Point(733, 50)
        Me.btnIV.MenuStrip = Nothing
        Me.btnIV.Name = "btnIV"
        Me.btnIV.Size = New System.Drawing.Size(70, 23)
        Me.btnIV.TabIndex = 5
        Me.btnIV.Text = "Trừ kho"
        Me.btnIV.Text1 = Nothing
        Me.btnIV.Text2 = Nothing
        '
        'btnMP
        '
        Me.btnMP.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMP.Appearance.Options.UseFont = True
        Me.btnMP.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnMP.ImageOptions.Image = CType(resources.GetObject("btnMP.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMP.IsCanEdit = False
        Me.btnMP.Location = New System.Drawing.Point(633, 50)
        Me.btnMP.MenuStrip = Nothing
        Me.btnMP.Name = "btnMP"
        Me.btnMP.Size = New System.Drawing.Size(94, 23)
        Me.btnMP.TabIndex = 4
        Me.btnMP.Text = "Hoạch định"
        Me.btnMP.Text1 = Nothing
        Me.btnMP.Text2 = Nothing
        '
        'txtRemark1
        '
        Me.txtRemark1.EditValue = ""
        Me.txtRemark1.EnterMoveNextControl = True
        Me.txtRemark1.IsASCII = False
        Me.txtRemark1.IsCanEdit = True
        Me.txtRemark1.Location = New System.Drawing.Point(76, 30)
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Properties.MaxLength = 250
        Me.txtRemark1.Size = New System.Drawing.Size(475, 20)
        Me.txtRemark1.TabIndex = 1
        '
        'txtRemark2
        '
        Me.txtRemark2.EditValue = ""
        Me.txtRemark2.EnterMoveNextControl = True
        Me.txtRemark2.IsASCII = False
        Me.txtRemark2.IsCanEdit = True
        Me.txtRemark2.Location = New System.Drawing.Point(76, 53)
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Properties.MaxLength = 250
        Me.txtRemark2.Size = New System.Drawing.Size(475, 20)
        Me.txtRemark2.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(17, 34)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Nội dung:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'dgcRQ
        '
        Me.dgcRQ.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgcRQ.Location = New System.Drawing.Point(3, 87)
        Me.dgcRQ.MainView = Me.dgvRQ
        Me.dgcRQ.Name = "dgcRQ"
        Me.dgcRQ.Size = New System.Drawing.Size(1045, 200)
        Me.dgcRQ.TabIndex = 0
        Me.dgcRQ.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvRQ})
        '
        'dgvRQ
        '
        Me.dgvRQ.ColumnCheck = CType(resources.GetObject("dgvRQ.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvRQ.GridControl = Me.dgcRQ
        Me.dgvRQ.GridID = Nothing
        Me.dgvRQ.IsCopyRight = False
        Me.dgvRQ.IsEnterFocus = False
        Me.dgvRQ.IsRowHeader = True
        Me.dgvRQ.MenuID = ""
        Me.dgvRQ.MouseMoving = False
        Me.dgvRQ.Name = "dgvRQ"
        Me.dgvRQ.SetFocusCol = 0
        '
        'dgcMP
        '
        Me.dgcMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcMP.Location = New System.Drawing.Point(3, 287)
        Me.dgcMP.MainView = Me.dgvMP
        Me.dgcMP.Name = "dgcMP"
        Me.dgcMP.Size = New System.Drawing.Size(1045, 274)
        Me.dgcMP.TabIndex = 1
        Me.dgcMP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvMP})
        '
        'dgvMP
        '
        Me.dgvMP.ColumnCheck = CType(resources.GetObject("dgvMP.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvMP.GridControl = Me.dgcMP
        Me.dgvMP.GridID = Nothing
        Me.dgvMP.IsCopyRight = False
        Me.dgvMP.IsEnterFocus = False
        Me.dgvMP.IsRowHeader = True
        Me.dgvMP.MenuID = ""
        Me.dgvMP.MouseMoving = False
        Me.dgvMP.Name = "dgvMP"
        Me.dgvMP.SetFocusCol = 0
        '
        'MM_frmMasterItem
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1051, 564)
        Me.Controls.Add(Me.dgcMP)
        Me.Controls.Add(Me.dgcRQ)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Name = "MM_frmMasterItem"
        Me.Text = "Kế hoạch triển khai"
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(False)
        Me.JS_GroupControl1.PerformLayout()
        CType(Me.txtRemark1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcRQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents dgcRQ As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvRQ As Welvotro.Libs.JS_GridView
    Friend WithEvents dgcMP As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvMP As Welvotro.Libs.JS_GridView
    Friend WithEvents txtRemark1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtRemark2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents btnRQ As Welvotro.Libs.JS_Button
    Friend WithEvents btnClose As Welvotro.Libs.JS_Button
    Friend WithEvents btnSave As Welvotro.Libs.JS_Button
    Friend WithEvents btnIV As Welvotro.Libs.JS_Button
    Friend WithEvents btnMP As Welvotro.Libs.JS_Button
End Class
