' Maintains a port list in a bound DataTable. ListQuery serves two purposes: it reloads the whole
' list, or it refreshes only the current row when ListEdit asks for it. Save, delete and the
' existence check act on the row from ListPosition, and save also sends this object's iSave.
' ListImp refills the same table from an import procedure instead of replacing it. All SQL runs
' through the shared JS_Common.JS_SVR object.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class CL_clsPortList
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' With IsTemp False, the result replaces ListData and is rebound. With IsTemp True, the list
    ''' is kept, and the first returned row, the current row and the key name PortID go to
    ''' JS_UpdateRow. Nothing happens if no row comes back.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPortList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If IsTemp = True Then
                Dim dt As DataTable = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition(), "PortID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim row As DataRow = ListPosition()
        ' Single quotes in the key are doubled for the SQL literal, so a PortID of A'B becomes
        ' WHERE (PortID='A''B').
        Dim where As String = " WHERE (PortID='" & row.Item("PortID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ListRead()

        Return row
    End Function

    Public Function ListCopy() As DataRow
        Dim row As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With row
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()

        Return row
    End Function

    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPortList_Del"
            .SqlParaClear()
            .SqlParaAdd("@PortID", row.Item("PortID"))
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPortList_Save"
            .SqlParaClear()
            .SqlParaAdd("@PortID", row.Item("PortID"))
            .SqlParaAdd("@PortName1", row.Item("PortName1"))
            .SqlParaAdd("@PortName2", row.Item("PortName2"))
            .SqlParaAdd("@IsLocked", row.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' iSave comes from this object rather than from the row, so callers set it before
            ' saving.
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spPortList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim dt As DataTable = .ReturnDataTable
            If dt IsNot Nothing Then
                ' Old rows are cleared only if the import returned a table. Merge with
                ' preserveChanges True then loads the imported rows into the same table, so
                ' ListBind keeps its source.
                ListData.Rows.Clear()
                ListData.Merge(dt, True)
            End If
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' The check only runs when iSave is 2, and it returns False otherwise.
        If Me.iSave <> 2 Then Return False

        Dim row As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT PortID FROM CL_tblPortList WHERE (PortID=@PortID)"
            .SqlParaClear()
            .SqlParaAdd("@PortID", row.Item("PortID"))
            Dim dt As DataTable = .ReturnDataTable
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return True
            End If
        End With

        Return False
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
        ' With no current position, the caller gets a new row that has not been added to the
        ' table.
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

    Public Function ListCount() As Integer
        ' Counts the table's rows directly, so rows marked deleted but not yet accepted are
        ' included, and a missing table gives 0.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    Public Sub ListPrint()
        Dim para As New JS_ParaFR
        ' The report ID is fixed here instead of coming from a property.
        para.ReportID = "CLSP"

        FR_MenuFR.ReportShow(para)
    End Sub

End Class
