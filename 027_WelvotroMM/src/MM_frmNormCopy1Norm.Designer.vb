<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_frmNormCopy1Norm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmNormCopy1Norm))
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        CType(Me.dgcList,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtMRowID.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_FindBar1.Appearance.Options.UseFont = true
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.JS_FindBar1.Except = ""
        Me.JS_FindBar1.FindID = ""
        Me.JS_FindBar1.Location = New System.Drawing.Point(663, 3)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = false
        Me.JS_FindBar1.Size = New System.Drawing.Size(350, 481)
        Me.JS_FindBar1.TabIndex = 0
        Me.JS_FindBar1.Where = Nothing
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(91, 58)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(400, 200)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"),System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.MouseMoving = false
        Me.dgvList.Name = "dgvList"
        '
        'txtMRowID
        '
        Me.txtMRowID.Enabled = false
        Me.txtMRowID.EnterMoveNextControl = true
        Me.txtMRowID.IsASCII = false
        Me.txtMRowID.IsCanEdit = false
        Me.txtMRowID.Location = New System.Drawing.Point(794, 10)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMRowID.Properties.Appearance.Options.UseFont = true
        Me.txtMRowID.Size = New System.Drawing.Size(169, 20)
        Me.txtMRowID.TabIndex = 2
        '
        'MM_frmNormCopy1
        '
        Me.Appearance.Options.UseFont = true
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 487)
        Me.Controls.Add(Me.txtMRowID)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_FindBar1)
        Me.IsShowed = false
        Me.Name = "MM_frmNormCopy1"
        Me.Text = "Sao chép định mức"
        CType(Me.dgcList,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtMRowID.Properties,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents txtMRowID As Libs.JS_TextBox
End Class
