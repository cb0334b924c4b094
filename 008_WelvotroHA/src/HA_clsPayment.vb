' Keeps a list of payment header rows and the detail rows of the current header in step with bound
' form controls and with stored procedures run through JS_SVR. ListData is shown through ListBind,
' and nearly every operation acts on the row ListPosition returns, so the binding's current row is
' state shared by all methods. ListRead and ListWrite copy values between the controls and that
' row, while ListSave writes the server's key back into it. Detail methods replace DetailData with
' each load, and DetailSave sends it to the server under SessionID.
Imports System.Windows.Forms
Imports Welvotro.SVR
Imports Welvotro.FR
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports System.Data

Public Class HA_clsPayment
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property DetailData As DataTable
    Public Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        DetailData = New DataTable
    End Sub
    ''' <summary>
    ''' With IsTemp True, only the first returned row is merged into the current list row by
    ''' JS_UpdateRow, matched on MRowID, so the binding and its position stay as they are; an empty
    ''' result leaves everything unchanged. Otherwise the whole ListData is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            ' Process Cmd
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPayment_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp = True Then
                Dim tbl As New DataTable
                tbl = .ReturnDataTable
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                    JS_UpdateRow(tbl.Rows(0), ListPosition, "MRowID")
                End If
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
        Dim drLoad As DataRow = ListPosition()
        ' Single quotes are doubled so the key stays inside the SQL literal, e.g. A'B becomes
        ' A''B; the fragment is sent whole as @Where.
        Dim _Where As String = " WHERE (H.MRowID='" & drLoad.Item("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    Public Function ListAdd() As DataRow
        ' Sets defaults for every column ListSave sends, with an empty MRowID until a save returns
        ' a key. MoveLast moves to the binding's last row, where an unsorted binding shows the new
        ' row, and ListRead then loads it into the controls.
        Dim drCurrent As DataRow = ListData.NewRow()
        With drCurrent
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("BankObjID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drCurrent)
        ListBind.MoveLast()
        ListRead()
        Return drCurrent
    End Function
    Public Function ListCopy() As DataRow
        Dim drLoad As DataRow = ListPosition()
        ' Copies branch, bank, memos and SysID from the current row, but takes PeriodID and
        ' CreatorID from the session and blanks MRowID, as ListAdd does.
        Dim drCurrent As DataRow = ListData.NewRow()
        With drCurrent
            .Item("MRowID") = ""
            .Item("BranchID") = drLoad.Item("BranchID")
            .Item("BankObjID") = drLoad.Item("BankObjID")
            .Item("PeriodID") = JS_PeriodID
            .Item("Memo1") = drLoad.Item("Memo1")
            .Item("Memo2") = drLoad.Item("Memo2")
            .Item("SysID") = drLoad.Item("SysID")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drCurrent)
        ListBind.MoveLast()
        ListRead()
        Return drCurrent
    End Function
    ''' <summary>
    ''' Only runs the delete procedure; the row stays in ListData and the binding, and the result of
    ''' ExecNonQuery is returned.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim drDel As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPayment_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drDel.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim dtReturn As New DataTable
        ' Parameters come from the row as it stands, so control edits are saved only if they were
        ' written to the row before this call.
        Dim drCurrent As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPayment_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drCurrent.Item("MRowID"))
            .SqlParaAdd("@BranchID", drCurrent.Item("BranchID"))
            .SqlParaAdd("@BankObjID", drCurrent.Item("BankObjID"))
            .SqlParaAdd("@PeriodID", drCurrent.Item("PeriodID"))
            .SqlParaAdd("@Memo1", drCurrent.Item("Memo1"))
            .SqlParaAdd("@Memo2", drCurrent.Item("Memo2"))
            .SqlParaAdd("@SysID", drCurrent.Item("SysID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)


            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            dtReturn = .ReturnDataTable
        End With
        ' The first result row supplies the key for the current row and the IsReturn flag,
        ' converted with CBool; an empty result returns False and changes nothing.
        If dtReturn.Rows.Count > 0 Then
            drCurrent.Item("MRowID") = dtReturn.Rows(0).Item("MRowID")
            ListWrite()
            Return CBool(dtReturn.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If
    End Function
    Public Sub ListRead()
        Dim k As Binding
        ' EndEdit commits any pending edit on the current item before every binding reloads its
        ' control from the row.
        ListBind.EndEdit()
        For Each k In ListBind.CurrencyManager.Bindings
            k.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        Dim k As Binding
        ' Reverse of ListRead: each binding pushes its control's value into the current row.
        ListBind.EndEdit()
        For Each k In ListBind.CurrencyManager.Bindings
            k.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' If the current row is Deleted or Detached, AcceptChanges drops deleted rows and the lookup
    ''' runs again. An empty binding yields a new row that is never added to ListData, so callers
    ''' read its defaults.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count > 0 Then
            Dim drc As DataRow = CType(ListBind.Current, DataRowView).Row
            If drc.RowState = DataRowState.Deleted OrElse drc.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                drc = ListPosition()
            End If
            Return drc
        Else
            Return ListData.NewRow()
        End If
    End Function
    Public Function ListCount() As Int32
        ' Returns 0 instead of failing when ListBind is Nothing.
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function
    Public Sub ListPrint()
        ' The report opens only if the preparation procedure succeeds; MenuID serves as the report
        ' ID.
        If RunSP() = False Then Exit Sub
        Dim _Para As New JS_ParaFR
        _Para.ReportID = MenuID
        MenuFR.ReportShow(_Para)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_prtPayment"
            .SqlParaClear()
            ' SessionID is the value sent as @MRowID.
            .SqlParaAdd("@MRowID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    Public Sub DetailLoad()
        ' Loads the details of the current header by its MRowID with @IsTemp 0, replacing
        ' DetailData.
        Dim drMaster As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPaymentDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drMaster.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    Public Function DetailSave() As Boolean
        Dim i As Int32
        With DetailData
            ' Deleted rows are skipped and keep their state. Unchanged rows are marked Added, so
            ' TableSave receives them along with new and edited rows, and EndEdit commits pending
            ' edits.
            For i = 0 To .Rows.Count - 1
                If .Rows(i).RowState = DataRowState.Deleted Then
                    Continue For
                ElseIf .Rows(i).RowState = DataRowState.Unchanged Then
                    .Rows(i).SetAdded()
                End If
                .Rows(i).EndEdit()
            Next
        End With
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPaymentDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is bound by name to a DetailData column, e.g. Remark as
            ' NVarChar(250), so every row supplies its own values.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@PayAmt", SqlDbType.Decimal, 18, "PayAmt")
            .SqlParaAdd("@BankFee", SqlDbType.Decimal, 18, "BankFee")
            .SqlParaAdd("@BankObjID", SqlDbType.VarChar, 15, "BankObjID")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(DetailData)
        End With
    End Function
    Public Function DetailNew() As DataRow
        Dim drCur As DataRow
        ' BankNo gets a default here but is not among the columns DetailSave sends.
        drCur = DetailData.NewRow()
        With drCur
            .Item("EmpRowID") = ""
            .Item("PayAmt") = 0
            .Item("BankFee") = 0
            .Item("BankObjID") = ""
            .Item("BankNo") = ""
            .Item("Remark") = ""
        End With
        DetailData.Rows.Add(drCur)
        Return drCur
    End Function
    Public Sub Detail_Excel()
        ' Replaces DetailData with imported rows found by JS_OutputName, then JS_FixNull runs on
        ' the new table.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPaymentDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Get()
        ' Control values are written first, so the branch, bank and period sent are the ones on
        ' screen.
        ListWrite()
        Dim _Master As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPaymentDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", _Master.Item("BranchID"))
            .SqlParaAdd("@BankObjID", _Master.Item("BankObjID"))
            .SqlParaAdd("@PeriodID", _Master.Item("PeriodID"))
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Set(_SysID As String)
        ' Writes controls first and then replaces DetailData with rows for the session, period and
        ' given SysID.
        ListWrite()
        Dim drMaster As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spPaymentDetail_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PeriodID", drMaster.Item("PeriodID"))
            .SqlParaAdd("@SysID", _SysID)
            DetailData = .ReturnDataTable()
        End With
        ' Storing SysID on the header lets the next ListSave send the same value.
        drMaster.Item("SysID") = _SysID

        JS_FixNull(DetailData)
    End Sub
End Class
