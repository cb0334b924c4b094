' Keeps the values for one Index4ID in ListData and exposes them to controls through ListBind.
' Single rows are saved, deleted or checked through the shared JS_SVR command object. ListLoad and
' ListImp replace the table and rebind it, while ListAdd and ListCopy add rows locally and move
' the binding to the end. ListDel, ListSave and ListExists act on the row chosen by ListPosition,
' which falls back to a new unattached row when nothing is selected. ListRead and ListWrite move
' values between the bound controls and the current row.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs

Public Class HK_clsIndex4Val
    ''' <summary>
    ''' Only the value 2 lets ListExists query the database.
    ''' </summary>
    Public Property iSave As Byte
    Public Property MenuID As String
    Public Property Index4ID As String
    '---------------
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Val_Get"
            .SqlParaClear()
            .SqlParaAdd("@Index4ID", Index4ID)
            ListData = .ReturnDataTable()
            ' Rebinding is needed because ListData now refers to a new table; controls bound to
            ' ListBind follow the new table through it.
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow()
        JS_FixNull(dr)
        ' The new row takes the current Index4ID, so it belongs to the loaded list.
        dr("Index4ID") = Index4ID
        ListData.Rows.Add(dr)
        ' Moves the current position to the last item, which is where an unsorted view shows the
        ' new row, so later ListPosition calls return that row.
        ListBind.MoveLast()
        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim dr As DataRow = JS_CopyRow(ListData, ListPosition)
        With dr
            ' The copy is stored with IsLocked cleared to 0, whatever the source row held.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        Return dr
    End Function

    Public Function ListDel() As Boolean
        ' With no current row, ListPosition gives a fresh unattached row, so the delete is sent
        ' with that row's ValueID.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Val_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@ValueID", dr("ValueID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListSave() As Boolean
        ' Sends the current row's fields one to one. Edits that are still only in the controls
        ' reach the row through ListWrite.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Val_Save"
            .SqlParaClear()
            .SqlParaAdd("@ValueID", dr("ValueID"))
            .SqlParaAdd("@ValueName1", dr("ValueName1"))
            .SqlParaAdd("@ValueName2", dr("ValueName2"))
            .SqlParaAdd("@Index4ID", dr("Index4ID"))
            .SqlParaAdd("@ValueX", dr("ValueX"))
            .SqlParaAdd("@IsLocked", dr("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spIndex4Val_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The import result replaces ListData entirely and is rebound, as in ListLoad.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' Any iSave other than 2 reports False without a query. With 2, a current ValueID already
        ' present in HK_tblIndex4Val gives True.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim rt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Parameterised text query; any returned row means the ValueID exists.
            .SqlText = "SELECT ValueID FROM HK_tblIndex4Val WHERE (ValueID=@ValueID)"
            .SqlParaClear()
            .SqlParaAdd("@ValueID", dr("ValueID"))
            rt = .ReturnDataTable
        End With
        If rt.Rows.Count > 0 Then Return True
        Return False
    End Function

    Public Sub ListRead()
        ' Ends the pending edit, then pulls the current data values into every bound control.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' Ends the pending edit, then pushes each bound control's value into the data source, the
        ' reverse of ListRead.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' Position is below zero when the binding has no current item, for example when the list
        ' is empty. The returned row comes from NewRow and is never added to ListData.
        If ListBind.Position < 0 Then
            Dim dr As DataRow = ListData.NewRow()
            JS_FixNull(dr)
            Return dr
        Else
            Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
            ' A Deleted or Detached current row can't be used. AcceptChanges drops the deleted
            ' rows from the table, and the lookup then repeats on the new current item.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            End If
            Return dr
        End If
    End Function

    Public Function ListCount() As Integer
        ' Guards against ListData having been set to Nothing through the public property.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function
    Public Sub ListPrint()
        Dim Para As New JS_ParaFR
        ' MenuID doubles as the report ID handed to ReportShow.
        Para.ReportID = MenuID
        FR.FR_MenuFR.ReportShow(Para)
    End Sub
End Class
