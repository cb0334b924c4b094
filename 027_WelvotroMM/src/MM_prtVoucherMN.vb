' Prints one of two norm reports. On print, the radio group's value picks which stored procedure
' fills the report data, either MM_prtNorm1 or MM_prtNorm2. If that procedure succeeds, the form
' returns OK and shows the report whose ID is that same radio value. The caller must set SessionID
' first, because both procedures receive it.
Imports Welvotro.Libs

''' <summary>
''' In cây định mức
''' </summary>
Public Class MM_prtVoucherMN
    Inherits Libs.JS_Form

    Property SessionID As String

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JS_PrintBar1.GridVisible = False
        JS_PrintBar1.PivotVisible = False

        ' The cost option can be changed only when MenuAllow.iSPC is 0.
        chkIsCost.Enabled = (MenuAllow.iSPC = 0)
    End Sub

#Region "IN ẤN"
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Any value other than "MN1" goes to the second procedure. If the procedure returns False,
        ' printing stops and no report is shown.
        If JS_RadioGroup1.EditValue.Equals("MN1") Then
            If RunSP1() = False Then Return
        Else
            If RunSP2() = False Then Return
        End If
        DialogResult = Windows.Forms.DialogResult.OK

        Dim _Para = New Libs.JS_ParaFR With _
                {
                    .ReportID = JS_RadioGroup1.EditValue,
                    .IsCustomSign = True
                }
        FR.MenuFR.ReportShow(_Para)
    End Sub

    Private Function RunSP1() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtNorm1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsCost", chkIsCost.Checked)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function

    Private Function RunSP2() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_prtNorm2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Only the second procedure takes a quantity, so the quantity box matters only for
            ' "MN2".
            .SqlParaAdd("@QtyUM1", nudQtyUM1.Value)
            .SqlParaAdd("@IsCost", chkIsCost.Checked)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function

    Private Sub JS_RadioGroup1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_RadioGroup1.EditValueChanged
        ' The quantity box is enabled only for "MN2", since only RunSP2 sends @QtyUM1.
        nudQtyUM1.Enabled = IIf(JS_RadioGroup1.EditValue.Equals("MN2"), True, False)

    End Sub
#End Region
End Class
