' Loads the current user's menu entries for the logged-in user and branch into ListData, binds
' them through ListBind, and splits them into root entries and the children of the ParentID
' property. Add and copy create unsaved rows and move the binding onto them. Save, reorder, delete
' and the existence check run against the database through JS_SVR. ListSave acts on the row that
' ListPosition returns. ListDel deletes whatever MenuID holds, and ListExists also sets that
' value.
Imports Welvotro.Libs
Public Class AD_clsMenuUser
    ''' <summary>
    ''' Trường thuộc tính
    ''' </summary>
    Public Property ListData As DataTable
    ''' <summary>
    ''' Created once per instance; ListGet only swaps its DataSource, so controls bound to it keep
    ''' their bindings.
    ''' </summary>
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ParentID As String
    Public Property MenuID As String

    ''' <summary>
    ''' Danh sách dữ liệu
    ''' </summary>
    Public Sub ListGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText() = "AD_spMenuUser_Get"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@BranchID", JS_BranchID)

            ' Replaces any earlier table, and with it any unsaved rows added by ListAdd or
            ' ListCopy.
            Me.ListData = .ReturnDataTable()
            Me.ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Danh sách thư mục cha
    ''' </summary>
    Public Function MenuRoot() As DataTable
        ' Loads on first use; the second check returns Nothing when loading produced no table.
        If ListData Is Nothing Then ListGet()
        If ListData Is Nothing Then Return Nothing

        ' A root entry points to itself: MenuID equals ParentID. Roots are sorted by iRow, then
        ' MenuID.
        Dim _lst = From row In Me.ListData
            Let id = row.Field(Of String)("MenuID")
            Let ml = row.Field(Of String)("ModuleID")
            Let pr = row.Field(Of String)("ParentID")
            Let it = row.Field(Of Integer)("iRow")
            Where id.Equals(pr)
            Order By it, id
            Select row
        Return JS_Linq2Table(_lst, ListData)
    End Function
    ''' <summary>
    ''' Danh sách thư mục con
    ''' </summary>
    Public Function MenuChild() As DataTable
        ' Does not load by itself, so ListData must already be filled by ListGet or MenuRoot. With
        ' ParentID "A", row "A1"/"A" is kept, while the root row "A"/"A" is excluded.
        Dim _lst = From row In Me.ListData
            Let id = row.Field(Of String)("MenuID")
            Let ml = row.Field(Of String)("ModuleID")
            Let pr = row.Field(Of String)("ParentID")
            Let ur = row.Field(Of String)("UrlLink")
            Let it = row.Field(Of Integer)("iRow")
            Where Not id.Equals(pr) AndAlso pr.Equals(ParentID)
            Order By it, id
            Select row
        Return JS_Linq2Table(_lst, ListData)
    End Function

    Public Function ListExists(id As String) As Boolean
        Me.MenuID = id
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText() = "SELECT * FROM AD_tblMenuUser WHERE (UserID=@UserID) AND (MenuID=@MenuID)"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", Me.MenuID)
        End With
        dt = JS_SVR.ReturnDataTable()
        ' True when at least one row matches both the user and the menu; a Nothing or empty result
        ' gives False.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True
        Return False
    End Function

    Public Function ListOrder(ByVal cMenuID As String, ByVal pMenuID As String, ByVal iRow As Integer) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuUser_Order"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", cMenuID)
            .SqlParaAdd("@ParentID", pMenuID)
            .SqlParaAdd("@iRow", iRow)

            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Thêm dòng mới
    ''' </summary>
    Public Function ListAdd() As DataRow
        ' The new row has an empty MenuID and takes its parent from the ParentID property. It
        ' exists only locally until ListSave sends it.
        Dim nRow As DataRow = ListData.NewRow
        With nRow
            .Item("MenuID") = ""
            .Item("MenuName1") = ""
            .Item("ParentID") = Me.ParentID
            .Item("iRow") = 1
        End With
        ListData.Rows.Add(nRow)
        ' Makes the added row current, so that ListPosition and ListSave pick it.
        ListBind.MoveLast()

        Return nRow
    End Function

    Public Function ListCopy() As DataRow
        Dim Row As DataRow = ListPosition()
        Dim nRow As DataRow = ListData.NewRow()
        JS_CopyRow(Row, nRow)

        With nRow
            ' The key is cleared so the copy does not carry the source row's MenuID.
            .Item("MenuID") = ""
        End With

        ListData.Rows.Add(nRow)
        ListBind.MoveLast()

        Return nRow
    End Function

    Public Function ListSave() As Boolean
        ' Sends the current row. With no current item, this is a fresh row filled by JS_FixNull.
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuUser_Save"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", row("MenuID"))
            .SqlParaAdd("@MenuName1", row("MenuName1"))
            .SqlParaAdd("@ParentID", row("ParentID"))
            .SqlParaAdd("@iRow", row("iRow"))

            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText() = "AD_spMenuUser_Del"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", Me.MenuID)

            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Dòng dịch chuyển
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim Row As DataRow
        ' A negative position means the binding has no current item, for example an empty list.
        If ListBind.Position < 0 Then
            Row = ListData.NewRow
            JS_FixNull(Row)
        Else
            Row = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges drops deleted rows from the table, so the recursive call then finds a
            ' live current row.
            If (Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached) Then
                ListData.AcceptChanges()
                Row = Me.ListPosition
            End If
        End If
        Return Row
    End Function

    Public Sub ListRead()
        ' EndEdit commits the pending edit first; ReadValue then refreshes each bound control from
        ' the data source.
        ListBind.EndEdit()
        For Each Bd As Binding In ListBind.CurrencyManager.Bindings
            Bd.ReadValue()
        Next
    End Sub

    Public Sub ListdWrite()
        ListBind.EndEdit()
        For Each Bd As Binding In ListBind.CurrencyManager.Bindings
            ' Pushes each control's value into the data source, the reverse of ListRead.
            Bd.WriteValue()
        Next
    End Sub
End Class
