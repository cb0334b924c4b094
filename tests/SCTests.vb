Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

' SC's gate control (SCO goods out, SCI goods in, SC_frmItem): a stock document scanned by its number, its goods, and the
' confirmations of its passing. The documents are IM's issues (IE) and receipts (II) and SM's delivery notes, put in as rows.
<Collection("Program")>
Public Class SCTests
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    Private Shared Sub Doc(id As String, trans As String, iApp As Integer, iClosed As Integer, isInput As Integer)
        For Each t In {"SC_tblInspectedLog", "IM_tblEntryItem", "SM_tblDeliveryItem", "SM_tblDelivery", "GA_tblEntry"}
            Exec("DELETE FROM " & t & " WHERE MRowID = '" & id & "'")
        Next
        Exec("INSERT IGNORE INTO CL_tblObjectList (ObjectID, ObjectName1) VALUES ('SCTO', 'Khách cổng thử')")
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, UMID1) VALUES ('SCTI', 'Hàng cổng thử', 'CAI')")
        Exec("INSERT INTO GA_tblEntry (MRowID, DocumentID, DocumentDate, ObjectID, BranchID, TransID, Memo1, iApp, iClosed) VALUES ('" & id &
             "', 'N-" & id & "', '2026-12-01', 'SCTO', 'HO', '" & trans & "', 'Cổng thử', " & iApp & ", " & iClosed & ")")
        If trans = "SI" Then
            Exec("INSERT INTO SM_tblDelivery (MRowID) VALUES ('" & id & "')")
            Exec("INSERT INTO SM_tblDeliveryItem (RowID, MRowID, ItemID, QtyUM1) VALUES ('" & id & "1', '" & id & "', 'SCTI', 7)")
        Else
            Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, QtyUM1, IsInput) VALUES ('" & id & "1', '" & id & "', 'SCTI', 5, " & isInput & ")")
        End If
    End Sub

    Private Shared Function Scan(code As String, barcode As String) As Form
        Dim screen = Session.Open(code)
        Dim box = Session.Find(Of Control)(screen, "txtBarcode")
        box.Text = barcode
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.Enter)})
        Application.DoEvents()
        Return screen
    End Function

    Private Shared Function Msg(screen As Form) As String
        Return String.Join("|", Session.Find(Of ListBoxControl)(screen, "lbcMsg").Items.Cast(Of Object))
    End Function

    ' SCO: an issue scanned by its number shows its header and goods; Xác nhận confirms its passing, Hủy bỏ withdraws it, and
    ' the history (the header's Lịch sử button) lists both, the last first.
    <Fact>
    Public Sub GateOutConfirms()
        Doc("SCT1", "IE", 3, 0, 0)
        Dim screen = Scan("SCO", "N-SCT1")
        Assert.Equal("N-SCT1", Session.Find(Of Control)(screen, "txtDocumentID").Text)
        Assert.Equal("Khách cổng thử", Session.Find(Of Control)(screen, "txtObjectName").Text)
        Dim goods = Session.Find(Of GridView)(screen, "dgvItem")
        Assert.Equal(1, goods.RowCount)
        Assert.Equal("Hàng cổng thử", goods.GetRowCellValue(0, "ItemName1"))
        Assert.Equal("Tình trạng xét duyệt: Đã duyệt.|Xác nhận ra/vào: Chưa xác nhận.", Msg(screen))
        Assert.False(Session.Find(Of Control)(screen, "btnCancel").Enabled)

        Session.Press(screen, "btnOk")
        Assert.Equal("Tình trạng xét duyệt: Đã duyệt.|Xác nhận ra/vào: Đã xác nhận.", Msg(screen))
        Assert.False(Session.Find(Of Control)(screen, "btnOk").Enabled)
        Session.Press(screen, "btnCancel")
        Assert.EndsWith("Chưa xác nhận.", Msg(screen))

        Dim group = Session.Find(Of GroupControl)(screen, "JS_GroupControl1")
        group.PerformCustomButtonClick(group.CustomHeaderButtons(0))
        Assert.True(Session.Find(Of FlyoutPanel)(screen, "flpTool").IsPopupOpen)
        Dim history = Session.Find(Of GridView)(screen, "dgvInspect")
        Assert.Equal(2, history.RowCount)
        Assert.Equal({False, True}, {CBool(history.GetRowCellValue(0, "iInspected")), CBool(history.GetRowCellValue(1, "iInspected"))})
        Assert.Equal("ADMIN", history.GetRowCellValue(0, "CreatorID"))
    End Sub

    ' Each gate finds only the documents whose goods go its way: SCI finds a receipt and a sales return, not an issue or a
    ' delivery note, which SCO finds; an unapproved, closed document says so.
    <Fact>
    Public Sub GateFindsItsWay()
        Doc("SCT2", "II", 1, 1, 1)
        Doc("SCT3", "SI", 3, 0, 0)
        Doc("SCT4", "IE", 3, 0, 0)
        Dim screen = Scan("SCI", "N-SCT2")
        Assert.Equal("Tình trạng xét duyệt: Chưa duyệt.|Tình trạng chứng từ: Đã đóng/Khóa.|Xác nhận ra/vào: Chưa xác nhận.", Msg(screen))
        Assert.Equal("Không tìm thấy dữ liệu.", Msg(Scan("SCI", "N-SCT4")))
        screen = Scan("SCI", "N-SCT3")
        Assert.Equal("Không tìm thấy dữ liệu.", Msg(screen))
        Assert.Equal(0, Session.Find(Of GridView)(screen, "dgvItem").RowCount)
        Assert.False(Session.Find(Of Control)(screen, "btnOk").Enabled)
        screen = Scan("SCO", "N-SCT3")
        Assert.Equal(7D, CDec(Session.Find(Of GridView)(screen, "dgvItem").GetRowCellValue(0, "QtyUM1")))
        Exec("UPDATE SM_tblDelivery SET IsST = 1 WHERE MRowID = 'SCT3'")
        Assert.Equal("N-SCT3", Session.Find(Of Control)(Scan("SCI", "N-SCT3"), "txtDocumentID").Text)
    End Sub
End Class
