''' <summary>
''' The rules of SM's return voucher (ST), opened from its Setup button: SM_frmFrameworkSI's screen without the late-delivery columns.
''' </summary>
Public Class SM_frmFrameworkST : Inherits SM_frmFrameworkSI
    Public Sub New()
        Name = "SM_frmFrameworkST"
        JS_Label3.ToolTip = "Xác nhận xuất  kho" & vbCrLf & "Đã thu/chi/bù trừ công nợ"
        JS_Label2.ToolTip = Nothing
    End Sub
    Protected Overrides Sub GridColumns()
        With dgbList
            .Columns("fChangeItem").Visible = False
            .Columns("fFarDevDate").Visible = False
            .Columns("fFarDeadDate").Visible = False
            .Columns("fMarginPlus").Visible = False
        End With
    End Sub
End Class
