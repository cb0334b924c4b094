<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SM_frmDeliveryCR
    Inherits Welvotro.Libs.JS_Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cldDocumentDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudBaseAmt = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtMemo1 = New Welvotro.Libs.JS_MemoText()
        Me.btnOK = New Welvotro.Libs.JS_Button()
        Me.btnCancel = New Welvotro.Libs.JS_Button()
        Me.SuspendLayout()
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(12, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Text = "Khách hàng:"
        '
        'txtObjectName
        '
        Me.txtObjectName.Location = New System.Drawing.Point(110, 12)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.ReadOnly = True
        Me.txtObjectName.Size = New System.Drawing.Size(330, 20)
        Me.txtObjectName.TabStop = False
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(12, 41)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Text = "Ngày thu:"
        '
        'cldDocumentDate
        '
        Me.cldDocumentDate.Location = New System.Drawing.Point(110, 38)
        Me.cldDocumentDate.Name = "cldDocumentDate"
        Me.cldDocumentDate.Size = New System.Drawing.Size(110, 20)
        Me.cldDocumentDate.TabIndex = 1
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(12, 67)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Text = "Số tiền:"
        '
        'nudBaseAmt
        '
        Me.nudBaseAmt.Location = New System.Drawing.Point(110, 64)
        Me.nudBaseAmt.Name = "nudBaseAmt"
        Me.nudBaseAmt.Size = New System.Drawing.Size(150, 20)
        Me.nudBaseAmt.TabIndex = 2
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(12, 93)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Text = "Diễn giải:"
        '
        'txtMemo1
        '
        Me.txtMemo1.Location = New System.Drawing.Point(110, 90)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Size = New System.Drawing.Size(330, 46)
        Me.txtMemo1.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(254, 148)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "Lập phiếu thu"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(350, 148)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Đóng"
        '
        'SM_frmDeliveryCR
        '
        Me.ClientSize = New System.Drawing.Size(454, 184)
        Me.Controls.Add(Me.JS_Label1)
        Me.Controls.Add(Me.txtObjectName)
        Me.Controls.Add(Me.JS_Label2)
        Me.Controls.Add(Me.cldDocumentDate)
        Me.Controls.Add(Me.JS_Label3)
        Me.Controls.Add(Me.nudBaseAmt)
        Me.Controls.Add(Me.JS_Label4)
        Me.Controls.Add(Me.txtMemo1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "SM_frmDeliveryCR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Thu tiền"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtObjectName As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cldDocumentDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudBaseAmt As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents btnOK As Welvotro.Libs.JS_Button
    Friend WithEvents btnCancel As Welvotro.Libs.JS_Button
End Class
