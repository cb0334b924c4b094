' Keeps a list of pack records in ListData and shows it to controls through ListBind. ListLoad or
' ListImp replaces ListData with a server result and rebinds it, while adding and copying change
' only the local table. ListSave, ListDel and ListExists act on the server for whichever row
' ListPosition reports as current. ListRead and ListWrite move values between that row and the
' controls bound to ListBind, so controls must be bound there first. iSave is sent with each save
' and also decides whether ListExists queries at all.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class CL_clsPMpack
    Public Property iSave As Byte
    ''' <summary>
    ''' ListLoad and ListImp assign a new table here and repoint ListBind at it, so any reference
    ''' kept to the earlier ListData no longer follows the binding.
    ''' </summary>
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    'Đọc dữ liệu
    Public Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMpack_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    'Thêm dữ liệu dòng mới
    Public Function ListAdd() As DataRow
        ' The new row is appended last, so MoveLast selects it and ListRead then shows it in the
        ' bound controls.
        Dim newRow As DataRow = ListData.NewRow
        JS_FixNull(newRow)
        ListData.Rows.Add(newRow)
        ListBind.MoveLast()
        ListRead()
        Return newRow
    End Function

    'Copy dữ liệu
    Public Function ListCopy() As DataRow
        Dim newRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With newRow
            ' The copy always starts unlocked, whatever the source row held.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return newRow
    End Function

    'Xóa dữ liệu
    Public Function ListDel() As Boolean
        Dim curRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMpack_Del"
            .SqlParaClear()
            ' Only the server row is deleted; the local row stays in ListData until the table is
            ' reloaded or the caller removes it.
            .SqlParaAdd("@PackID", curRow!PackID)
            Return .ExecNonTrans
        End With
    End Function

    'Lưu trực tiếp giá trị vào cơ sở dữ liệu
    Public Function ListSave() As Boolean
        Dim curRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMpack_Save"
            .SqlParaClear()
            .SqlParaAdd("@PackID", curRow!PackID)
            .SqlParaAdd("@PackName1", curRow!PackName1)
            .SqlParaAdd("@PackName2", curRow!PackName2)
            .SqlParaAdd("@TagsName", curRow!TagsName)
            .SqlParaAdd("@WeightKG", curRow!WeightKG)
            .SqlParaAdd("@MaxQty", curRow!MaxQty)
            .SqlParaAdd("@IsExclude", curRow!IsExclude)
            .SqlParaAdd("@IsLocked", curRow!IsLocked)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' iSave is passed unchanged; within this class only the value 2 has a meaning, in
            ' ListExists.
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    'Lưu dữ liệu vào tạm
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spPMpack_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    'Kiểm tra tồn tại
    Public Function ListExists() As Boolean
        ' Returns False without querying unless iSave is 2, so a duplicate PackID is reported only
        ' in that mode.
        If iSave <> 2 Then Return False
        Dim curRow As DataRow = ListPosition()
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT PackID FROM CL_tblPMpack WHERE (PackID=@PackID)"
            .SqlParaClear()
            .SqlParaAdd("@PackID", curRow!PackID)
            dt = .ReturnDataTable
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True
        Return False
    End Function

    'Hiển thị DataRow của ListBinding vào các Control tương ứng
    Public Sub ListRead()
        ' EndEdit commits any pending edit to the row first; ReadValue then copies row values into
        ' each bound control.
        ListBind.EndEdit()
        For Each rBind As Binding In ListBind.CurrencyManager.Bindings
            rBind.ReadValue()
        Next
    End Sub

    'Lưu dữ liệu từ Control vào DataRow của ListBinding
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each riBind As Binding In ListBind.CurrencyManager.Bindings
            ' WriteValue pushes each control's value into the current row after EndEdit has closed
            ' any edit already open.
            riBind.WriteValue()
        Next
    End Sub

    'Xác định vị trí hiện tại DataRow
    Public Function ListPosition() As DataRow
        Dim curRow As DataRow
        ' With no current item, a blank row from NewRow is returned without being added to
        ' ListData, so a save or delete then sends its values.
        If ListBind.Position < 0 Then
            curRow = ListData.NewRow
            JS_FixNull(curRow)
        Else
            curRow = CType(ListBind.Current, DataRowView).Row
            ' A current row that is deleted or detached triggers AcceptChanges, which drops
            ' deleted rows from ListData, and the lookup repeats on the new current item.
            If curRow.RowState = DataRowState.Deleted OrElse curRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                curRow = ListPosition()
            End If
        End If
        Return curRow
    End Function

    'Đếm số dòng trong bảng dữ liệu
    Public Function ListCount() As Integer
        ' Counts the items in ListBind's view, which can differ from ListData.Rows.Count when the
        ' BindingSource is filtered.
        Return ListBind.Count
    End Function

    'In dữ liệu BC2
    Public Sub ListPrint()
        ' The report is opened by ID "CLPK" alone; no rows or filter from this class are passed to
        ' it.
        Dim para As JS_ParaFR = New JS_ParaFR With {.ReportID = "CLPK"}
        FR_MenuFR.ReportShow(para)
    End Sub

End Class
