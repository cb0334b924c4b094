' Saves a balanced two-line journal on the GJ screen as a user would, then reopens the list to
' check it came back with its amount and a GJ number.
Imports DevExpress.XtraGrid.Views.Grid

<Collection("Program")>
Public Class EntryTests

    ''' <summary>
    ''' Runs a statement with no result on the shared JS_SVR, clearing parameters a previous call
    ''' may have left.
    ''' </summary>
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    <Fact>
    Public Sub Journal_SavesABalancedEntryAndItComesBackOnReopen()
        ' INSERT IGNORE keeps the accounts if an earlier run added them.
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('TGJ1', 'Tiền thử', 3), ('TGJ2', 'Chi phí thử', 7)")
        ' Lines go before their header, since the join needs the header's Memo1 to find them.
        Exec("DELETE d FROM GA_tblEntryDetail d JOIN GA_tblEntry e ON e.MRowID = d.MRowID WHERE e.Memo1 = 'Bút toán thử GJ'")
        Exec("DELETE FROM GA_tblEntry WHERE Memo1 = 'Bút toán thử GJ'")
        Dim screen = Session.Open("GJ")
        Session.Press(screen, "btnAdd")
        Session.Enter(screen, "txtMemo1", "Bút toán thử GJ")
        ' F8 moves into the lines grid, which gives it its first line.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(Keys.F8)})
        Dim lines = Session.Find(Of GridView)(screen, "dgvDetail")
        lines.SetRowCellValue(0, "AccountID", "TGJ2")
        lines.SetRowCellValue(0, "Debit", 1500D)
        lines.SetRowCellValue(1, "AccountID", "TGJ1")
        lines.SetRowCellValue(1, "Credit", 1500D)
        ' Cancel answers any question the save raises.
        Using Session.Answer(DialogResult.Cancel)
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal(1, CType(screen, JS_Form).iStatus)
        Dim list = Session.Find(Of GridView)(Session.Open("GJ"), "dgvList")
        Dim row = Enumerable.Range(0, list.RowCount).Single(Function(i) CStr(list.GetRowCellValue(i, "Memo1")) = "Bút toán thử GJ")
        ' 1,500 is one side of the balanced entry.
        Assert.Equal(1500D, CDec(list.GetRowCellValue(row, "BaseAmt")))
        Assert.StartsWith("GJ", CStr(list.GetRowCellValue(row, "DocumentID")))
    End Sub
End Class
