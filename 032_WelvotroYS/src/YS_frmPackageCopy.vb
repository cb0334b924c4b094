' Copies a source package to every package number in a chosen range. On load, both range boxes
' start one past the source number. Validation keeps the range in order, and the print-bar click
' runs the copy once per number, closing with OK only if all copies succeed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class YS_frmPackageCopy
    Inherits JS_Form

    Public Property MenuID As String
    Public Property PackID1 As String 'PackID nguồn
    Public Property PackNo1 As Integer 'PackNo nguồn

    ''' <summary>
    ''' Calls YS_spPackage_Copy for one target number and returns the ExecNonTrans result, which the
    ''' loop uses to stop.
    ''' </summary>
    Private Function Copy(ByVal PackNo2 As Integer) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spPackage_Copy"
            .SqlParaClear()
            .SqlParaAdd("@PackID1", PackID1)
            .SqlParaAdd("@PackNo2", PackNo2)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Đóng gói
        nudPackNo1.Value = PackNo1 + 1
        nudPackNo2.Value = PackNo1 + 1
    End Sub
    Private Sub nudPackNo1_Validated(sender As System.Object, e As System.EventArgs) Handles nudPackNo1.Validated
        ' Raising the lower bound past the upper drags the upper along, for example 5..5 becomes
        ' 8..8.
        If nudPackNo2.Value < nudPackNo1.Value Then nudPackNo2.Value = nudPackNo1.Value
    End Sub
    Private Sub nudPackNo2_Validated(sender As System.Object, e As System.EventArgs) Handles nudPackNo2.Validated
        ' Lowering the upper bound below the lower drags the lower down, so the range is never
        ' reversed.
        If nudPackNo2.Value < nudPackNo1.Value Then nudPackNo1.Value = nudPackNo2.Value
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' Số đóng gói
        Dim PackNo2 As Decimal = nudPackNo1.Value
        Dim PackNo3 As Decimal = nudPackNo2.Value
        Dim No As Decimal = PackNo2
        While No <= PackNo3
            ' On the first failure the loop stops and the dialog stays open, and copies already
            ' made are not undone here.
            If Not Copy(No) Then Exit Sub ' Chép dữ liệu sang PackNo cần sao chép đến
            No += 1
        End While
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
