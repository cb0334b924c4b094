' Loads a machine-filtered table and a filtered production schedule through stored procedures on
' the shared JS_Common.JS_Svr object, and saves edits made to the current schedule row. ScheLoad
' fills ScheData and binds it to ScheBind, so bound form controls follow the current row. ScheLoad
' must run before the save functions or SchePosition, because they read ScheData and ScheBind.
' Date1 and Date2 act as both filter input and output.
Imports Welvotro.Libs

Public Class MM_clsMasterSche
    Public Property SessionID As String = ""
    Public Property MPMRowID As String = ""
    Public Property SOID As String = ""
    Public Property MacCateID As String = ""
    Public Property ItemID As String = ""
    Public Property Date1 As Date = Today
    Public Property Date2 As Date = Today
    Public Property Is1MU As Boolean = False
    Public Property Is2GC As Boolean = False
    Public Property Is3SX As Boolean = False
    Public Property ScheData As DataTable
    Public Property ScheBind As New BindingSource
    Public Property ModData As DataTable
    ''' <summary>
    ''' Uses only SessionID, MacCateID and the date range, with an empty item plan ID; the result is
    ''' kept in ModData and not bound.
    ''' </summary>
    Public Sub MacLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterSche_Mod"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@ItemPlanID", "")
            .SqlParaAdd("@PlanDate1", Date1)
            .SqlParaAdd("@PlanDate2", Date2)
            ModData = .ReturnDataTable
        End With
    End Sub
    Public Sub ScheLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterSche_Prod"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MPMRowID", MPMRowID)
            .SqlParaAdd("@SOID", SOID)
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@Is1MU", Is1MU)
            .SqlParaAdd("@Is2GC", Is2GC)
            .SqlParaAdd("@Is3SX", Is3SX)
            ScheData = .ReturnDataTable
            ScheBind.DataSource = ScheData
        End With
        ' When rows come back, Date1 and Date2 are replaced by the first row's values, so the next
        ' load uses that range; with zero rows they stay as given.
        If ScheData.Rows.Count > 0 Then
            Date1 = ScheData.Rows(0)("Date1")
            Date2 = ScheData.Rows(0)("Date2")
        End If
    End Sub
    Public Function ScheSave() As Boolean
        Dim r As DataRow = SchePosition()
        ' The row is marked Unchanged before saving, so its edit no longer counts as a pending
        ' change in ScheData.
        r.AcceptChanges()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterPlan_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", "")
            .SqlParaAdd("@MPMRowID", r("MPMRowID"))
            .SqlParaAdd("@SODRowID", r("SODRowID"))
            .SqlParaAdd("@ViewI3ID", r("ViewI3ID"))
            .SqlParaAdd("@PlanDate1", r("PlanDate1"))
            .SqlParaAdd("@PlanDate2", r("PlanDate2"))
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Unlike ScheSave, it sends the row's Deadline and LtdDate plus the logged-in user, and leaves
    ''' the row's state as it is.
    ''' </summary>
    Public Function SODateSave() As Boolean
        Dim r As DataRow = SchePosition()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrderItem_Date"
            .SqlParaClear()
            .SqlParaAdd("@RowID", r("SODRowID"))
            .SqlParaAdd("@DevDate", r("Deadline"))
            .SqlParaAdd("@LtdDate", r("LtdDate"))
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function SchePosition() As DataRow
        Dim r As DataRow
        ' With no current row, a detached new row passed through JS_FixNull is returned, so
        ' callers still get a row.
        If ScheBind.Position < 0 Then
            r = ScheData.NewRow
            Libs.JS_FixNull(r)
        Else
            r = CType(ScheBind.Current, DataRowView).Row
            If r.RowState = DataRowState.Deleted OrElse r.RowState = DataRowState.Detached Then
                ' Accepting changes on the table drops deleted rows, and the recursive call then
                ' reads whatever row is current.
                ScheData.AcceptChanges()
                r = SchePosition()
            End If
        End If

        Return r
    End Function
    Public Sub ScheRead()
        ' EndEdit commits any pending edit first. ScheRead then reloads the bound controls from
        ' the data, and ScheWrite pushes control values into it.
        ScheBind.EndEdit()
        For Each v As Binding In ScheBind.CurrencyManager.Bindings
            v.ReadValue()
        Next
    End Sub
    Public Sub ScheWrite()
        ScheBind.EndEdit()
        For Each v As Binding In ScheBind.CurrencyManager.Bindings
            v.WriteValue()
        Next
    End Sub
End Class
