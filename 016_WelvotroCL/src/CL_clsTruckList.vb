' Keeps an in-memory list of trucks in ListData, bound through ListBind, and sends loads, deletes,
' saves and imports to the database through the shared JS_SVR command object. Every write acts on
' the row ListPosition returns, so the binding's current position selects the truck. Unlike the
' store list, ListSave does not pass iSave, and only ListExists reads it.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class CL_clsTruckList
#Region "DataBase"
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
#End Region
#Region "MainTable"
    ''' <summary>
    ''' Each load replaces ListData with a new table and rebinds it, so rows that were added or
    ''' edited but not saved are dropped.
    ''' </summary>
    Public Sub ListLoad(_Where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spTruckList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim _Row As DataRow = ListData.NewRow
        ' Every text column starts as an empty string and IsLocked as 0, so no column holds
        ' DBNull. The binding then moves to the last item and ListRead shows the new row in the
        ' controls.
        With _Row
            !TruckID = ""
            !TruckName1 = ""
            !TruckName2 = ""
            !ObjectID = ""
            !ShipperID = ""
            !Driver = ""
            !RegisterNo = ""
            !LicenseNo = ""
            !IsLocked = 0
        End With
        ListData.Rows.Add(_Row)
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function
    Public Function ListCopy() As DataRow
        ' The row at the current binding position is copied and its lock flag cleared, so the copy
        ' starts unlocked.
        Dim _Row As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With _Row
            !IsLocked = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return _Row
    End Function
    Public Function ListDel() As Boolean
        Dim _Row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spTruckList_Del"
            .SqlParaClear()
            .SqlParaAdd("@TruckID", _Row!TruckID)
            Return .ExecNonQuery()
        End With
    End Function
    Public Function ListSave() As Boolean
        ' Sends every truck column plus the login ID as creator; no iSave flag is passed.
        Dim _row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spTruckList_Save"
            .SqlParaClear()
            .SqlParaAdd("@TruckID", _row!TruckID)
            .SqlParaAdd("@TruckName1", _row!TruckName1)
            .SqlParaAdd("@TruckName2", _row!TruckName2)
            .SqlParaAdd("@ObjectID", _row!ObjectID)
            .SqlParaAdd("@ShipperID", _row!ShipperID)
            .SqlParaAdd("@Driver", _row!Driver)
            .SqlParaAdd("@RegisterNo", _row!RegisterNo)
            .SqlParaAdd("@LicenseNo", _row!LicenseNo)
            .SqlParaAdd("@IsLocked", _row!IsLocked)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery()
        End With
    End Function
    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spTruckList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Dim TempData = .ReturnDataTable
            ' A null import result leaves ListData unchanged. Otherwise its rows are removed and
            ' the imported ones are merged in with changes preserved.
            If TempData IsNot Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(TempData, True)
            End If
        End With
    End Sub
    Public Function ListExists() As Boolean
        ' The database is queried only when iSave is 2; any other value returns False at once.
        If iSave = 2 Then
            Dim _tmp As DataRow = ListPosition()
            Dim TempData As New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT TruckID FROM CL_tblTruckList WHERE (TruckID=@TruckID)"
                .SqlParaClear()
                .SqlParaAdd("@TruckID", _tmp!TruckID)
                TempData = .ReturnDataTable
            End With
            If TempData.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
#End Region

#Region "Credit"
    Public Sub ListRead()
        ' EndEdit commits a pending edit before ReadValue refreshes each bound control from the
        ' data source. ListWrite runs the same steps in the other direction.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' An empty table or a negative binding position both give a new detached row, so callers
        ' always get a row object to read. A deleted or detached current row makes AcceptChanges
        ' commit the pending changes, and then the method retries.
        If ListData.Rows.Count <= 0 Then
            Return ListData.NewRow
        End If
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        End If
        Dim row = CType(ListBind.Current, DataRowView).Row
        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()

            Return ListPosition()
        Else
            Return row
        End If
    End Function
    Public Function ListCount() As Integer
        ' Counts items in the binding, which follows any filter on it. Unlike the store list,
        ' there is no check for ListData being Nothing.
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' Builds report parameters with only a report ID set and hands them to the menu form to show.
    ''' </summary>
    Public Sub ListPrint()
        Dim _ReportTool As New JS_ParaFR
        With _ReportTool
            .ReportID = "CLT"
        End With
        FR.MenuFR.ReportShow(_ReportTool)
    End Sub
#End Region

End Class
