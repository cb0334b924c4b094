' Manages a size list for a grid screen. ListLoad fills ListData from the YS_spSize_Find procedure
' and binds it to ListBind, and the other members work on the row that ListPosition reports as
' current. Grid edits stay local until ListSave, ListDel or ListChange passes that row's values to
' a stored procedure. Each call uses the shared JS_Common.JS_SVR command object, and SqlParaClear
' resets its parameters before they are added. ListEdit reloads a single row from the server to
' refresh the current one, while ListRead and ListWrite copy values between the current row and
' the bound controls.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class YS_clsSize

#Region " Property "
    Public Property iSave As Byte
    Public Property MenuID() As String
    Public Property ListData As New DataTable
    Public Property ListBind() As New BindingSource
#End Region

#Region " Query "
    '@ListQuery
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spSize_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                Dim dt As DataTable = .ReturnDataTable
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition(), "SizeID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    '@ListLoad
    Public Sub ListLoad(where As String)
        'Gọi Proc
        ListQuery(where, False)
    End Sub

    '@ListEdit : Ghi nhận dòng hiện tại
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Quotes are doubled because the ID is placed inside filter text; an ID of 4'5 gives WHERE
        ' (SizeID='4''5').
        Dim where As String = " WHERE (SizeID='" & Replace(dr.Item("SizeID").ToString(), "'", "''") & "')"

        'Gọi Proc
        ListQuery(where, True)
    End Sub

#End Region

#Region " Edit In Grid "
    '@ListAdd : Thêm mới 1 record vào DataTable, không ghi xuống Server
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow()
        JS_Data.JS_FixNull(dr)

        ' The row returned by NewRow is detached until it is added here. MoveLast then moves to
        ' the end of the list, where the new row is expected, and ListRead shows its values in the
        ' bound controls.
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    '@ListCopy : Copy 1 record vào DataTable, không ghi xuống Server
    Public Function ListCopy() As DataRow
        Dim dr As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With dr
            ' The copied row is always reset to unlocked.
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    '@ListDel : Ghi nhận xóa
    Public Function ListDel() As Boolean
        ' If nothing is current, ListPosition supplies a blank row outside ListData, and its
        ' default SizeID is what gets sent.
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spSize_Del"
            .SqlParaClear()
            .SqlParaAdd("@SizeID", dr.Item("SizeID"))
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    '@ListSave : Cập nhật dòng hiện tại
    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spSize_Save"
            .SqlParaClear()
            .SqlParaAdd("@SizeID", dr.Item("SizeID"))
            .SqlParaAdd("@SizeName1", dr.Item("SizeName1"))
            .SqlParaAdd("@SizeName2", dr.Item("SizeName2"))
            .SqlParaAdd("@Barcode", dr.Item("Barcode"))
            .SqlParaAdd("@IsLocked", dr.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' The save mode is taken from the property rather than the row.
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    '@ListChange :Đổi ID dòng hiện tại
    Public Function ListChange(sizeID2 As String) As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spSize_Move"
            .SqlParaClear()
            ' The old ID is sent as @SizeID1 and the new one as @SizeID2; the row in ListData
            ' keeps its old SizeID here.
            .SqlParaAdd("@SizeID1", dr.Item("SizeID"))
            .SqlParaAdd("@SizeID2", sizeID2)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    '@ListExists : kiểm tra cái mới sửa có trên Server hay chưa
    Public Function ListExists(sizeID2 As String) As Boolean
        ' An empty argument means "use the current row", and only in save mode 2. For example,
        ' with iSave 0, ListExists("") returns False at once; with iSave 2 it queries the current
        ' row's SizeID.
        If sizeID2.Equals("") Then
            If iSave <> 2 Then Return False
            Dim dr As DataRow = ListPosition()
            sizeID2 = dr.Item("SizeID")
        End If

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT SizeID FROM YS_tblSize WHERE (SizeID=@SizeID)"
            .SqlParaClear()
            .SqlParaAdd("@SizeID", sizeID2)
            Dim dt As DataTable = .ReturnDataTable
            ' Found means at least one row came back; a Nothing result is treated as absent.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then Return True
            Return False
        End With
    End Function

    '@ListImp: Import from excel
    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spSize_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            Dim dt As DataTable = .ReturnDataTable
            If Not dt Is Nothing Then
                ' The same table object is cleared and merged into instead of being replaced, so
                ' ListBind keeps working without a new DataSource, unlike ListLoad. A Nothing
                ' result leaves the list untouched.
                ListData.Rows.Clear()
                ListData.Merge(dt, True)
            End If
        End With
    End Sub

    '@ListRead
    Public Sub ListRead()
        ' Any pending edit is committed first, so ReadValue then refreshes each control bound
        ' through ListBind from the data source.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub

    '@ListWrite
    Public Sub ListWrite()
        ' The opposite direction of ListRead: each control's value is pushed into the bound row
        ' before ListSave reads it.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub

    '@ListPosition
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        ' An empty list gives Position -1. A new row with nulls fixed is returned so columns can
        ' be read, but it never joins ListData.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow()
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ' AcceptChanges drops rows marked deleted, and calling ListPosition again returns
                ' the row that is then current.
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    '@ListCount
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    '@ListPrint
    Public Sub ListPrint()
        Dim para As New JS_ParaFR
        With para
            ' MenuID selects which report is shown.
            .ReportID = MenuID
        End With

        'Report
        FR_MenuFR.ReportShow(para)
    End Sub
#End Region

End Class
