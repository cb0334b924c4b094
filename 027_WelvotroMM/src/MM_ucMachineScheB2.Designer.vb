<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_ucMachineScheB2
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        dgcStep2 = New Welvotro.Libs.JS_GridControl()
        dgvStep2 = New Welvotro.Libs.JS_GridBanded()
        CType(dgcStep2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(dgvStep2, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' dgcStep2
        ' 
        dgcStep2.Location = New Point(179, 64)
        dgcStep2.MainView = dgvStep2
        dgcStep2.Name = "dgcStep2"
        dgcStep2.Size = New Size(400, 200)
        dgcStep2.TabIndex = 1
        dgcStep2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {dgvStep2})
        ' 
        ' dgvStep2
        ' 
        dgvStep2.CheckSelection = Nothing
        dgvStep2.GridControl = dgcStep2
        dgvStep2.GridID = ""
        dgvStep2.IsCustomSelection = False
        dgvStep2.MenuID = ""
        dgvStep2.Name = "dgvStep2"
        ' 
        ' MM_ucMachineScheB2
        ' 
        AutoScaleDimensions = New SizeF(7F, 14F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(dgcStep2)
        Name = "MM_ucMachineScheB2"
        Size = New Size(759, 328)
        CType(dgcStep2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(dgvStep2, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents dgcStep2 As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvStep2 As Welvotro.Libs.JS_GridBanded

End Class
