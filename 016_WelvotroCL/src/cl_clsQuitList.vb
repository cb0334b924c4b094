' Keeps the quit list in a DataTable shown through a BindingSource. ListLoad fills and binds the
' table and must run before the other members. Row changes stay local until ListSave or ListDel
' sends the current row's values or its QuitID through JS_SVR. ListExists checks for an existing
' QuitID only while iSave is 2.
Imports Welvotro.FR.MenuFR
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class CL_clsQuitList
    Property iSave() As Byte
    Property ListData() As DataTable = New DataTable
    Property ListBind() As BindingSource = New BindingSource
    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spQuitList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            ' ListBind is pointed at the new table, so the controls bound to it switch to the
            ' fresh rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData

        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim drM As DataRow = ListData.NewRow

        With drM '主键列
            .Item("QuitID") = ""
            .Item("QuitName1") = ""
            .Item("QuitName2") = ""
            .Item("IsLocked") = 0
        End With

        ' The row joins the table before MoveLast, so the move and ListRead both reach it.
        ListData.Rows.Add(drM)
        ListBind.MoveLast()
        ListRead()
        Return drM
    End Function

    Public Function ListCopy() As DataRow
        Dim drM As DataRow = JS_CopyRow(ListData, ListBind.Position)

        With drM
            ' The copy starts unlocked even when its source row is locked.
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()
        Return drM
    End Function

    Public Function ListDel() As Boolean
        Dim drW As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spQuitList_Del"
            .SqlParaClear()
            ' QuitID comes from ListPosition; on an empty list it is the default of a new row that
            ' was never added to the table.
            .SqlParaAdd("@QuitID", drW("QuitID"))
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim drW As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spQuitList_Save" '保存 存储过程
            .SqlParaClear()

            .SqlParaAdd("@QuitID", drW("QuitID"))
            .SqlParaAdd("@QuitName1", drW("QuitName1"))
            .SqlParaAdd("@QuitName2", drW("QuitName2"))
            .SqlParaAdd("@IsLocked", drW("IsLocked"))

            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim drW As DataRow = ListPosition()

        Dim dtExists As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT QuitID FROM CL_tblQuitList WHERE (QuitID=@QuitID)"
            .SqlParaClear()
            ' The query is parameterized, so the ID is never spliced into the SQL text. Any
            ' returned row means the QuitID is already taken.
            .SqlParaAdd("@QuitID", drW("QuitID"))

            dtExists = .ReturnDataTable
        End With

        If dtExists.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        ' Each binding writes its control value back into the current row after EndEdit closes any
        ' open edit.
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub

    Function ListPosition() As DataRow
        If (ListData.Rows.Count <= 0) Then
            Return ListData.NewRow
        End If
        Dim drW As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row runs AcceptChanges on the whole table, which commits
        ' other pending changes too, and then the lookup repeats.
        If drW.RowState = DataRowState.Deleted OrElse drW.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            drW = ListPosition()
        End If
        Return drW
    End Function

    Public Function ListCount() As Integer
        ' ListBind counts only the rows its view shows, so rows that are deleted but not yet
        ' accepted are not counted.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim Para As JS_ParaFR = New JS_ParaFR
        ' Only a fixed report ID is passed; nothing about the current row or the filter reaches
        ' ReportShow.
        Para.ReportID = "CLHQ"
        ReportShow(Para)
    End Sub
End Class
