' Holds the PIT table header list and its bracket detail rows for a form, and sends every read and
' write to stored procedures through the shared JS_SVR object. ListData is bound through ListBind,
' and most methods act on the row that ListPosition returns, so the binding's current row decides
' what is edited, saved, deleted, printed or loaded into DetailData. iSave is passed to the save
' procedure and also gates ListExists. DetailLoad must run before DetailNew or DetailSave, because
' the constructor leaves DetailData with no columns.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.AP

Public Class HI_clsPITTable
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

#Region "List"
    ''' <summary>
    ''' When _IsTemp is set, the result only refreshes the current row in place through
    ''' JS_UpdateRow, keyed on MRowID. Otherwise the result replaces ListData entirely and ListBind
    ''' is rebound to it.
    ''' </summary>
    Private Sub ListQuery(_Where As String, _IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITTable_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            If _IsTemp Then
                Dim _Data As New DataTable
                _Data = .ReturnDataTable
                If _Data IsNot Nothing AndAlso _Data.Rows.Count > 0 Then JS_UpdateRow(_Data.Rows(0), ListPosition, "MRowID")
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
        Dim _Row As DataRow = ListPosition()
        ' Quotes in MRowID are doubled so the value stays one SQL string literal. The filter
        ' returns just that row, so the edited record is refreshed without reloading the list.
        Dim _Where As String = " WHERE (MRowID='" & Replace(_Row("MRowID").ToString(), "'", "''") & "')"

        ListQuery(_Where, True)
    End Sub

    ''' <summary>
    ''' A new row gets empty text and zero deductions, so its bound controls show no nulls. MoveLast
    ''' selects the row, and ListRead pushes its values into those controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim _Row As DataRow = ListData.NewRow
        With _Row
            .Item("PITID") = ""
            .Item("PITName1") = ""
            .Item("PITName2") = ""
            .Item("AmtDed1") = 0
            .Item("AmtDed2") = 0

            .Item("IsLocked") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(_Row)
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function

    ''' <summary>
    ''' The copy takes the names and deductions of the current row, but it starts with an empty
    ''' PITID and is unlocked.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim _Row As DataRow = ListPosition()
        Dim _NewRow As DataRow = ListData.NewRow
        With _NewRow
            .Item("PITID") = ""

            .Item("PITName1") = _Row("PITName1")
            .Item("PITName2") = _Row("PITName2")
            .Item("AmtDed1") = _Row("AmtDed1")
            .Item("AmtDed2") = _Row("AmtDed2")

            .Item("IsLocked") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(_NewRow)
        ListBind.MoveLast()
        ListRead()
        Return _NewRow
    End Function

    ''' <summary>
    ''' Deletes on the server only, by the PITID of the current row. The matching row in ListData is
    ''' left as it is.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim _Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITTable_Del"
            .SqlParaClear()
            .SqlParaAdd("@PITID", _Row("PITID"))
            .SqlParaAdd("@MenuID", MenuID)

            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' Sends every field of the current row together with iSave. CreatorID comes from the current
    ''' login, not from the row.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim _Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITTable_Save"
            .SqlParaClear()
            .SqlParaAdd("@PITID", _Row("PITID"))

            .SqlParaAdd("@PITName1", _Row("PITName1"))
            .SqlParaAdd("@PITName2", _Row("PITName2"))
            .SqlParaAdd("@AmtDed1", _Row("AmtDed1"))
            .SqlParaAdd("@AmtDed2", _Row("AmtDed2"))

            .SqlParaAdd("@IsLocked", _Row("IsLocked"))

            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)

            Return .ExecNonQuery
        End With
    End Function

    Public Function ListExists() As Boolean
        ' The lookup runs only when iSave is 2, and any other value reports no match. For example,
        ' iSave 2 with a PITID already in HI_tblPITTable returns True.
        If iSave <> 2 Then Return False

        Dim _pRow As DataRow = ListPosition()
        Dim _Result As Boolean = False
        Dim _Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT PITID FROM HI_tblPITTable WHERE (PITID=@PITID)"
            .SqlParaClear()
            .SqlParaAdd("@PITID", _pRow("PITID"))
            _Data = .ReturnDataTable
        End With

        If _Data.Rows.Count > 0 Then _Result = True

        Return _Result
    End Function

    Public Function ListPosition() As DataRow
        ' When nothing is bound, a fresh row that is not part of ListData is returned, so callers
        ' can still index its columns.
        If ListBind.Count <= 0 Then Return ListData.NewRow

        Dim _Row As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row is purged with AcceptChanges and the lookup is
        ' retried. This also commits every other pending change in ListData.
        If _Row.RowState = DataRowState.Deleted OrElse _Row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            _Row = ListPosition()
        End If
        Return _Row
    End Function

    ''' <summary>
    ''' ReadValue copies data-source values into the bound controls. ListWrite below does the
    ''' reverse with WriteValue.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each _Bind As Binding In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each _Bind As Binding In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0

        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The print procedure must first prepare this session's data under JS_OutputName. If it
        ' fails, the report is not shown.
        If RunSP() = False Then Return

        Dim _Para As New JS_ParaFR
        _Para.ReportID = MenuID

        MenuFR.ReportShow(_Para)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_prtPITTable"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
#End Region

#Region "Detail"
    Public Sub DetailLoad()
        ' The detail rows are fetched for the PITID of the current header row, and DetailData is
        ' replaced with the result.
        Dim _Row As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITTableDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@PITID", _Row("PITID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub

    Public Function DetailSave() As Boolean
        ' Unchanged rows are marked Added so that TableSave treats them as changes along with
        ' modified ones. SetAdded is only valid on unchanged rows, which is why it is guarded.
        ' Deleted rows are skipped, so they keep their state.
        For _Dix As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(_Dix).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(_Dix).RowState = DataRowState.Unchanged Then DetailData.Rows(_Dix).SetAdded()
            DetailData.Rows(_Dix).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITTableDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters are bound by column name, so each detail row supplies its own
            ' Income1, Income2, LevelPer and PITAmtMin values.
            .SqlParaAdd("@Income1", SqlDbType.Decimal, 18, "Income1")
            .SqlParaAdd("@Income2", SqlDbType.Decimal, 18, "Income2")
            .SqlParaAdd("@LevelPer", SqlDbType.Decimal, 18, "LevelPer")
            .SqlParaAdd("@PITAmtMin", SqlDbType.Decimal, 18, "PITAmtMin")

            Return .TableSave(DetailData)
        End With
    End Function

    Public Function DetailNew() As DataRow
        ' The new bracket starts at zero in every amount and is added to DetailData at once, so
        ' the next DetailSave sends it.
        Dim _Row As DataRow = DetailData.NewRow
        With _Row
            .Item("Income1") = 0
            .Item("Income2") = 0
            .Item("LevelPer") = 0
            .Item("PITAmtMin") = 0
        End With
        DetailData.Rows.Add(_Row)
        Return _Row
    End Function
#End Region

End Class
