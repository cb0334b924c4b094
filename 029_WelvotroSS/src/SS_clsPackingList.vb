' Works with a packing list for one parent IdentityID. ListInfo binds header rows to ListBind, and
' ListLoad loads the detail rows into ChildData. ListGet checks a pack ID against the current
' header and reloads the detail rows on success. ListSave sends every detail row, and ListDel
' removes the list for the parent. ListGet and ListSave take the current header from ListPosition.
' ListSave also needs ChildData to be loaded first.
Imports System.Data.SqlClient
Imports Welvotro.Libs

Public Class SS_clsPackingList
    Public Property IdentityID As String
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ChildData As DataTable

    'Load thông tin Cont về danh sách in Pallet
    Public Sub ListInfo()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spPackingList_Info"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", IdentityID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    'Lấy Detail thông tin Pallet đã pack
    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spPackingList_Child"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", IdentityID)
            ChildData = .ReturnDataTable
        End With
    End Sub

    Public Function ListGet(packID As String) As Boolean
        ' When nothing is selected, the header values come from a blank row whose nulls have been
        ' fixed.
        Dim rHead As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spPackingList_Get"
            .SqlParaClear()
            .SqlParaAdd("@ParentID", IdentityID)
            .SqlParaAdd("@ContNo", rHead("ContNo"))
            .SqlParaAdd("@ViewI3ID", rHead("ViewI3ID"))
            .SqlParaAdd("@SORowID", rHead("SORowID"))
            .SqlParaAdd("@PackID", packID)
            Dim dt As DataTable = .ReturnDataTable
            ' The procedure is expected to return at least one row. Its IsReturn flag alone
            ' decides between success and the error message.
            If CBool(dt.Rows(0)("IsReturn")) Then
                ' On success the detail rows are refetched, so ChildData reflects the accepted
                ' pack.
                ListLoad()
                Return True
            Else
                JS_Funs.JS_MsgBox("Mã kiện: " & packID & " không hợp lệ.", MsgBoxStyle.OkOnly, JS_MsgImage.Error, JS_MsgButton.Yes)
                Return False
            End If
        End With
    End Function

    Public Function ListSave() As Boolean
        For Each dr As DataRow In ChildData.Rows
            ' Deleted rows keep their state. Unchanged rows become Added, so all remaining rows
            ' are sent, not only edited ones. For example, with loaded rows A, B and C, where B is
            ' edited and C is deleted, A becomes Added, B stays Modified and C stays Deleted.
            If dr.RowState = DataRowState.Deleted Then

            Else
                If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
                dr.EndEdit()
            End If
        Next

        Dim rHead As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spPackingList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ParentID", IdentityID)
            .SqlParaAdd("@ContNo", rHead("ContNo"))
            .SqlParaAdd("@PalletKg", rHead("PalletKg"))
            ' Unlike the header values, @IdentityID gets a type, a length of 20 and the column
            ' name IdentityID in place of a value, for use with the rows handed to TableSave.
            .SqlParaAdd("@IdentityID", SqlDbType.VarChar, 20, "IdentityID")
            Return .TableSave(ChildData)
        End With
    End Function

    Public Function ListDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spPackingList_Del"
            .SqlParaClear()
            ' Only the parent ID is passed, with no container from the current header.
            .SqlParaAdd("@ParentID", IdentityID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListPosition() As DataRow
        Dim rHead As DataRow
        ' A position below zero means there is no current row, for example an empty list. A new
        ' detached row with fixed nulls then supplies default header values.
        If ListBind.Position < 0 Then
            rHead = ListData.NewRow
            JS_Data.JS_FixNull(rHead)
        Else
            rHead = CType(ListBind.Current, DataRowView).Row
            ' If the current row is deleted or detached, AcceptChanges clears the pending changes
            ' and the method calls itself again on whatever row is current afterwards.
            If rHead.RowState = DataRowState.Deleted Or rHead.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                rHead = ListPosition()
            End If
        End If
        Return rHead
    End Function
End Class
