' Manages records keyed by HospitalID, each with a name, a ProvinceID and a lock flag. The records
' are held in ListData and shown through ListBind. Every database call resets the command type,
' the text and the parameters on the shared JS_Common.JS_SVR object before running. ListImp
' replaces the list with rows returned by an import procedure. Save, delete and the existence
' check act on the row that ListPosition returns.
Imports Welvotro.Libs

Public Class CL_clsHospitalList
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub ListLoad(_Where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spHospitalList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
        End With
        ' ListBind is pointed at the newly returned table only after the query, so controls switch
        ' to the fresh data.
        ListBind.DataSource = ListData
    End Sub

    Public Function ListAdd() As DataRow
        Dim R As DataRow = ListData.NewRow
        ' New rows start with ProvinceID "ZZZ" rather than blank, and the other columns start
        ' empty with IsLocked 0, so none of these start as DBNull.
        With R
            !HospitalID = ""
            !HospitalName = ""
            !ProvinceID = "ZZZ"
            !IsLocked = 0
        End With
        ListData.Rows.Add(R)
        ' MoveLast selects the row just appended, and ListRead shows its values in the bound
        ' controls.
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Public Function ListCopy() As DataRow
        Dim R As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With R
            !IsLocked = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Public Function ListDel() As Boolean
        Dim Wr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spHospitalList_Del"
            .SqlParaClear()
            .SqlParaAdd("@HospitalID", Wr!HospitalID)
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim Wr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spHospitalList_Save"
            .SqlParaClear()
            .SqlParaAdd("@HospitalID", Wr!HospitalID)
            .SqlParaAdd("@HospitalName", Wr!HospitalName)
            .SqlParaAdd("@ProvinceID", Wr!ProvinceID)
            .SqlParaAdd("@IsLocked", Wr!IsLocked)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' The save call sends no iSave, so in this class only ListExists reads it.
            Return .ExecNonQuery
        End With
    End Function

    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spHospitalList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' The import result replaces the whole list and is rebound, so any unsaved local rows
            ' are dropped from view.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' Only iSave = 2 runs the key lookup. Any other value returns False without querying.
        If iSave <> 2 Then Return False
        Dim Wr As DataRow = ListPosition()
        Dim shData As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT HospitalID FROM CL_tblHospitalList WHERE (HospitalID=@HospitalID)"
            .SqlParaClear()
            .SqlParaAdd("@HospitalID", Wr!HospitalID)
            shData = .ReturnDataTable
        End With
        If shData.Rows.Count > 0 Then Return True
        Return False
    End Function

    Public Sub ListRead()
        ' EndEdit commits any pending edit before each binding rereads its value into its control.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' With no rows, a detached blank row comes back, so callers read empty fields instead of
        ' failing on Current.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim Data As DataRow = CType(ListBind.Current, DataRowView).Row
        If (Data.RowState = DataRowState.Deleted) OrElse (Data.RowState = DataRowState.Detached) Then
            ' AcceptChanges removes rows marked Deleted, and then the current item is looked up
            ' again.
            ListData.AcceptChanges()
            Return ListPosition()
        End If
        Return Data
    End Function

    Public Function ListCount() As Integer
        ' Counts the items in the binding view, which by default leaves out rows marked Deleted,
        ' so the result can differ from ListData.Rows.Count.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim pv As New JS_ParaFR
        With pv
            ' The parameter object carries only the report code "CLHH".
            .ReportID = "CLHH"
        End With
        FR.MenuFR.ReportShow(pv)
    End Sub

End Class
