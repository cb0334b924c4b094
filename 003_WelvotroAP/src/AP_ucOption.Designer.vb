<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucOption
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl przesłania metodę dispose, aby wyczyścić listę składników.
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

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnl = New Welvotro.Libs.JS_PanelControl()
        Me.optGroup = New Welvotro.Libs.JS_RadioGroup()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.lblLine = New DevExpress.XtraEditors.LabelControl()
        Me.pnl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkCheck = New Welvotro.Libs.JS_CheckBox()
        Me.lblTitle = New Welvotro.Libs.JS_Label()
        Me.lblMargin = New Welvotro.Libs.JS_Label()
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl.SuspendLayout()
        CType(Me.optGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl1.SuspendLayout()
        CType(Me.chkCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.optGroup)
        Me.pnl.Controls.Add(Me.lblLine)
        Me.pnl.Controls.Add(Me.pnl1)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.IsCanEdit = False
        Me.pnl.Location = New System.Drawing.Point(2, 2)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(402, 45)
        Me.pnl.TabIndex = 0
        Me.pnl.Value = CType(0, Byte)
        '
        'optGroup
        '
        Me.optGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optGroup.EditValue = CType(0, Short)
        Me.optGroup.EnterMoveNextControl = True
        Me.optGroup.IsCanEdit = False
        Me.optGroup.Location = New System.Drawing.Point(2, 20)
        Me.optGroup.Name = "optGroup"
        Me.optGroup.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optGroup.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGroup.Properties.Appearance.Options.UseBackColor = True
        Me.optGroup.Properties.Appearance.Options.UseFont = True
        Me.optGroup.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optGroup.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optGroup.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.optGroup.Size = New System.Drawing.Size(398, 23)
        Me.optGroup.TabIndex = 0
        Me.optGroup.ToolTipController = Me.ToolTipController1
        '
        'lblLine
        '
        Me.lblLine.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.LineVisible = True
        Me.lblLine.Location = New System.Drawing.Point(2, 17)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(398, 3)
        Me.lblLine.TabIndex = 1
        '
        'pnl1
        '
        Me.pnl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnl1.Appearance.Options.UseBackColor = True
        Me.pnl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl1.Controls.Add(Me.chkCheck)
        Me.pnl1.Controls.Add(Me.lblTitle)
        Me.pnl1.Controls.Add(Me.lblMargin)
        Me.pnl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl1.IsCanEdit = False
        Me.pnl1.Location = New System.Drawing.Point(2, 2)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(398, 15)
        Me.pnl1.TabIndex = 0
        Me.pnl1.Value = CType(0, Byte)
        '
        'chkCheck
        '
        Me.chkCheck.AutoSizeInLayoutControl = True
        Me.chkCheck.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkCheck.EnterMoveNextControl = True
        Me.chkCheck.IsCanEdit = False
        Me.chkCheck.Location = New System.Drawing.Point(341, 0)
        Me.chkCheck.Name = "chkCheck"
        Me.chkCheck.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCheck.Properties.Appearance.Options.UseFont = True
        Me.chkCheck.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.chkCheck.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkCheck.Properties.AutoHeight = False
        Me.chkCheck.Properties.AutoWidth = True
        Me.chkCheck.Properties.Caption = "Check"
        Me.chkCheck.Size = New System.Drawing.Size(57, 15)
        Me.chkCheck.TabIndex = 1
        Me.chkCheck.Value = 0
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitle.Location = New System.Drawing.Point(10, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(24, 14)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Title"
        '
        'lblMargin
        '
        Me.lblMargin.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMargin.Appearance.Options.UseFont = True
        Me.lblMargin.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblMargin.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblMargin.Location = New System.Drawing.Point(0, 0)
        Me.lblMargin.Name = "lblMargin"
        Me.lblMargin.Size = New System.Drawing.Size(10, 15)
        Me.lblMargin.TabIndex = 2
        '
        'AP_ucOption
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl)
        Me.Name = "AP_ucOption"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(406, 49)
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl.ResumeLayout(False)
        CType(Me.optGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl1.ResumeLayout(False)
        Me.pnl1.PerformLayout()
        CType(Me.chkCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl As Welvotro.Libs.JS_PanelControl
    Friend WithEvents pnl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents chkCheck As Welvotro.Libs.JS_CheckBox
    Friend WithEvents lblTitle As Welvotro.Libs.JS_Label
    Friend WithEvents optGroup As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents lblMargin As Welvotro.Libs.JS_Label
    Friend WithEvents lblLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController

End Class
