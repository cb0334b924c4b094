' Keeps a list of object records (IDs, two names, two addresses, phone, lock flag) in a DataTable
' bound through a BindingSource, and syncs them with the database through the shared JS_SVR
' command object. ListLoad replaces the table, and ListEdit re-queries only the current row by
' ObjectID. ListSave, ListDel and ListChange act on the row from ListPosition, so bound-control
' values must first be pushed back with ListWrite. ListExists checks an ObjectID either given by
' the caller or taken from the current row, and iSave decides which case applies.
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Common

Public Class YS_clsObject
    Public Property iSave As Byte
    Public Property MenuID As String
    Public Property ListData As DataTable = New DataTable()
    Public Property ListBind As BindingSource = New BindingSource()

    Private Sub ListQuery(ByVal [where] As String, ByVal IsTemp As Boolean)
        With (JS_SVR)
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spObject_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", [where])
            If IsTemp Then
                Dim data As DataTable = .ReturnDataTable()
                If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                    ' Only the first returned row is passed to JS_UpdateRow with the current row
                    ' and the ObjectID key; the rest of the list stays bound as is.
                    JS_UpdateRow(data.Rows(0), ListPosition(), "ObjectID")
                End If
            Else
                ' Replacing ListData here leaves references to the previous table detached from
                ' the grid.
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal [where] As String)
        ListQuery([where], False)
    End Sub

    Public Sub ListEdit()
        Dim NewRow As DataRow = ListPosition()
        ' Quotes are doubled because the ID is spliced into filter text, so an ObjectID of A'B
        ' becomes 'A''B'.
        Dim [where] As String = " WHERE (ObjectID='" & Replace(NewRow("ObjectID").ToString(), "'", "''") & "')"
        ListQuery([where], True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim NewRow As DataRow = ListData.NewRow()
        JS_FixNull(NewRow)
        ListData.Rows.Add(NewRow)
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    Public Function ListCopy() As DataRow
        ' Unlike a barcode copy, the ObjectID is kept, so the copy carries the same ID as its
        ' source until it is changed.
        Dim NewRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With NewRow
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    Public Function ListDel() As Boolean
        Dim drow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spObject_Del"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", drow("ObjectID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim drow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spObject_Save"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", drow("ObjectID"))
            .SqlParaAdd("@ObjectName1", drow("ObjectName1"))
            .SqlParaAdd("@ObjectName2", drow("ObjectName2"))
            .SqlParaAdd("@Address1", drow("Address1"))
            .SqlParaAdd("@Address2", drow("Address2"))
            .SqlParaAdd("@Tel", drow("Tel"))
            .SqlParaAdd("@IsLocked", drow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListChange(ByVal objectID2 As String) As Boolean
        Dim drow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spObject_Move"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID1", drow("ObjectID"))
            .SqlParaAdd("@ObjectID2", objectID2)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListExists(ByVal objectID2 As String) As Boolean
        Dim drow As DataRow
        ' An empty argument means checking the current row's own ID, which happens only when iSave
        ' is 2. A non-empty argument is always checked, whatever iSave is.
        If objectID2.Equals("") Then
            If iSave <> 2 Then
                Return False
            End If

            drow = ListPosition()
            objectID2 = CStr(drow("ObjectID"))
        End If

        With (JS_SVR)
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ObjectID FROM YS_tblObject WHERE (ObjectID=@ObjectID)"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", objectID2)
            Dim data As DataTable = .ReturnDataTable()
            If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                Return True
            End If
        End With

        Return False
    End Function

    Public Sub ListImp()
        With (JS_SVR)
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spObject_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim data As DataTable = .ReturnDataTable()
            If data IsNot Nothing Then
                ' A null result keeps the list as it was; any returned table, even an empty one,
                ' replaces its rows.
                ListData.Rows.Clear()
                ListData.Merge(data, True)
            End If
        End With
    End Sub

    Public Sub ListRead()
        ListBind.EndEdit()
        Dim oBind As Binding

        For Each oBind In ListBind.CurrencyManager.Bindings
            oBind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim oBind As Binding

        For Each oBind In ListBind.CurrencyManager.Bindings
            oBind.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        Dim drow As DataRow

        ' Position -1 yields a detached default row that is not part of ListData.
        If ListBind.Position < 0 Then
            drow = ListData.NewRow()
            JS_FixNull(drow)
        Else
            drow = CType(ListBind.Current, DataRowView).Row
            If drow.RowState = DataRowState.Deleted OrElse drow.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows but also clears the pending state of every
                ' added or modified row in the table.
                ListData.AcceptChanges()

                drow = ListPosition()
            End If
        End If

        Return drow
    End Function

    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        End If

        ' Uses the binding's count, which reflects any filter on ListBind.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The report is chosen by MenuID and passed as ReportID to the report viewer.
        Dim JS_ParaFR As Libs.JS_ParaFR = New Libs.JS_ParaFR() With {
            .ReportID = MenuID
        }
        Welvotro.FR.FR_MenuFR.ReportShow(JS_ParaFR)
    End Sub
End Class
