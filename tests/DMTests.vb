Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.DM

<Collection("Program")>
Public Class DMTests

    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ' A debt account, an object that is customer and staff, and a bank; the documents and contracts T7* cleared.
    Private Shared Sub Clear()
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('T7A', 'Phải thu thử', 3)")
        Exec("INSERT IGNORE INTO CL_tblForgList (ForgID, ForgName, FixedRate) VALUES ('VND', 'Đồng', 1)")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, StaffID, IsCustomer, IsEmployee) VALUES ('T7O', 'Khách thử', 'T7O', 1, 1)")
        Exec("DELETE FROM GA_tblEntryDetail WHERE DebtID LIKE 'T7%'")
        Exec("DELETE FROM GA_tblEntry WHERE MRowID LIKE 'T7%'")
        Exec("DELETE FROM DM_tblDebtList WHERE RefID LIKE 'T7%'")
        JS_dtAcct = Nothing : JS_dtObject = Nothing : JS_dtOrgl = Nothing
    End Sub

    <Fact>
    Public Sub EveryMenuCodeOpens()
        For Each code In {"DM", "DMC", "DML", "DMI", "DM11", "DM51"}
            Dim screen = Session.Open(code)
            Assert.True(screen IsNot Nothing, code)
            screen.Close()
        Next
    End Sub

    ' A credit contract entered on DMC is written to DM_tblCredit.
    <Fact>
    Public Sub CreditContractSaves()
        Clear()
        Exec("DELETE FROM DM_tblCredit WHERE CreditID LIKE 'T7%'")
        Exec("INSERT IGNORE INTO CL_tblAccountList (AccountID, AccountName1, iAccount) VALUES ('3417', 'Vay thử', 3)")
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1, IsVendor) VALUES ('T7B', 'Ngân hàng thử', 1)")
        JS_dtAcct = Nothing : JS_dtObject = Nothing
        Dim screen = Session.Open("DMC")
        Using Session.Answer(DialogResult.OK)
            Session.Press(screen, "btnAdd")
            Session.Enter(screen, "txtCreditID", "T7C1")
            Session.Enter(screen, "cmbAcctID", "3417")
            Session.Enter(screen, "slkBankID", "T7B")
            Session.Enter(screen, "nudOrglAmt", 1000D)
            Session.Enter(screen, "txtMemo1", "Vay ngắn hạn")
            Session.Press(screen, "btnSave")
        End Using
        Assert.Equal({"T7B"}, Rows("SELECT BankID FROM DM_tblCredit WHERE CreditID = 'T7C1'"))
    End Sub

    <Fact>
    Public Sub DocumentWithJournalLinesIsNotDeleted()
        Clear()
        Exec("INSERT INTO DM_tblDebtList (DebtID, RefID, DebtAcctID, DebtObjID) VALUES ('T7D2', 'T7D2', 'T7A', 'T7O'), ('T7D3', 'T7D3', 'T7A', 'T7O')")
        Exec("INSERT INTO GA_tblEntryDetail (RowID, MRowID, AccountID, Debit, DebtID) VALUES ('T7D2', 'T7D2', 'T7A', 100, 'T7D2')")
        Dim list As New DM_clsDebtList
        list.ListLoad(" WHERE (R.RefID LIKE 'T7D%')")
        For Each ref In {"T7D2", "T7D3"}
            list.ListBind.Position = list.ListData.Rows.IndexOf(list.ListData.Select("RefID = '" & ref & "'")(0))
            list.ListDel()
        Next
        Assert.Equal({"T7D2"}, Rows("SELECT RefID FROM DM_tblDebtList WHERE RefID LIKE 'T7D%'"))
    End Sub

End Class
