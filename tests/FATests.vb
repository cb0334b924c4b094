Imports Welvotro.FA

<Collection("Program")>
Public Class FATests

    Private Shared Function Query(sql As String) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable
        End With
    End Function

    <Fact>
    Public Sub Purchase_SavedVoucherComesBackWithItsLineOnReopen()
        Query("CALL FA_spAssetList_Del('TFA1')")
        Query("CALL FA_spAssetList_Save('TFA1', 'TFA-01', N'Máy in thử', '', '2026-01-01', 36, '2113', '2141', '', 'ADMIN', 2)")
        Dim trans As New JS_clsTrans
        trans.DataGet("FN")
        Dim list As New FA_clsPurchase With {.Trans = trans}
        list.ListLoad(" WHERE (G.MRowID IS NULL)")
        list.ListAdd(False)("Memo1") = "Mua máy in thử"
        list.DetailLoad()
        Dim line = list.DetailNew()
        line("CardID") = "TFA1" : line("FaLife") = 36 : line("InvQty") = 1 : line("CostUnit") = 1200000
        line("BaseAmt") = 1200000 : line("BaseAmtBefVat") = 1200000 : line("BaseAmtVat") = 120000
        list.SessionID = JS_NewID()
        list.iSave = 2
        Assert.True(list.DetailSave())
        Assert.True(list.ListSave())
        Dim mRowID = CStr(list.ListPosition()("MRowID"))

        Dim again As New FA_clsPurchase With {.Trans = list.Trans}
        again.ListLoad(" WHERE (G.MRowID='" & mRowID & "')")
        Assert.Equal(1, again.ListCount)
        Assert.Equal("Mua máy in thử", again.ListPosition()("Memo1"))
        Assert.StartsWith("FN", CStr(again.ListPosition()("DocumentID")))
        again.DetailLoad()
        Assert.Equal(1, again.DetailData.Rows.Count)
        Assert.Equal("TFA-01", again.DetailData.Rows(0)("AssetID"))
        Assert.Equal(1320000D, CDec(again.DetailData.Rows(0)("BaseAmtAftVat")))
        Dim bought = Query("CALL FA_rptPurchase('', '2000-01-01', '2099-12-31', '', 'TFA-01', 0, 0, 1, '')")
        Assert.Equal(1200000D, CDec(bought.Rows(0)("BaseAmtBefVat")))

        Assert.True(again.ListDel())
        Assert.Equal(0, Query("SELECT RowID FROM FA_tblEntryDetail WHERE MRowID='" & mRowID & "'").Rows.Count)
    End Sub

    <Fact>
    Public Sub Depreciation_TakesWhatIsLeftOverThePeriodsLeft_AndSkipsAPausedAsset()
        For Each card In {"TFA2", "TFA3"}
            Query("CALL FA_spAssetList_Del('" & card & "')")
            Query("CALL FA_spAssetList_Save('" & card & "', '" & card & "', N'Xe thử', '', '2026-01-01', 36, '2113', '2141', '', 'ADMIN', 2)")
            Query("CALL FA_spAdjustDetail_Save('S" & card & "', '', '" & card & "', 1, 3600000, 600000, 0, 36, 6, '', '', '', '', '', '', '', 1)")
            Query("CALL FA_spAdjust_Save('', '', '2026-11-01', '', '', '', 'CN01', 'FB', 1, 3, '', 'ADMIN', 2, 'S" & card & "')")
        Next
        Query("CALL FA_spAssetPause_Save('', 'TFA3', '2026/12', '2026/12', '', '', 'ADMIN', 2)")
        Dim run As New FA_clsAdjust With {.PeriodID = "2026/12", .BranchID = "CN01", .iData = 1}
        run.DetailDep()
        Dim lines = run.DetailData.Select("CardID IN ('TFA2', 'TFA3')")
        Assert.Single(lines)
        Assert.Equal("TFA2", lines(0)("CardID"))
        Assert.Equal(100000D, CDec(lines(0)("DepAmt")))
    End Sub
End Class
