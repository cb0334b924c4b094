<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucDateTime
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblTitle = New Welvotro.Libs.JS_Label()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.pnlDate = New Welvotro.Libs.JS_PanelControl()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(59, 14)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Ngày - giờ:"
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = New Date(2020, 1, 27, 0, 0, 0, 0)
        Me.cldDate1.EnterMoveNextControl = True
        Me.cldDate1.IsCanEdit = False
        Me.cldDate1.Location = New System.Drawing.Point(75, 8)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate1.Properties.Appearance.Options.UseFont = True
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate1.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.cldDate1.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.cldDate1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldDate1.Properties.EditFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.cldDate1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldDate1.Properties.Mask.EditMask = "dd/MM/yyyy HH:mm"
        Me.cldDate1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate1.Properties.NullDate = New Date(2030, 12, 31, 23, 49, 24, 0)
        Me.cldDate1.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.cldDate1.Size = New System.Drawing.Size(130, 20)
        Me.cldDate1.TabIndex = 1
        Me.cldDate1.ToolTip = "Từ ngày"
        Me.cldDate1.UpdateSelectionWhenNavigating = True
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = New Date(2020, 1, 27, 0, 0, 0, 0)
        Me.cldDate2.EnterMoveNextControl = True
        Me.cldDate2.IsCanEdit = False
        Me.cldDate2.Location = New System.Drawing.Point(215, 8)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDate2.Properties.Appearance.Options.UseFont = True
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDate2.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.cldDate2.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.cldDate2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldDate2.Properties.EditFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.cldDate2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cldDate2.Properties.Mask.EditMask = "dd/MM/yyyy HH:mm"
        Me.cldDate2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDate2.Properties.NullDate = New Date(2030, 12, 31, 23, 49, 24, 0)
        Me.cldDate2.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.cldDate2.Size = New System.Drawing.Size(130, 20)
        Me.cldDate2.TabIndex = 2
        Me.cldDate2.ToolTip = "Từ ngày"
        Me.cldDate2.UpdateSelectionWhenNavigating = True
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.cldDate2)
        Me.pnlDate.Controls.Add(Me.cldDate1)
        Me.pnlDate.Controls.Add(Me.lblTitle)
        Me.pnlDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDate.IsCanEdit = False
        Me.pnlDate.Location = New System.Drawing.Point(2, 2)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(356, 36)
        Me.pnlDate.TabIndex = 1
        Me.pnlDate.Value = CType(0, Byte)
        '
        'AP_ucDateTime
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlDate)
        Me.Name = "AP_ucDateTime"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(360, 40)
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDate.ResumeLayout(False)
        Me.pnlDate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cldDate1 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents cldDate2 As Welvotro.Libs.JS_DateEdit
    Friend WithEvents pnlDate As Welvotro.Libs.JS_PanelControl
    Friend WithEvents lblTitle As Welvotro.Libs.JS_Label

End Class
