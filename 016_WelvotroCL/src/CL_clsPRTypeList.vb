' Keeps a client-side list of PR type records in ListData, shown to bound controls through
' ListBind, and sends every read and write to the database through the shared JS_SVR command
' object. ListLoad fills and rebinds the whole table, while ListEdit re-fetches only the current
' record, so the rest of the list keeps its place. ListAdd and ListCopy append a row locally and
' refresh the bound editors. ListSave, ListDel and ListExists all act on the row that ListPosition
' returns. Because JS_SVR is shared, each call clears its parameters and sets the command type,
' text and parameters again before running.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base


Imports Welvotro.Libs
Imports Welvotro.FR
Imports Welvotro.SVR

Imports System.Data
Imports System.Windows.Forms

Public Class CL_clsPRTypeList
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' IsTemp picks the path: False replaces ListData with the query result and rebinds it, while
    ''' True leaves the table as it is and passes the first returned row, the current row and the
    ''' key column name to JS_UpdateRow. In the True path, an empty or Nothing result changes
    ''' nothing.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPRTypeList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim _TempData As New DataTable
                _TempData = .ReturnDataTable
                If _TempData IsNot Nothing Then
                    If _TempData.Rows.Count > 0 Then
                        JS_UpdateRow(_TempData.Rows.Item(0), ListPosition, "PRTypeID")
                    End If
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim _Row As DataRow = ListPosition()
        ' Single quotes in the key are doubled before it goes into the filter text, so an ID of
        ' O'K becomes 'O''K' inside the WHERE clause.
        Dim _Where = " WHERE (PRTypeID='" & _Row.Item("PRTypeID").ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub


    Public Function ListAdd() As DataRow
        Dim _Row As DataRow
        _Row = ListData.NewRow
        ' Every column gets a starting value so the new row holds no nulls when it is bound.
        With _Row
            .Item("PRTypeID") = ""
            .Item("PRTypeName1") = ""
            .Item("PRTypeName2") = ""
            .Item("iPRType") = 1
            .Item("CFID") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(_Row)
        ' MoveLast moves the binding to the last item, which is where the appended row lands in an
        ' unsorted view; ListRead then loads its values into the bound editors.
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function

    Public Function ListCopy() As DataRow
        Dim _Row As DataRow
        _Row = JS_CopyRow(ListData, ListBind.Position)
        With _Row
            ' The copy always starts unlocked, whatever the IsLocked value of the source row.
            .Item("IsLocked") = 0

        End With
        ListBind.MoveLast()
        ListRead()

        Return _Row
    End Function

    Public Function ListDel() As Boolean
        Dim _Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPRTypeList_Del"
            .SqlParaClear()
            .SqlParaAdd("@PRTypeID", _Row.Item("PRTypeID"))

            ListDel = .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        ' ListPosition never returns Nothing; on an empty list it supplies a blank row that is not
        ' in the table, and the save still runs with that row's values.
        Dim _Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPRTypeList_Save"
            .SqlParaClear()
            .SqlParaAdd("@PRTypeID", _Row.Item("PRTypeID"))
            .SqlParaAdd("@PRTypeName1", _Row.Item("PRTypeName1"))
            .SqlParaAdd("@PRTypeName2", _Row.Item("PRTypeName2"))
            .SqlParaAdd("@iPRType", _Row.Item("iPRType"))
            .SqlParaAdd("@CFID", _Row.Item("CFID"))
            .SqlParaAdd("@IsLocked", _Row.Item("IsLocked"))
            ' CreatorID comes from the logged-in user, not from the row.
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ListSave = .ExecNonQuery
        End With
    End Function


    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPRTypeList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim _TempData As New DataTable
            _TempData = .ReturnDataTable
            If _TempData IsNot Nothing Then
                ' Rows are cleared and merged into the same table instead of replacing ListData,
                ' so ListBind stays attached without rebinding. A Nothing result leaves the list
                ' untouched.
                ListData.Rows.Clear()
                ListData.Merge(_TempData, True)
            End If

        End With
    End Sub

    Public Function ListExists() As Boolean
        ListExists = False
        ' The database is checked only when iSave equals 2; any other value returns False without
        ' running a query.
        If iSave <> 2 Then
            Exit Function
        End If
        Dim _Row As DataRow = ListPosition()
        Dim _TempData As New DataTable

        With JS_SVR
            .SqlCmdType = System.Data.CommandType.Text
            .SqlText = "SELECT PRTypeID FROM CL_tblPRTypeList" _
                & " WHERE (PRTypeID=@PRTypeID)"
            .SqlParaClear()
            .SqlParaAdd("@PRTypeID", _Row.Item("PRTypeID"))
            _TempData = .ReturnDataTable
        End With

        If _TempData IsNot Nothing AndAlso _TempData.Rows.Count > 0 Then
            ListExists = True
        End If

    End Function


    Public Sub ListRead()
        ListBind.EndEdit()
        ' EndEdit commits any pending edit on the current item first; then each binding reloads
        ' its control property from the data source.
        For Each _Binding As Binding In ListBind.CurrencyManager.Bindings
            _Binding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        ' Works in the opposite direction to ListRead: each binding writes its control's value
        ' back into the data source.
        For Each _Binding As Binding In ListBind.CurrencyManager.Bindings
            _Binding.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        Dim _Row As DataRow

        ' An empty table, or a position of -1, yields a new row that is never added to the table,
        ' so callers always get a row to read.
        If ListData.Rows.Count <= 0 OrElse ListBind.Position < 0 Then
            _Row = ListData.NewRow()
        Else
            _Row = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges removes rows marked Deleted and also commits every other pending
            ' change in ListData. The method then calls itself to pick up whichever row is current
            ' afterward.
            If _Row.RowState = System.Data.DataRowState.Deleted OrElse _Row.RowState = System.Data.DataRowState.Detached Then
                ListData.AcceptChanges()
                _Row = ListPosition()
            End If
        End If

        Return _Row
    End Function

    Public Function ListCount() As Integer

        ListCount = ListBind.Count
    End Function


    ''' <summary>
    ''' Passes the report ID to MenuFR.ReportShow inside a JS_ParaFR parameter object.
    ''' </summary>
    Public Sub ListPrint()
        Dim _Para As New JS_ParaFR
        With _Para
            .ReportID = "CLPR"
        End With
        MenuFR.ReportShow(_Para)
    End Sub
End Class
