' Holds the item list for an editing form. ListLoad fills ListData through the YS_spItem_Find
' procedure and binds it to ListBind, and the other methods act on the bound row that ListPosition
' returns. Save, delete and move calls pass the login ID and MenuID to stored procedures on the
' shared JS_SVR. iSave selects new or edit mode for the save procedure and for ListExists.
' ListRead and ListWrite move values between the bound controls and the data.
Imports System.Data
Imports Welvotro.FR
Imports Welvotro.Libs

Public Class YS_clsItem
#Region "[===== 屬性 =====]"
    Public Property iSave As Byte '1新增 2修改
    Public Property MenuID As String
    Public Property ListData As New DataTable()
    Public Property ListBind As New BindingSource()

#End Region

#Region "[===== 方法 =====]"
    ''' <summary>
    ''' With IsTemp, only the first returned row is copied into the current row through
    ''' JS_UpdateRow. Otherwise ListData is replaced and rebound, which drops any unsaved rows.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal IsTemp As Boolean)
        ' JS_SVR is shared, so each call resets the command type and text and clears earlier
        ' parameters before adding new ones.
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spItem_Find" : .SqlParaClear()
            .SqlParaAdd("@Where", where)

            If IsTemp = True Then
                Dim dt As DataTable = .ReturnDataTable
                ' An empty or missing result leaves the current row as it was.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition(), "ItemID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim row As DataRow = ListPosition()
        ' Quotes are doubled inside the literal: ItemID A'1 gives " WHERE (ItemID='A''1')".
        Dim where As String = " WHERE (ItemID='" & Convert.ToString(row("ItemID")).Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow()
        JS_Data.JS_FixNull(row)
        ListData.Rows.Add(row)
        ' MoveLast makes the added row current, and ListRead then refreshes the controls to show
        ' it.
        ListBind.MoveLast()

        ListRead()
        Return row
    End Function
    Public Function ListCopy() As DataRow
        Dim row As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        ' The copy is always unlocked, whatever the source row's IsLocked value.
        With row : .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()
        Return row
    End Function
    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spItem_Del" : .SqlParaClear()
            .SqlParaAdd("@ItemID", row("ItemID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spItem_Save" : .SqlParaClear()
            .SqlParaAdd("@ItemID", row("ItemID"))
            .SqlParaAdd("@ItemName1", row("ItemName1"))
            .SqlParaAdd("@ItemName2", row("ItemName2"))
            .SqlParaAdd("@Material", row("Material"))
            .SqlParaAdd("@UMname", row("UMname"))
            .SqlParaAdd("@Barcode", row("Barcode"))
            .SqlParaAdd("@IsColor", row("IsColor"))
            .SqlParaAdd("@IsSize", row("IsSize"))
            .SqlParaAdd("@IsLocked", row("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' The procedure receives the mode: 1 for new, 2 for edit.
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListChange(ByVal itemID2 As String) As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spItem_Move" : .SqlParaClear()
            ' The current row's ItemID is sent as @ItemID1 and the given itemID2 as @ItemID2.
            .SqlParaAdd("@ItemID1", row("ItemID"))
            .SqlParaAdd("@ItemID2", itemID2)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListExists(ByVal itemID2 As String) As Boolean
        ' An empty ID in edit mode checks the current row's ID; in new mode it returns False
        ' without querying.
        If itemID2.Equals("") Then
            If iSave = 2 Then
                Dim row As DataRow = ListPosition()
                itemID2 = row("ItemID") '修改
            Else : Return False '新增
            End If
        End If

        ' This is a parameterized query; any returned row counts as a match.
        With JS_SVR : .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ItemID" & " FROM YS_tblItem" &
                       " WHERE (ItemID=@ItemID)"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", itemID2)

            Dim dt As DataTable = .ReturnDataTable()
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return True '存在
            End If
        End With

        Return False '不存在
    End Function
    Public Sub ListImp()
        With JS_SVR : .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spItem_Imp" : .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Dim dt As DataTable = .ReturnDataTable()
            If dt IsNot Nothing Then
                ' Clearing the rows keeps the same ListData object, so ListBind stays attached.
                ' Merge(dt, True) uses MissingSchemaAction.Add, so columns found only in dt are
                ' added.
                ListData.Rows.Clear() 'dt欄位會與ListData不同
                ListData.Merge(dt, True)
            End If
        End With
    End Sub

#End Region

#Region "[===== 屬性 =====]"
    Public Sub ListRead()
        ' EndEdit first commits pending edits, so ReadValue does not reload over an unfinished
        ' edit.
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            objBind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each objBind As Binding In ListBind.CurrencyManager.Bindings
            ' WriteValue pushes each bound control's value into the data source.
            objBind.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        Dim row As DataRow

        ' With no current row, such as an empty list, a blank detached row is returned, so callers
        ' still get an ItemID column to read.
        If ListBind.Position < 0 Then
            row = ListData.NewRow()
            JS_Data.JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse
               row.RowState = DataRowState.Detached Then

                ' AcceptChanges removes deleted rows from the table; the recursive call then reads
                ' the row now at the current position.
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If

        Return row
    End Function
    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else : Return ListBind.Count
        End If
    End Function

#End Region

#Region "[===== 列印 =====]"
    Public Sub ListPrint()
        Dim para As New JS_ParaFR() : With para
            ' MenuID doubles as the report ID, so the caller must set it before printing.
            .ReportID = MenuID
        End With
        FR_MenuFR.ReportShow(para)
    End Sub

#End Region

End Class
