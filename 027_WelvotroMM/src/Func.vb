' Option Compare Text makes = and Like compare text without regard to case, but the Equals calls
' below still compare case-sensitively. The functions validate a production voucher held in two
' DataTables: _DataF holds product lines, and _DataM holds material lines linked to a product by
' FItemID. MM_IsCheckWrap checks how products and materials refer to each other and records
' failures as row and column errors; in packing mode it also sets IsWrap on each material row.
' MM_IsCheckBalance compares kilogram totals of each product against its materials and asks the
' user through JS_MsgBox whether to stop. The functions share no state, but MM_IsCheckWrap returns
' True on error while MM_IsCheckBalance returns False to stop.
Option Compare Text

Imports Welvotro.Libs

Public Module Func
    ''' <summary>
    ''' Returns True when any row was flagged; the error text stays on the DataRows through
    ''' SetColumnError and RowError, so the caller reads it back from the tables.
    ''' </summary>
    Public Function MM_IsCheckWrap(_DataF As DataTable, _DataM As DataTable, _IsWrap As Boolean) As Boolean
        Dim IsDataError As Boolean = False

        If _IsWrap = True Then 'sản xuất mới
            'Kiểm tra Mã nguyên liệu phải bằng Mã sản phẩm, phần Ghi chú
            For Each row As DataRow In _DataF.Rows
                ' Scrap lines and lines whose iItem is 0 need no matching material and are never
                ' flagged.
                If row("IsScrap") Then Continue For

                If row("iItem") = 0 Then Continue For

                ' Looks for a material row whose FItemID and MItemID both equal this product's
                ' code; for example, product FI01 passes only if _DataM has a row with FItemID
                ' FI01 and MItemID FI01.
                Dim rowerr = From r In _DataM
                             Where r.Field(Of String)("MItemID").Equals(row("FItemID")) AndAlso
                                   r.Field(Of String)("MItemID").Equals(r.Field(Of String)("FItemID"))
                If rowerr.Select(Function(x) x).Count > 0 Then Continue For
                'Đã là sản phẩm có mã FI*** là phiếu đóng gói thì chỉ có duy nhất sản phẩm hay mã đó có IsWrap=1

                row.SetColumnError("FItemID", "Phiếu này là Phiếu đóng gói -> Phần nguyên liệu phải có chính nó.")
                row.RowError = "Dòng này bị lỗi (Xem ở cột Sản phẩm)"
                IsDataError = True
            Next

            ' Runs even when errors were found above, setting IsWrap to 1 on every material row
            ' that consumes its own product and to 0 on all others.
            For Each row As DataRow In _DataM.Rows
                If row("MItemID").Equals(row("FItemID")) Then
                    row("IsWrap") = 1
                Else
                    row("IsWrap") = 0
                End If
            Next
        Else 'điều chỉnh cũ
            ' In adjustment mode the rule is reversed, so any material line that names its own
            ' product is an error.
            For Each row As DataRow In _DataM.Rows
                If row("MItemID").Equals(row("FItemID")) Then
                    row.SetColumnError("MItemID", "Sản phẩm không thể là Nguyên liệu của chính nó.")
                    row.RowError = "Dòng này bị lỗi (xem ở Mã nguyên liệu)"
                    IsDataError = True
                End If
            Next
        End If

        Return IsDataError
    End Function

    ''' <summary>
    ''' Stops at the first warning the user answers Yes to and returns False to block the save. True
    ''' means every weight fit or the user chose No each time.
    ''' </summary>
    Public Function MM_IsCheckBalance(_DataF As DataTable, _DataM As DataTable) As Boolean
        Dim UMstr As String = ""
        Dim qF As Decimal = 0
        Dim qM As Decimal = 0
        Dim msgB = "Tổng trọng lượng NL < Trọng lượng sản phẩm." & vbCrLf &
            "Anh/Chị vui lòng kiểm tra mã sản phẩm: {0}" & vbCrLf &
            vbTab & "- Tổng trọng lượng sản phẩm: {1}" & vbCrLf &
            vbTab & "- Tổng trọng lượng nguyên liệu: {2}" & vbCrLf & vbCrLf &
            "Chọn Đồng ý: Xác nhận là để kiểm tra lại kỹ, tìm nguyên nhân (Không lưu)." & vbCrLf &
            "Chọn Bỏ qua: Xác nhận là dữ liệu nhập hoàn toàn đúng (Lưu)."
        Dim msgB10P = "Tổng trọng lượng NL >= 10% Trọng lượng sản phẩm." & vbCrLf &
            "Anh/Chị vui lòng kiểm tra mã sản phẩm: {0}" & vbCrLf &
            vbTab & "- Tổng trọng lượng sản phẩm: {1}" & vbCrLf &
            vbTab & "- Tổng trọng lượng nguyên liệu: {2}" & vbCrLf & vbCrLf &
            "Chọn Đồng ý: Xác nhận là để kiểm tra lại kỹ, tìm nguyên nhân (Không lưu)." & vbCrLf &
            "Chọn Bỏ qua: Xác nhận là dữ liệu nhập hoàn toàn đúng (Lưu)."

        'Lấy ra tất cả các sản phẩm trong Danh sách sản phẩm (có tách UM1 & UM2)
        Dim dtF_NameUM =
            From row In _DataF
            Let FItemID = row.Field(Of String)("FItemID")
            Let UMID1 = row.Field(Of String)("UMID1")
            Let UMID2 = row.Field(Of String)("UMID2")
            Let QtyUM1 = row.Field(Of Decimal)("QtyUM1")
            Let QtyUM2 = row.Field(Of Decimal)("QtyUM2")
            Let IsScrap = row.Field(Of Boolean)("IsScrap")
            Let iItem = row.Field(Of Byte)("iItem")
            Where (UMID1.Equals("KG") OrElse UMID2.Equals("KG")) AndAlso Not IsScrap AndAlso iItem > 0
            Group QtyUM1, QtyUM2 By FItemID, UMID1, UMID2 Into Grouped = Group
            Select FItemID, UMID1, UMID2,
                QtyUM1 = Grouped.Sum(Function(x) x.QtyUM1),
                QtyUM2 = Grouped.Sum(Function(x) x.QtyUM2)

        For i As Integer = 0 To dtF_NameUM.Count - 1
            If Not (dtF_NameUM(i).UMID1.Equals("KG") OrElse dtF_NameUM(i).UMID2.Equals("KG")) Then Continue For

            qM = 0

            UMstr = dtF_NameUM(i).FItemID

            ' Picks the quantity on the KG side; the Where above ensures UMID2 is KG whenever
            ' UMID1 is not.
            qF = IIf(dtF_NameUM(i).UMID1.Equals("KG"), dtF_NameUM(i).QtyUM1, dtF_NameUM(i).QtyUM2)

            '1: Lấy nguyên liệu ở UM1
            Dim dtM1 =
                From rowF In _DataM
                Let FItemID = rowF.Field(Of String)("FItemID")
                Let UMID1 = rowF.Field(Of String)("UMID1")
                Let UMID2 = rowF.Field(Of String)("UMID2")
                Let QtyUM1 = rowF.Field(Of Decimal)("QtyUM1")
                Let QtyUM2 = rowF.Field(Of Decimal)("QtyUM2")
                Where UMID1.Equals("KG") AndAlso FItemID.Equals(UMstr)
                Group QtyUM1, QtyUM2 By UMID1 Into Grouped = Group
                Select
                    QtyUM1 = Grouped.Sum(Function(x) x.QtyUM1),
                    QtyUM2 = Grouped.Sum(Function(x) x.QtyUM2)

            '2: Lấy nguyên liệu ở UM2
            Dim dtM2 =
                From rowF In _DataM
                Let FItemID = rowF.Field(Of String)("FItemID")
                Let UMID1 = rowF.Field(Of String)("UMID1")
                Let UMID2 = rowF.Field(Of String)("UMID2")
                Let QtyUM1 = rowF.Field(Of Decimal)("QtyUM1")
                Let QtyUM2 = rowF.Field(Of Decimal)("QtyUM2")
                Where Not UMID1.Equals("KG") AndAlso UMID2.Equals("KG") AndAlso FItemID.Equals(UMstr)
                Group QtyUM1, QtyUM2 By UMID2 Into Grouped = Group
                Select
                    QtyUM1 = Grouped.Sum(Function(x) x.QtyUM1),
                    QtyUM2 = Grouped.Sum(Function(x) x.QtyUM2)

            If dtM1.Count > 0 Then qM += dtM1(0).QtyUM1
            If dtM2.Count > 0 Then qM += dtM2(0).QtyUM2

            ' Allows a 1% shortage. With qF at 100, a qM of 99 gives 99.99 < 100 and warns, while
            ' a qM of 99.1 gives 100.091 and passes.
            If qM * 1.01 < qF Then
                If JS_MsgBox(String.Format(msgB, UMstr, qF, qM), MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.Default) = System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            Else
                ' Warns on an excess of 10% or more, so with qF at 100 the warning appears once qM
                ' reaches 110.
                If qM >= qF * 1.1D Then
                    If JS_MsgBox(String.Format(msgB10P, UMstr, qF, qM), MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.Default) = System.Windows.Forms.DialogResult.Yes Then
                        Return False
                    End If
                End If
            End If
        Next

        Return True
    End Function

End Module
