' Keeps the spot list behind a form: ListData holds the rows and ListBind exposes them to bound
' controls along with a current position. Loads and imports replace ListData with a fresh table
' from a stored procedure and rebind it, while save, delete and the duplicate check act on the row
' that ListPosition resolves as current. JS_SVR is a shared command object, so each call sets
' command type and text and clears old parameters before adding new ones. iSave and MenuID are
' sent as they stand when ListSave or ListDel runs.
Imports System.Data
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class EM_clsSpot
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spSpot_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Function ListAdd() As DataRow
        Dim dRow As DataRow
        dRow = ListData.NewRow
        JS_FixNull(dRow)
        ListData.Rows.Add(dRow)
        ' MoveLast makes the appended row current, so a later ListPosition or ListSave acts on it.
        ListBind.MoveLast()
        Return dRow
    End Function
    Function ListCopy() As DataRow
        Dim dRow As DataRow
        dRow = JS_CopyRow(ListData, ListBind.Position)
        JS_FixNull(dRow)
        ' The copy starts with IsLocked cleared to 0, whatever the source row held.
        dRow("IsLocked") = 0
        ListBind.MoveLast()
        Return dRow
    End Function
    Function ListDel() As Boolean
        Dim dRow As DataRow
        dRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spSpot_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SpotID", dRow("SpotID"))
            ' Only the server is asked to delete; ListData itself is not changed here, and the
            ' boolean from ExecNonTrans is returned as is.
            Return .ExecNonTrans()
        End With
    End Function
    Function ListSave() As Boolean
        Dim dRow As DataRow
        dRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spSpot_Save"
            .SqlParaClear()
            .SqlParaAdd("@SpotID", dRow("SpotID"))
            .SqlParaAdd("@SpotName1", dRow("SpotName1"))
            .SqlParaAdd("@SpotName2", dRow("SpotName2"))
            .SqlParaAdd("@IsLocked", dRow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    Function ListExists() As Boolean
        ' A lookup runs only when iSave is 2; any other iSave yields False. Example: iSave 2 with
        ' a SpotID already in EM_tblSpot returns True, and an unknown SpotID or an empty result
        ' returns False.
        If (Me.iSave = 2) Then
            Dim dRow As DataRow
            dRow = ListPosition()
            Dim dt As New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT SpotID FROM EM_tblSpot WHERE (SpotID=@SpotID)"
                .SqlParaClear()
                .SqlParaAdd("@SpotID", dRow("SpotID"))
                dt = .ReturnDataTable
            End With
            If (Not dt Is Nothing AndAlso dt.Rows.Count > 0) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spSpot_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Function ListPosition() As DataRow
        Dim dRow As DataRow
        ' Position is -1 when the list is empty; a blank row is then returned that is never added
        ' to ListData.
        If (ListBind.Position < 0) Then
            dRow = ListData.NewRow
            JS_FixNull(dRow)
        Else
            dRow = CType(ListBind.Current, DataRowView).Row
            If (dRow.RowState = DataRowState.Deleted) OrElse (dRow.RowState = DataRowState.Detached) Then
                ' AcceptChanges drops rows marked deleted from the table, after which the method
                ' calls itself to read the row that is now current.
                ListData.AcceptChanges()
                dRow = ListPosition()
            End If
        End If
        Return dRow
    End Function
    Sub ListRead()
        ListBind.EndEdit()
        Dim keyProperty As Binding
        ' EndEdit commits any pending edit first; ReadValue then refreshes each bound control from
        ' the data source, the reverse direction of WriteValue in ListWrite.
        For Each keyProperty In ListBind.CurrencyManager.Bindings
            keyProperty.ReadValue()
        Next
    End Sub
    Sub ListWrite()
        ListBind.EndEdit()
        Dim keyProperty As Binding
        For Each keyProperty In ListBind.CurrencyManager.Bindings
            keyProperty.WriteValue()
        Next
    End Sub
    Function ListCount() As Integer
        If (ListData Is Nothing) Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
    Sub ListPrint()
        Dim _FR = New JS_ParaFR With {
            .ReportID = MenuID
         }
        FR_MenuFR.ReportShow(_FR)
    End Sub
End Class
