Imports Welvotro.Libs
Imports System.Windows.Forms
Public Class CL_clsItemGrp
    ''' <summary>
    ''' Bảng dữ liệu chính.
    ''' </summary>
    ''' <value>Chú ý đây là dữ liệu chính cho vậy cần lưu ý cẩn thận.</value>
    ''' <returns>Trả về đối tượng DataTable.</returns>
    ''' <remarks>Chỉ sử dụng cho các phương thức trong lớp.</remarks>
    Public Property ListData As DataTable
    ''' <summary>
    ''' Bảng dữ liệu thứ 2 cho phép phụ thuộc list data.
    ''' </summary>
    ''' <value>Chú ý đây cũng là dữ liệu chính.</value>
    ''' <returns>Trả về đối tượng DataTable.</returns>
    ''' <remarks>Chỉ sử dụng cho các phương thức trong lớp.</remarks>
    Public Property DetailData As DataTable
    ''' <summary>
    ''' Đối tượng ràng buộc dữ liệu, giao tiếp với Winform.
    ''' </summary>
    ''' <value>Đây là đối tượng chính giúp kết nối dữ liệu với form.</value>
    ''' <returns>Trả về mộc đối tượng BindingSource.</returns>
    ''' <remarks>Rất quan trọng, rất cần thiết cho ứng dụng Winform.</remarks>
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' Đối tượng ràng buộc dữ liệu thứ 2 giao tiếp với Winform.
    ''' </summary>
    ''' <value>Rất quan trọng, rất cần thiết cho ứng dụng Winform.</value>
    ''' <returns>Trả về mộc đối tượng BindingSource.</returns>
    ''' <remarks>Rất quan trọng, rất cần thiết cho ứng dụng Winform.</remarks>
    Public Property DetailBind As BindingSource
    ''' <summary>
    ''' Biến dùng cho việc lưu dữ liệu, các giá trị 0,1,2(thêm mới,sửa,xóa),3,4
    ''' </summary>
    ''' <value>giá trị 1,2 được dùng trong câu lệnh truy vấn.</value>
    ''' <returns>Trả về một byte.</returns>
    Public Property iSave As Byte
    ''' <summary>
    ''' Hàm khởi tạo mặc định.
    ''' chúng ta sẽ tạo ra các đối tượng ngay khi hàm này được kích hoạt.
    ''' </summary>
    Public Sub New()
        ListData = New DataTable
        DetailData = New DataTable
        ListBind = New BindingSource
        DetailBind = New BindingSource
    End Sub
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrp_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            ' In temp mode the table is not replaced. Only the first returned row is applied to
            ' the current row by ItemGrpID, so the binding position stays put. A Nothing or empty
            ' result leaves the row unchanged.
            If IsTemp = True Then
                Dim dt As New DataTable
                dt = .ReturnDataTable
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "ItemGrpID")
                    End If
                End If
            Else
                ' Replacing ListData gives a new table object, so ListBind must be pointed at it
                ' again or the form keeps showing the old one.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    ''' <summary>
    ''' Hàm lấy dữ liệu cho Binding trên form.
    ''' </summary>
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim TempRow As DataRow = ListPosition()
        ' Apostrophes are doubled so an ID containing one stays inside the quoted literal of the
        ' WHERE text.
        Dim _Where As String = " WHERE (ItemGrpID='" & Replace(TempRow("ItemGrpID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    Public Function ListAdd() As DataRow
        ' Every column that ListSave sends is filled here, so a new row carries no DBNull into the
        ' save. Each of the four unit decimals starts at 2.
        Dim TempRow As DataRow = ListData.NewRow
        With TempRow
            .Item("ItemGrpID") = ""
            .Item("ItemGrpName1") = ""
            .Item("ItemGrpName2") = ""
            .Item("UMID") = ""
            .Item("UMID1") = ""
            .Item("UMID2") = ""
            .Item("UMID3") = ""
            .Item("iDecUM") = 2
            .Item("iDecUM1") = 2
            .Item("iDecUM2") = 2
            .Item("iDecUM3") = 2
            .Item("iItem") = 0
            .Item("iSplitMP") = 0
            .Item("StoreID") = ""
            .Item("IvmAcctID") = ""
            .Item("OffAcctID") = ""
            .Item("CostAcctID") = ""
            .Item("SaleAcctID") = ""
            .Item("VatID1") = ""
            .Item("VatID2") = ""
            .Item("StageID") = ""
            .Item("JobID") = ""
            .Item("IsColor") = 0
            .Item("IsSize") = 0
            .Item("IsAbc") = 0
            .Item("IsLotSeri") = 0
            .Item("IsLocked") = 0
            .Item("Remark") = ""
        End With
        ListData.Rows.Add(TempRow)

        ' The row is appended at the end, so MoveLast makes it current before the controls are
        ' refreshed from it.
        ListBind.MoveLast()
        ListRead()

        Return TempRow
    End Function
    Public Function ListCopy() As DataRow
        Dim TempRow As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With TempRow
            ' A copied group always starts unlocked, even if the source row was locked.
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()

        Return TempRow
    End Function
    Public Function ListDel() As Boolean
        Dim TempRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrp_Del"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", TempRow("ItemGrpID"))

            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim TempRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrp_Save"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", TempRow("ItemGrpID"))
            .SqlParaAdd("@ItemGrpName1", TempRow("ItemGrpName1"))
            .SqlParaAdd("@ItemGrpName2", TempRow("ItemGrpName2"))
            .SqlParaAdd("@UMID", TempRow("UMID"))
            .SqlParaAdd("@UMID1", TempRow("UMID1"))
            .SqlParaAdd("@UMID2", TempRow("UMID2"))
            .SqlParaAdd("@UMID3", TempRow("UMID3"))
            .SqlParaAdd("@iDecUM", TempRow("iDecUM"))
            .SqlParaAdd("@iDecUM1", TempRow("iDecUM1"))
            .SqlParaAdd("@iDecUM2", TempRow("iDecUM2"))
            .SqlParaAdd("@iDecUM3", TempRow("iDecUM3"))
            .SqlParaAdd("@iItem", TempRow("iItem"))
            .SqlParaAdd("@iSplitMP", TempRow("iSplitMP"))
            .SqlParaAdd("@StoreID", TempRow("StoreID"))
            .SqlParaAdd("@IvmAcctID", TempRow("IvmAcctID"))
            .SqlParaAdd("@OffAcctID", TempRow("OffAcctID"))
            .SqlParaAdd("@CostAcctID", TempRow("CostAcctID"))
            .SqlParaAdd("@SaleAcctID", TempRow("SaleAcctID"))
            .SqlParaAdd("@VatID1", TempRow("VatID1"))
            .SqlParaAdd("@VatID2", TempRow("VatID2"))
            .SqlParaAdd("@StageID", TempRow("StageID"))
            .SqlParaAdd("@JobID", TempRow("JobID"))
            .SqlParaAdd("@IsColor", TempRow("IsColor"))
            .SqlParaAdd("@IsSize", TempRow("IsSize"))
            .SqlParaAdd("@IsAbc", TempRow("IsAbc"))
            .SqlParaAdd("@IsLotSeri", TempRow("IsLotSeri"))
            .SqlParaAdd("@IsLocked", TempRow("IsLocked"))
            .SqlParaAdd("@Remark", TempRow("Remark"))
            ' The creator is always the logged-in user, not a row value.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' The current mode tells the procedure how to apply the row.
            .SqlParaAdd("@iSave", iSave)

            Return .ExecNonQuery
        End With
    End Function
    Public Function ListExists() As Boolean
        ' The lookup runs only when iSave is 2. Every other mode reports no existing group.
        If iSave <> 2 Then Return False

        Dim TempRow As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ItemGrpID FROM CL_tblItemGrp WHERE (ItemGrpID=@ItemGrpID)"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", TempRow("ItemGrpID"))

            dt = .ReturnDataTable
        End With

        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrp_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            Dim dt As DataTable
            dt = .ReturnDataTable
            If Not dt Is Nothing Then
                ' The list is emptied only when the import returns a table. On Nothing the current
                ' rows stay. ListData stays the same object, so ListBind needs no rebinding.
                ListData.Rows.Clear()
                ListData.Merge(dt, True)
            End If
        End With
    End Sub

    Public Function SetIvmAcct() As Boolean
        Dim TempRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrp_Acct"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", TempRow("ItemGrpID"))
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Hàm cố định vị trí con trỏ 1 row, sữ dụng tối ưu khi có sắp xếp dữ liệu.
    ''' </summary>
    ''' <returns>luôn trả về một DataRow, đại diện cho vị trí hiện hành của con trỏ trên bảng.</returns>
    Public Function ListPosition() As DataRow
        ' With no current position a new detached row is returned, so callers always get a row;
        ' its ItemGrpID is then whatever the table's default gives, and nothing in this class adds
        ' it to ListData.
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        Else
            Dim TempRow As DataRow = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges commits pending changes on every row and drops deleted ones, so the
            ' table indexes line up with the binding again before the lookup is retried.
            If TempRow.RowState = DataRowState.Deleted OrElse TempRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return TempRow
            End If
        End If
    End Function
    ''' <summary>
    ''' kết nối dữ liệu từ Winform vào CSDL( các form chỉ đọc một số dữ liệu thì không nên dùng hàm này.)
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        ' Binding.ReadValue copies data source values into the bound controls, so this pulls from
        ' the row into the form.
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' kết nối dữ liệu từ CSDL vào Winform.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        ' Binding.WriteValue copies control values into the data source, so this pushes form edits
        ' into the row.
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function
    Public Sub ListPrint()
        ' Printing depends only on the report ID, not on the current row.
        Dim rptObj As New JS_ParaFR With {.ReportID = "CLIG"}
        FR.MenuFR.ReportShow(rptObj)
    End Sub
#Region "Detail"
    Public Property SplitID As String
    Public Property iLen As Byte
    Public Sub DetailLoad()
        Dim TempRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrpV_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", TempRow("ItemGrpID"))
            DetailData = .ReturnDataTable
            DetailBind.DataSource = DetailData

            ' The split character and length come from the first variant row only. Without rows
            ' they default to "-" and 15. CByte throws if iLen is null or outside 0 to 255.
            If DetailData.Rows.Count > 0 Then
                SplitID = CStr(DetailData.Rows(0)("SplitID"))
                iLen = CByte(DetailData.Rows(0)("iLen"))
            Else
                SplitID = "-"
                iLen = 15
            End If
        End With
    End Sub
    Public Function DetailDel() As Boolean
        Dim TempRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrpV_Del"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", TempRow("ItemGrpID"))
            Return .ExecNonQuery
        End With
    End Function
    Public Function DetailSave() As Boolean
        Dim i As Integer
        For i = 0 To DetailData.Rows.Count - 1
            ' Deleted rows keep their state so TableSave can handle them. Unchanged rows are
            ' marked Added so every remaining row is sent, not just the edited ones. SetAdded is
            ' only valid on Unchanged rows, hence the check.
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        Dim TempRow As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemGrpV_Save"
            .SqlParaClear()
            .SqlParaAdd("@ItemGrpID", TempRow("ItemGrpID"))
            ' ItemGrpID, iLen and SplitID are the same for every row. The parameters below are
            ' mapped to DetailData columns by name and take each row's value.
            .SqlParaAdd("@iLen", iLen)
            .SqlParaAdd("@SplitID", SplitID)
            .SqlParaAdd("@ProperID", SqlDbType.VarChar, 10, "ProperID")
            .SqlParaAdd("@SplitID1", SqlDbType.VarChar, 1, "SplitID1")
            .SqlParaAdd("@SplitID2", SqlDbType.VarChar, 1, "SplitID2")
            .SqlParaAdd("@IsMerge1", SqlDbType.Bit, 2, "IsMerge1")
            .SqlParaAdd("@IsMerge2", SqlDbType.Bit, 2, "IsMerge2")
            .SqlParaAdd("@IsOption", SqlDbType.Bit, 2, "IsOption")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 100, "Remark")
            .SqlParaAdd("@iRow", SqlDbType.TinyInt, 8, "iRow")
            .SqlParaAdd("@IsSelected", SqlDbType.Bit, 2, "IsSelected")

            Return .TableSave(DetailData)
        End With
    End Function
#End Region
End Class
