' Keeps a list of item IE modes in a DataTable that a BindingSource exposes to bound form
' controls, and syncs it with the database through stored procedures. ListLoad fills the table,
' ListAdd and ListCopy append rows, and ListSave, ListDel and ListExists act on the row that
' ListPosition resolves from the binding's current item. Each IE mode row carries its names plus
' linked transaction, store, offset account, project, job and cost IDs, and all of these are saved
' together. ListRead and ListWrite move values between the bound controls and the current row.
Imports System.Data
Imports System.Windows.Forms.Binding
Imports System.Windows.Forms.BindingSource

Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class CL_clsItemIEMode

    ''' <summary>
    ''' The caller sets this; ListExists checks for duplicates only when it is 2, and unlike the
    ''' colour class it is not sent with the save.
    ''' </summary>
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    'Query List
    Private Sub ListQuery(_Where As String, _IsTemp As Boolean)
        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemIEMode_Find"

            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            If _IsTemp Then
                ' With _IsTemp set, only the current row is refreshed, from the first result row
                ' keyed on IEModeID. Otherwise ListData is replaced and rebound, which discards
                ' unsaved edits.
                Dim _ListTemp As DataTable = .ReturnDataTable
                If _ListTemp IsNot Nothing AndAlso _ListTemp.Rows.Count > 0 Then
                    JS_UpdateRow(_ListTemp.Rows(0), ListPosition(), "IEModeID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ' The literal 0 converts to False, so this is a full reload.
        ListQuery(_Where, 0)
    End Sub
    Public Sub ListEdit()
        Dim _Row As DataRow = ListPosition()
        ' The I. prefix qualifies the column with a table alias that the find procedure's query
        ' must supply. Quotes are doubled, so A'B is sent as 'A''B'.
        Dim _Where As String = " WHERE (I.IEModeID='" & Replace(_Row("IEModeID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)

    End Sub
    Public Function ListAdd() As DataRow
        Dim _Row As DataRow = ListData.NewRow
        ' JS_FixNull runs before the row is added, so bound controls get filled values instead of
        ' DBNull. The mode then defaults to 1.
        JS_FixNull(_Row)
        _Row("iIEMode") = 1

        ListData.Rows.Add(_Row)
        ' Moving to the last item makes the new row current, and ListRead then shows it in the
        ' controls.
        ListBind.MoveLast()
        ListRead()

        Return _Row

    End Function
    Public Function ListCopy() As DataRow
        Dim _Row As DataRow = JS_CopyRow(ListData, ListBind.Position)

        ' A copy always starts unlocked.
        _Row("IsLocked") = 0

        ListBind.MoveLast()
        ListRead()

        Return _Row

    End Function
    Public Function ListDel() As Boolean
        Dim _Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemIEMode_Del"
            .SqlParaClear()
            .SqlParaAdd("@IEModeID", _Row("IEModeID"))
            ' Only the server row is removed; the local row stays until the caller deletes it.
            Return .ExecNonQuery()
        End With

    End Function
    Public Function ListSave() As Boolean
        Dim _Row As DataRow = ListPosition()
        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemIEMode_Save"
            .SqlParaClear()
            .SqlParaAdd("@IEModeID", _Row("IEModeID"))
            .SqlParaAdd("@IEModeName1", _Row("IEModeName1"))
            .SqlParaAdd("@IEModeName2", _Row("IEModeName2"))
            .SqlParaAdd("@iIEMode", _Row("iIEMode"))
            .SqlParaAdd("@TransID", _Row("TransID"))
            .SqlParaAdd("@StoreID", _Row("StoreID"))
            .SqlParaAdd("@OffAcctID", _Row("OffAcctID"))
            .SqlParaAdd("@ProjID", _Row("ProjID"))
            .SqlParaAdd("@JobID", _Row("JobID"))
            .SqlParaAdd("@CostID", _Row("CostID"))
            .SqlParaAdd("@IsLocked", _Row("IsLocked"))
            ' JS_LoginID records the logged-in user as the creator.
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonQuery()
        End With

    End Function

    'ListCheck前进行验证检查
    Public Function ListExists() As Boolean
        If iSave <> 2 Then
            Return False
        End If

        Dim _CheckRow As DataRow = ListPosition()
        Dim _ListTemp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' A parameterised lookup: any server row with the same ID makes this return True.
            .SqlText = "SELECT IEModeID FROM CL_tblItemIEMode WHERE (IEModeID=@IEModeID)"
            .SqlParaClear()
            .SqlParaAdd("@IEModeID", _CheckRow("IEModeID"))
            _ListTemp = .ReturnDataTable

            If _ListTemp.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    Public Sub ListImp()
        Dim _ListTemp As DataTable
        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemIEMode_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            _ListTemp = .ReturnDataTable

            If _ListTemp IsNot Nothing Then
                ' Rows are cleared and the imported table is merged in with preserveChanges True,
                ' so the list is replaced while ListData keeps its schema.
                ListData.Rows.Clear()
                ListData.Merge(_ListTemp, True)
            End If
        End With
    End Sub
    Public Sub ListRead()
        ' EndEdit commits the pending edit before each control is reloaded from its bound value.
        ListBind.EndEdit()
        For Each _Read As Binding In ListBind.CurrencyManager.Bindings
            _Read.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each _Read As Binding In ListBind.CurrencyManager.Bindings
            ' WriteValue pushes each control's value into the bound row; ListSave reads that row,
            ' so this must run before saving.
            _Read.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        Dim _Result As DataRow

        ' With no current item, the placeholder row is not in ListData but is null-filled like
        ' ListAdd rows, so callers can read its fields without DBNull checks.
        If ListBind.Position < 0 Then
            _Result = ListData.NewRow
            JS_FixNull(_Result)
            Return _Result
        Else
            _Result = CType(ListBind.Current, DataRowView).Row
            If _Result.RowState = DataRowState.Deleted OrElse _Result.RowState = DataRowState.Detached Then
                ' AcceptChanges drops rows marked deleted, so the binding moves to a live row
                ' before the lookup runs again.
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return _Result
            End If
        End If

    End Function
    Public Function ListCount() As Integer
        ' Unlike the colour class, there is no check for a missing table; the count comes straight
        ' from the binding.
        Return ListBind.Count
    End Function
    Sub ListPrint()

        ' Printing hands report ID CLIE to the report viewer.
        Dim _ListPara As New JS_ParaFR With {.ReportID = "CLIE"}
        MenuFR.ReportShow(_ListPara)

    End Sub

End Class
