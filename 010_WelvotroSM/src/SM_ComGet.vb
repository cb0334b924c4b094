' Builds ComData from the item lines in ItemData, choosing one of two summaries by iCom. With iCom
' = 1, lines are grouped per item and unit pair, and their quantities and pre-VAT base amounts are
' totalled. Any other iCom value puts every line into one group and keeps only the overall base
' amount. ItemData and ComData must be set, and ComData must already have the columns written
' here, before ComGet is called.
Imports Welvotro.Libs

Public Class SM_ComGet
    ''' <summary>1：代表要取得應發信息；2：代表零資料的情形；3：代表修改後重取應發信息後，更新之前資料，並返回表格，提供查看，需要時保存</summary>
    Public Property iCom As Byte
    Public Property ItemData As DataTable 'BatchID[1],ItemID[50],UMID1[1],UMID2[1],QtyUM1[10,2],QtyUM2[10,2],BaseAmtBefVat[18,4],BaseAmtVatNZ[18,4],BaseAmt[18,4],ExchangeRateBase[16,8],FeeKG[16,4]
    Public Property ComData As DataTable
    Public Sub ComGet()
        If Me.iCom = 1 Then
            ' A null ItemID becomes "" and that line is dropped, and nulls in the numeric columns
            ' count as 0. Example: two lines for item A with UMID1 KG, QtyUM1 3 and 2, and
            ' BaseAmtBefVat 100 and 50 give one group with QtyUM1 5 and BaseAmt 150.
            Dim sql = From row In ItemData
                      Let ItemID = JS_IsNull(row.Field(Of String)("ItemID"), "")
                      Let UMID1 = JS_IsNull(row.Field(Of String)("UMID1"), "")
                      Let UMID2 = JS_IsNull(row.Field(Of String)("UMID2"), "")
                      Let QtyUM1 = JS_IsNull(row.Field(Of Decimal?)("QtyUM1"), 0)
                      Let QtyUM2 = JS_IsNull(row.Field(Of Decimal?)("QtyUM2"), 0)
                      Let BaseAmt = JS_IsNull(row.Field(Of Decimal?)("BaseAmtBefVat"), 0)
                      Where Not ItemID.Equals("")
                      Group QtyUM1, QtyUM2, BaseAmt By ItemID, UMID1, UMID2 Into Grouped = Group
                      Select ItemID,
                             UMID1,
                             UMID2,
                             QtyUM1 = Grouped.Sum(Function(x) CDec(x.QtyUM1)),
                             QtyUM2 = Grouped.Sum(Function(x) CDec(x.QtyUM2)),
                             BaseAmt = Grouped.Sum(Function(x) CDec(x.BaseAmt))
            ' Clearing first means a rerun replaces rows from an earlier call instead of adding to
            ' them. ReceiverID and the commission fields start empty or zero.
            ComData.Rows.Clear()
            If sql.Count > 0 Then
                For i = 0 To sql.Count - 1
                    Dim newRow As DataRow = ComData.NewRow
                    With newRow
                        .Item("ReceiverID") = ""
                        .Item("ItemID") = sql(i).ItemID
                        .Item("UMID1") = sql(i).UMID1
                        .Item("UMID2") = sql(i).UMID2
                        .Item("QtyUM1") = sql(i).QtyUM1
                        .Item("QtyUM2") = sql(i).QtyUM2
                        .Item("BaseAmt") = sql(i).BaseAmt
                        .Item("UnitCom1") = 0
                        .Item("UnitCom2") = 0
                        .Item("PerCom") = 0
                        .Item("ComAmt") = 0
                    End With
                    ComData.Rows.Add(newRow)
                Next i
            End If
        Else
            ' The constant empty key puts every line, including lines without an ItemID, into a
            ' single group, so at most one row results, and an empty ItemData gives none. Example:
            ' BaseAmtBefVat values of 10, 20 and null total 30.
            Dim sql = From row In ItemData
                      Let MRowID = ""
                      Let QtyUM1 = JS_IsNull(row.Field(Of Decimal?)("QtyUM1"), 0)
                      Let QtyUM2 = JS_IsNull(row.Field(Of Decimal?)("QtyUM2"), 0)
                      Let BaseAmt = JS_IsNull(row.Field(Of Decimal?)("BaseAmtBefVat"), 0)
                      Group QtyUM1, QtyUM2, BaseAmt By MRowID Into Grouped = Group
                      Select MRowID,
                             QtyUM1 = Grouped.Sum(Function(x) CDec(x.QtyUM1)),
                             QtyUM2 = Grouped.Sum(Function(x) CDec(x.QtyUM2)),
                             BaseAmt = Grouped.Sum(Function(x) CDec(x.BaseAmt))
            ComData.Rows.Clear()
            If sql.Count > 0 Then
                For i = 0 To sql.Count - 1
                    Dim newRow As DataRow = ComData.NewRow
                    With newRow
                        .Item("ReceiverID") = ""
                        .Item("ItemID") = ""
                        .Item("UMID1") = ""
                        .Item("UMID2") = ""
                        .Item("QtyUM1") = 0
                        .Item("QtyUM2") = 0
                        .Item("BaseAmt") = sql(i).BaseAmt
                        .Item("UnitCom1") = 0
                        .Item("UnitCom2") = 0
                        .Item("PerCom") = 0
                        .Item("ComAmt") = 0
                    End With
                    ComData.Rows.Add(newRow)
                Next i
            End If
        End If
    End Sub

End Class
