' Keeps a list of class records in a DataTable shown through a BindingSource, and sends every
' database call through JS_SVR. ListLoad and ListImp replace the whole table and rebind it.
' ListCopy, ListDel, ListSave and ListExists act on the row that ListPosition reports as current,
' so ListBind must already point at ListData before they run.
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Public Class HK_clsClass
    Public Property iSave As Byte
    Public Property MenuID As String
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Sub New()
    End Sub

    Public Sub ListLoad(Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spClassList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", Where)
            ' Each load builds a fresh table, so the BindingSource is pointed at it again on the
            ' next line.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim nRow As DataRow = ListData.NewRow
        JS_FixNull(nRow)
        ListData.Rows.Add(nRow)
        ' With no sort applied, the last position is the row just appended, so the bound controls
        ' show the new record.
        ListBind.MoveLast()
        Return nRow
    End Function

    Public Function ListCopy() As DataRow
        Dim nRow As DataRow = JS_CopyRow(ListData, ListPosition)
        ' The copy always starts with IsLocked set to 0, whatever the source row held.
        nRow("IsLocked") = 0
        ListBind.MoveLast()
        Return nRow
    End Function

    Public Function ListDel() As Boolean
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spClassList_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@ClassID", nRow("ClassID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spClassList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ClassID", nRow("ClassID"))
            .SqlParaAdd("@ClassName1", nRow("ClassName1"))
            .SqlParaAdd("@ClassName2", nRow("ClassName2"))
            .SqlParaAdd("@IsLocked", nRow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spClassList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' Only an iSave value of 2 runs the lookup. Any other value returns False without
        ' querying.
        If iSave <> 2 Then Return False
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ClassID FROM HK_tblClassList WHERE (ClassID=@ClassID)"
            .SqlParaClear()
            .SqlParaAdd("@ClassID", nRow("ClassID"))
            Dim zTable As DataTable = .ReturnDataTable
            If zTable.Rows.Count > 0 Then Return True
            Return False
        End With
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        ' EndEdit commits any pending edit first. Then each binding reloads its control from the
        ' data source. ListWrite below does the reverse and pushes control values into the row.
        For Each nbinding As Binding In ListBind.CurrencyManager.Bindings
            nbinding.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each nbinding As Binding In ListBind.CurrencyManager.Bindings
            nbinding.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' With no current position, a new row is returned that is never added to ListData, so
        ' callers still get a row to read fields from.
        If ListBind.Position < 0 Then
            Dim aNew As DataRow = ListData.NewRow
            JS_FixNull(aNew)
            Return aNew
        Else
            Dim aRow As DataRow = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges clears a deleted or detached current row from the table before the
            ' retry. The recursion then ends on a live row or on the empty-position case.
            If aRow.RowState = DataRowState.Deleted OrElse aRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return aRow
            End If
        End If
    End Function
    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        Dim nPara As New JS_ParaFR
        nPara.ReportID = MenuID
        Call FR.FR_MenuFR.ReportShow(nPara)
    End Sub

End Class
