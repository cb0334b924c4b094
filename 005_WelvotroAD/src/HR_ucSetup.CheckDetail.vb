' Checks every row of ListData before it is accepted, flagging empty required columns on the row
' itself and returning False when any row fails.
Imports System.Data.SqlTypes
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls

Partial Public Class HR_ucSetup
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Function IsCheckDetail() As Boolean
        Dim bRows As Boolean = True
        ' Pending edits are committed first, so each row's state becomes Unchanged before the
        ' checks run.
        ListData.AcceptChanges()
        With ListData
            For i As Integer = 0 To .Rows.Count - 1
                ' Clearing first drops flags from an earlier check, so a row fixed since then is
                ' no longer marked.
                .Rows(i).ClearErrors()
                ' A column counts as missing only when its value equals the empty string, and each
                ' missing column gets its own cell error.
                If .Rows(i)("SalaryAcctID").Equals("") Then .Rows(i).SetColumnError("SalaryAcctID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("ExpAcctID").Equals("") Then .Rows(i).SetColumnError("ExpAcctID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("ProjID").Equals("") Then .Rows(i).SetColumnError("ProjID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("JobID").Equals("") Then .Rows(i).SetColumnError("JobID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i)("CostID").Equals("") Then .Rows(i).SetColumnError("CostID", "Ô (Cell) này bắt buộc nhập.")
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next
            ' The table reports errors when at least one row was flagged above, and page2 is then
            ' brought to the front.
            If .HasErrors Then
                bRows = False
                Me.XtraTabControl1.SelectedTabPage = page2
            End If
        End With
        Return bRows
    End Function
End Class
