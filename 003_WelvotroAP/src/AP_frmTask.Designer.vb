<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmTask
    Inherits Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmTask))
        Me.JS_ActionBar1 = New Libs.JS_ActionBar()
        Me.txtTasks = New DevExpress.XtraEditors.MemoEdit()
        Me.chkIsAlert = New Libs.JS_CheckBox()
        Me.JS_Label1 = New Libs.JS_Label()
        Me.cldDeadLine = New Libs.JS_DateEdit()
        CType(Me.txtTasks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAlert.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDeadLine.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDeadLine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = False
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(10, 172)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = False
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(436, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'txtTasks
        '
        Me.txtTasks.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTasks.Location = New System.Drawing.Point(10, 10)
        Me.txtTasks.Name = "txtTasks"
        Me.txtTasks.Size = New System.Drawing.Size(436, 123)
        Me.txtTasks.TabIndex = 0
        '
        'chkIsAlert
        '
        Me.chkIsAlert.EnterMoveNextControl = True
        Me.chkIsAlert.IsCanEdit = False
        Me.chkIsAlert.Location = New System.Drawing.Point(14, 142)
        Me.chkIsAlert.Name = "chkIsAlert"
        Me.chkIsAlert.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAlert.Properties.Appearance.Options.UseFont = True
        Me.chkIsAlert.Properties.AutoHeight = False
        Me.chkIsAlert.Properties.AutoWidth = True
        Me.chkIsAlert.Properties.Caption = "Hiện cảnh báo khi gần đến hạn"
        Me.chkIsAlert.Size = New System.Drawing.Size(192, 20)
        Me.chkIsAlert.TabIndex = 2
        Me.chkIsAlert.Text1 = Nothing
        Me.chkIsAlert.Text2 = Nothing
        Me.chkIsAlert.Value = 0
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(288, 145)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(52, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Thời hạn:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'cldDeadLine
        '
        Me.cldDeadLine.EditValue = Nothing
        Me.cldDeadLine.EnterMoveNextControl = True
        Me.cldDeadLine.IsCanEdit = False
        Me.cldDeadLine.Location = New System.Drawing.Point(346, 142)
        Me.cldDeadLine.Name = "cldDeadLine"
        Me.cldDeadLine.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldDeadLine.Properties.Appearance.Options.UseFont = True
        Me.cldDeadLine.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDeadLine.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDeadLine.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDeadLine.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldDeadLine.Size = New System.Drawing.Size(100, 20)
        Me.cldDeadLine.TabIndex = 4
        '
        'AP_frmTask
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 220)
        Me.Controls.Add(Me.cldDeadLine)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.chkIsAlert)
        Me.Controls.Add(Me.txtTasks)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "AP_frmTask"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "Nhiệm vụ"
        CType(Me.txtTasks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAlert.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDeadLine.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDeadLine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtTasks As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents chkIsAlert As Libs.JS_CheckBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cldDeadLine As Libs.JS_DateEdit
End Class
