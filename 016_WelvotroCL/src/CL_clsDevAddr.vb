' Keeps an editable list of address records from CL_tblDevAddr in a DataTable that is exposed to
' controls through a BindingSource. ListLoad fills the table, ListAdd creates a keyed row, and
' ListSave and ListDel send the current row to stored procedures. Every database call sets the
' command type, text and parameters afresh on the shared JS_Common.JS_SVR object. ListPosition
' picks the row those calls use, and ListRead and ListWrite move values between that row and the
' bound controls.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class CL_clsDevAddr
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' Replaces ListData with a new table holding every row, then rebinds ListBind so bound
    ''' controls follow it.
    ''' </summary>
    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM CL_tblDevAddr"
            .SqlParaClear()

            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)

        ' The key is set before the row joins the table because ListSave and ListDel both identify
        ' the record by MRowID.
        row.Item("MRowID") = JS_Funs.JS_NewID()

        ListData.Rows.Add(row)
        ' Moving to the last position makes the new row current, so ListRead fills the controls
        ' from it.
        ListBind.MoveLast()
        ListRead()

        Return row
    End Function

    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spDevAddr_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row.Item("MRowID"))

            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spDevAddr_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row.Item("MRowID"))
            .SqlParaAdd("@Name", row.Item("Name"))
            .SqlParaAdd("@Addr", row.Item("Addr"))
            .SqlParaAdd("@Tel", row.Item("Tel"))
            .SqlParaAdd("@Fax", row.Item("Fax"))
            .SqlParaAdd("@Contact", row.Item("Contact"))

            Return .ExecNonTrans
        End With
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            objBind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            objBind.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If

        Return row
    End Function

    ''' <summary>
    ''' Counts through the binding, so rows marked deleted are left out.
    ''' </summary>
    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function

End Class
