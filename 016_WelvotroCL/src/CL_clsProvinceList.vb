' Holds province records in ListData, shown to bound controls through ListBind, and runs loading,
' saving, deleting and importing through stored procedures on the shared JS_SVR command object.
' ListLoad and ListImp both replace ListData with the returned table and rebind it, so a table
' reference taken earlier is no longer the bound one. ListAdd and ListCopy append locally and
' refresh the bound editors. Saving, deleting and the existence check act on the row that
' ListPosition returns.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base


Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR

Imports System.Data
Imports System.Data.SqlClient

Public Class CL_clsProvinceList
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub ListLoad(ByVal _Where As String)
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spProvinceList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData

        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim _Row As DataRow
        _Row = ListData.NewRow
        With _Row
            ' ZoneID is the only text column given a non-empty starting value.
            .Item("ProvinceID") = ""
            .Item("ProvinceName") = ""
            .Item("ZoneID") = "ZZZ"
            .Item("IsLocked") = 0

        End With
        ListData.Rows.Add(_Row)
        ListBind.MoveLast()
        ListRead()

        Return _Row
    End Function

    Public Function ListCopy() As DataRow
        Dim _Row As DataRow
        ' The copy is built from the row at the binding's current position. Only IsLocked is reset
        ' before the list moves to its last item and refreshes the editors.
        _Row = JS_CopyRow(ListData, ListBind.Position)
        With _Row
            .Item("IsLocked") = 0

        End With
        ListBind.MoveLast()
        ListRead()

        Return _Row
    End Function

    Public Function ListDel() As Boolean
        ' The delete is keyed only on the ProvinceID of the current row.
        Dim _Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spProvinceList_Del"
            .SqlParaClear()
            .SqlParaAdd("@ProvinceID", _Row.Item("ProvinceID"))

            ListDel = .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim _Row As DataRow = ListPosition()

        ' Sends every column of the current row, plus the logged-in user's ID as CreatorID, and
        ' returns the result of ExecNonQuery as the save outcome.
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spProvinceList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ProvinceID", _Row.Item("ProvinceID"))
            .SqlParaAdd("@ProvinceName", _Row.Item("ProvinceName"))
            .SqlParaAdd("@ZoneID", _Row.Item("ZoneID"))
            .SqlParaAdd("@IsLocked", _Row.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            ListSave = .ExecNonQuery
        End With
    End Function

    Public Function ListExists() As Boolean
        ListExists = False
        ' Any iSave value other than 2 returns False without touching the database.
        If iSave <> 2 Then
            Exit Function
        End If
        Dim _Row As DataRow = ListPosition()
        Dim _TempData As New DataTable

        With JS_SVR
            .SqlCmdType = System.Data.CommandType.Text
            .SqlText = "SELECT ProvinceID FROM CL_tblProvinceList" _
                & " WHERE (ProvinceID=@ProvinceID)"
            .SqlParaClear()
            .SqlParaAdd("@ProvinceID", _Row.Item("ProvinceID"))
            _TempData = .ReturnDataTable
        End With

        ' At least one stored row with the same ProvinceID makes the result True.
        If _TempData.Rows.Count > 0 Then
            ListExists = True
        End If

    End Function


    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spProvinceList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' The import result replaces ListData outright and is rebound, so the list then shows
            ' only what the procedure returned.
            ListData = .ReturnDataTable

            ListBind.DataSource = ListData
        End With
    End Sub


    Public Sub ListRead()
        ' Commits the pending edit, then reloads every bound control from the data source.
        ListBind.EndEdit()
        For Each _Binding As Binding In ListBind.CurrencyManager.Bindings
            _Binding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' Commits the pending edit, then pushes every bound control's value into the data source.
        ListBind.EndEdit()
        For Each _Binding As Binding In ListBind.CurrencyManager.Bindings
            _Binding.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        Dim _Row As DataRow

        ' Only an empty table produces the blank row that is not in the table. Otherwise
        ' ListBind.Current is cast to a DataRowView to reach its row.
        If ListData.Rows.Count <= 0 Then
            _Row = ListData.NewRow()
        Else
            _Row = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row is cleared by AcceptChanges, which also commits
            ' all other pending changes. The recursive call then reads the new current row.
            If _Row.RowState = System.Data.DataRowState.Deleted OrElse _Row.RowState = System.Data.DataRowState.Detached Then
                ListData.AcceptChanges()
                _Row = ListPosition()
            End If
        End If

        Return _Row
    End Function

    Public Function ListCount() As Integer
        ' A missing table counts as zero. Otherwise the count comes from ListBind, so a filter on
        ' the binding lowers it.
        If ListData Is Nothing Then
            ListCount = 0
        Else
            ListCount = ListBind.Count
        End If
    End Function

    Public Sub ListPrint()
        ' Passes the report ID to MenuFR.ReportShow inside a JS_ParaFR parameter object.
        Dim _Para As New JS_ParaFR
        With _Para
            .ReportID = "CLP"
        End With
        MenuFR.ReportShow(_Para)
    End Sub

End Class
