' Manages one employee's uniform issue records (document, item, colour, size, quantity, cost and a
' validity period) for a bound form, with database access through stored procedures. ListLoad
' replaces ListData with the employee's rows and rebinds ListBind. ListAdd seeds new rows with
' default quantity and dates. ListCopy clones the current row without its key. ListPosition
' resolves the working row for ListSave, ListDel and ListExists. ListWrite should run before those
' calls so the row reflects the controls, and ListRead refreshes the controls from the row. Server
' changes are not mirrored into ListData until ListLoad runs again.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.CL.JSType
Imports Welvotro.Libs

''' <summary>
''' EMP-Đồng phục
''' </summary>
Public Class HR_clsEmpUniform
    Public Property EmpRowID As String
    Public Property EmpID As String
    Public Property EmpName As String
    Public Property iSave As Byte
    Public Property ListData As DataTable = New DataTable()
    Public Property ListBind As BindingSource = New BindingSource()
    ''' <summary>
    ''' Khởi tạo
    ''' </summary>
    Sub New()
        ListData = New DataTable()
        ListBind = New BindingSource()
    End Sub
    ''' <summary>
    ''' Load danh sách đồng phục
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpUniform_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ' This line assigns a new DataTable instead of filling the old one, so the binding on
            ' the next line must be reset to it. EmpRowID must already be set.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Thêm dòng
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim R As DataRow
        R = ListData.NewRow
        JS_Data.JS_FixNull(R)

        With R
            ' The defaults are one unit, valid from today to one day short of a year later. For
            ' example, a start on day 15 of a month gives Date2 on day 14 of that month next year.
            .Item("QtyUM1") = 1
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate.AddYears(1).AddDays(-1)
        End With
        ListData.Rows.Add(R)
        ' AcceptChanges marks the seeded row Unchanged, so the table's row states do not report it
        ' as pending. ListSave writes it to the database.
        ListData.AcceptChanges()
        ' Moving to the end makes the new row current, provided ListBind has no sort or filter.
        ListBind.MoveLast()
        Return R
    End Function
    ''' <summary>
    ''' Copy dòng
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim R As DataRow
        R = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        ' With RowID blank, @RowID carries no key on save, and the duplicate check excludes no
        ' keyed row.
        R("RowID") = ""
        ListBind.MoveLast
        ' ListRead after MoveLast updates the bound controls to show the copied values.
        ListRead()
        Return R
    End Function
    ''' <summary>
    ''' Xóa dòng
    ''' </summary>
    Public Function ListDel() As Boolean
        ' Removal happens only in the database. The row stays in ListData until reload.
        Dim R As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpUniform_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", R("RowID"))
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Lưu danh sách
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim R As DataRow
        R = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpUniform_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))
            .SqlParaAdd("@DocumentID", R("DocumentID"))
            .SqlParaAdd("@DocumentDate", R("DocumentDate"))
            .SqlParaAdd("@ItemID", R("ItemID"))
            .SqlParaAdd("@ColorID", R("ColorID"))
            .SqlParaAdd("@SizeID", R("SizeID"))
            .SqlParaAdd("@QtyUM1", R("QtyUM1"))
            .SqlParaAdd("@CostAmt", R("CostAmt"))
            .SqlParaAdd("@Date1", R("Date1"))
            .SqlParaAdd("@Date2", R("Date2"))
            .SqlParaAdd("@Remark1", R("Remark1"))
            .SqlParaAdd("@Remark2", R("Remark2"))
            ' The logged-in user's ID is stored as creator with each save.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With

    End Function
    ''' <summary>
    ''' Kiểm tra trùng lặp - Không có trùng lặp Return false, Ngược lại Return TRUE
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim R As DataRow = ListPosition()
        Dim ar As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' A duplicate is another row of the same employee with both the same DocumentDate and
            ' ItemID, so a different item on the same document date is allowed. Excluding the
            ' current RowID prevents a saved row from matching itself.
            .SqlText = "SELECT EmpRowID FROM HR_tblEmpUniform WHERE ((EmpRowID=@EmpRowID) AND (DocumentDate=@DocumentDate) AND (ItemID=@ItemID) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", R("RowID"))
            .SqlParaAdd("@DocumentDate", R("DocumentDate"))
            .SqlParaAdd("@ItemID", R("ItemID"))
            ar = .ReturnDataTable()
            ' A missing result table counts as no duplicate.
            If ar IsNot Nothing AndAlso ar.Rows.Count > 0 Then
                Return True
            End If
            Return False
        End With
    End Function
    ''' <summary>
    ''' Tra dong Position
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim R As DataRow
        ' With no current item, a detached new row is returned so callers can still read its
        ' columns. It is never added to ListData.
        If ListBind.Position < 0 Then
            R = ListData.NewRow
            JS_Data.JS_FixNull(R)
        Else
            R = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges finalises pending deletions and removes those rows. The recursion then
            ' reads the row that has become current.
            If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                R = ListPosition()
            End If
        End If
        Return R
    End Function
    ''' <summary>
    ''' Đọc dữ liệu
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Ghi dữ liệu
    ''' </summary>
    Public Sub ListWrite()
        ' EndEdit closes any open edit. WriteValue then copies each control value into its bound
        ' field, as ListSave and ListExists need.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Đếm số dòng của bảng dữ liệu
    ''' </summary>
    Public Function ListCount() As Integer
        ' ListData is whatever ListLoad received, so a Nothing table counts as 0 rows.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

End Class
