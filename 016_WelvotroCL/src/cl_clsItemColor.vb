' Keeps a list of item colours in a DataTable that a BindingSource exposes to bound form controls,
' and moves rows between that list and the database through stored procedures. ListLoad fills the
' table, ListAdd and ListCopy append rows, and ListSave, ListDel and ListExists act on the row
' that ListPosition resolves from the binding's current item. ListRead and ListWrite move values
' between the bound controls and that current row. The iSave value is set by the caller before
' ListSave and ListExists, which both read it.
Imports System.Data
Imports System.Windows.Forms.Binding
Imports System.Windows.Forms.BindingSource

Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class CL_clsItemColor


    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    'Query List
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        ' Passing IsTemp as True refreshes just the current row from the first matching server
        ' row, keyed on ColorID. Passing False replaces ListData with a new table and rebinds,
        ' which drops unsaved local edits.
        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemColor_Find"

            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim _ListTemp As New DataTable
                _ListTemp = .ReturnDataTable
                If _ListTemp IsNot Nothing AndAlso _ListTemp.Rows.Count > 0 Then
                    JS_UpdateRow(_ListTemp.Rows(0), ListPosition(), "ColorID")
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
        ' Single quotes are doubled so the ID stays inside the SQL literal; an ID of O'K becomes
        ' 'O''K'.
        Dim _Where As String = " WHERE (ColorID='" & Replace(_Row("ColorID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)

    End Sub
    Public Function ListAdd() As DataRow
        Dim _Row As DataRow = ListData.NewRow
        With _Row
            ' Columns get defaults before the row joins the table, so the bound controls never
            ' show DBNull for a new row.
            .Item("ColorID") = ""
            .Item("ColorName1") = ""
            .Item("ColorName2") = ""
            .Item("IsLocked") = 0
        End With

        ListData.Rows.Add(_Row)
        ' The new row is last, so moving there makes it current, and ListRead then pushes its
        ' values into the controls.
        ListBind.MoveLast()
        ListRead()

        Return _Row

    End Function
    Public Function ListCopy() As DataRow
        Dim _Row As DataRow = JS_CopyRow(ListData, ListBind.Position)

        With _Row
            ' A copied row starts unlocked even when its source row was locked.
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()

        Return _Row

    End Function
    Public Function ListDel() As Boolean
        Dim _Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemColor_Del"
            .SqlParaClear()
            ' Only the server row is deleted; the local row stays in ListData until the caller
            ' removes it.
            .SqlParaAdd("@ColorID", _Row("ColorID"))
            ' The ExecNonQuery result is converted to the Boolean return value.
            Return .ExecNonQuery()
        End With

    End Function
    Public Function ListSave() As Boolean
        Dim _Row As DataRow = ListPosition()
        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemColor_Save"
            .SqlParaClear()
            .SqlParaAdd("@ColorID", _Row("ColorID"))
            .SqlParaAdd("@ColorName1", _Row("ColorName1"))
            .SqlParaAdd("@ColorName2", _Row("ColorName2"))
            .SqlParaAdd("@IsLocked", _Row("IsLocked"))
            ' JS_LoginID records the logged-in user as the creator.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery()
        End With

    End Function

    'ListCheck前进行验证检查
    Public Function ListExists() As Boolean
        If iSave <> 2 Then
            Return False
        End If

        Dim _ListTemp As New DataTable
        Dim _CheckRow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ColorID FROM CL_tblItemColor WHERE (ColorID=@ColorID)"
            .SqlParaClear()
            .SqlParaAdd("@ColorID", _CheckRow("ColorID"))
            ' The ID is passed as a parameter here, not spliced into the text as in ListEdit.
            _ListTemp = .ReturnDataTable
        End With
        If _ListTemp.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub ListImp()
        Dim _ListTemp As DataTable
        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemColor_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            _ListTemp = .ReturnDataTable

            If _ListTemp IsNot Nothing Then
                ListData.Rows.Clear()
                ' Existing rows are cleared first so the imported rows replace the list; with
                ' preserveChanges True, Merge keeps ListData's own schema.
                ListData.Merge(_ListTemp, True)
            End If
        End With
    End Sub

    Public Sub ListRead()

        ' EndEdit commits any pending edit before each binding reloads its control from the data
        ' source.
        ListBind.EndEdit()
        For Each _Read As Binding In ListBind.CurrencyManager.Bindings
            _Read.ReadValue()
        Next

    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each _Read As Binding In ListBind.CurrencyManager.Bindings
            ' WriteValue copies each control's current value back into the bound row.
            _Read.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' When the list has no current item, a new row that is not added to ListData is returned,
        ' so writes to it leave the list unchanged.
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        Else
            Dim _Position As DataRow = CType(ListBind.Current, DataRowView).Row
            If _Position.RowState = DataRowState.Deleted OrElse _Position.RowState = DataRowState.Detached Then
                ' AcceptChanges removes rows marked deleted, so the binding moves to a live row
                ' before the lookup is retried.
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return _Position
            End If
        End If

    End Function

    Public Function ListCount() As Integer

        If ListData Is Nothing Then
            ' A missing table counts as zero rows; otherwise the count comes from the binding,
            ' which includes any filter it applies.
            Return 0
        Else
            Return ListBind.Count
        End If

    End Function

    Sub ListPrint()

        ' The list is printed by handing report ID CLIC to the report viewer.
        Dim _ListPara As New JS_ParaFR With {.ReportID = "CLIC"}
        MenuFR.ReportShow(_ListPara)

    End Sub

End Class
