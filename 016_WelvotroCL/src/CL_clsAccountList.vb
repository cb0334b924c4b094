' Keeps an account list in a DataTable bound through a BindingSource, and moves rows between it
' and the database by stored procedures run on the shared JS_SVR object. ListLoad and ListImp fill
' the table and rebind it, and ListAdd and ListCopy put a row into it. ListPosition gives the row
' the binding points at, and ListEdit, ListSave, ListDel and ListExists all act on that row.
' ListWrite pushes control values into the row, and ListRead pushes row values back into the
' controls.
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.FR
Imports DevExpress.XtraEditors
Imports Welvotro.SVR
Imports DevExpress.XtraBars

Public Class CL_clsAccountList
    '1-ประกาศตัวแปร
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    '2-ประกาศฟังก์ชั่น
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAccountList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim dt As New DataTable
                dt = .ReturnDataTable
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "AccountID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes in the ID are doubled so the value stays inside the quoted literal, e.g.
        ' A'1 gives WHERE (AccountID='A''1').
        Dim _Where As String = " WHERE (AccountID='" & Replace(dr("AccountID").ToString, "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    Public Function ListAdd() As DataRow
        ' Each column that ListSave reads is given a starting value here, and BranchID comes from
        ' the current JS_BranchID.
        Dim dr As DataRow = ListData.NewRow
        With dr
            .Item("AccountID") = ""
            .Item("AccountName1") = ""
            .Item("AccountName2") = ""
            .Item("ParentID") = ""
            .Item("IsParent") = 0
            .Item("iAccount") = 9
            .Item("IsJob") = 0
            .Item("IsCost") = 0
            .Item("IsProj") = 0
            .Item("BranchID") = JS_BranchID
            .Item("OrglID") = ""
            .Item("BankAcNoID") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(dr)
        ' The new row is last in the table, so moving there selects it, and ListRead then shows
        ' its defaults in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    Public Function ListCopy() As DataRow
        Dim dr As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With dr
            ' A copied row starts unlocked and belongs to the logged-in user.
            .Item("IsLocked") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAccountList_Del"
            .SqlParaClear()
            .SqlParaAdd("@AccountID", dr("AccountID"))
            ' Returns what ExecNonQuery reports, and the row itself stays in ListData.
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        ' The row saved is the one at the binding's current position, so values still held in
        ' controls reach it only after ListWrite has run.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAccountList_Save"
            .SqlParaClear()
            .SqlParaAdd("@AccountID", dr("AccountID"))
            .SqlParaAdd("@AccountName1", dr("AccountName1"))
            .SqlParaAdd("@AccountName2", dr("AccountName2"))
            .SqlParaAdd("@ParentID", dr("ParentID"))
            .SqlParaAdd("@IsParent", dr("IsParent"))
            .SqlParaAdd("@iAccount", dr("iAccount"))
            .SqlParaAdd("@IsProj", dr("IsProj"))
            .SqlParaAdd("@IsJob", dr("IsJob"))
            .SqlParaAdd("@IsCost", dr("IsCost"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@OrglID", dr("OrglID"))
            .SqlParaAdd("@BankAcNoID", dr("BankAcNoID"))
            .SqlParaAdd("@IsLocked", dr("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery
        End With
    End Function
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spAccountList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListExists() As Boolean
        ' For any iSave other than 2 no query is made and the result is False.
        If Not iSave = 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dto As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT AccountID FROM CL_tblAccountList WHERE (AccountID=@AccountID)"
            .SqlParaClear()
            .SqlParaAdd("@AccountID", dr("AccountID"))
            dto = .ReturnDataTable
        End With
        ' True when the ID is already present in CL_tblAccountList.
        If dto.Rows.Count > 0 Then Return True
        Return False
    End Function
    Public Function ListPosition() As DataRow
        ' With an empty table a new, unattached row is returned, so callers can still read its
        ' columns.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
        ' When the current row is deleted or detached, AcceptChanges is called and the current row
        ' is read again.
        If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            dr = ListPosition()
        End If
        Return dr
    End Function
    Public Sub ListRead()
        ' EndEdit commits any pending edit first, and then each binding reloads its control from
        ' the data source.
        ListBind.EndEdit()
        For Each bnd As Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            bnd.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bnd As Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            ' Pushes each control's value into the current row, the reverse of ListRead.
            bnd.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' Zero when no table has been assigned.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function
    Public Sub ListPrint()
        ' Shows the report with ID CLA through MenuFR.
        Dim para As New JS_ParaFR With {.ReportID = "CLA"}
        MenuFR.ReportShow(para)
    End Sub
End Class
