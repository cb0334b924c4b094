' Manages one auto-numbering setup record (its ID, name, IsFront flag and two length values) and
' its detail rows through stored procedures run on the shared JS_SVR object. ListLoad fills
' ListData and ListBind for a grid, while ListGet, ListSave and ListDel work on the single record
' held in the properties, keyed by AutoID. DetailLoad must run before DetailAdd or DetailSave,
' because on the initial empty DetailData the column lookups they do fail. Each call sets the
' command type, procedure name and parameters on JS_SVR just before running it, so calls on the
' same JS_SVR must not interleave.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class AP_clsAuto
    '===== Property =====
    Public Property AutoID() As String '.Text' --AutoID
    Public Property AutoName() As String '.Text' --AutoName
    Public Property IsFront() As Boolean '.Text' --IsFront
    Public Property iLenNo() As Byte '.Text' --iLenNo
    Public Property iLenFull() As Byte '.Text' --iLenFull

    '===== List =====
    Public Property ListData() As New DataTable
    Public Property ListBind() As New BindingSource

    ''' <summary>
    ''' _Where is handed to the procedure as a whole clause text, in the same form ListGet builds,
    ''' and ListBind is repointed at the new table so bound controls show the fresh rows.
    ''' </summary>
    Public Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spAuto_Find" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub ListGet()
        ' Single quotes are doubled so the ID fits inside the quoted literal, e.g. O'Neil becomes
        ' WHERE (AutoID='O''Neil').
        Dim _Where As String = " WHERE (AutoID='" & Replace(AutoID, "'", "''") & "')"
        Dim _Data As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spAuto_Find" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            _Data = .ReturnDataTable
        End With
        If _Data.Rows.Count > 0 Then
            AutoID = _Data.Rows(0).Item("AutoID")
            AutoName = _Data.Rows(0).Item("AutoName")
            IsFront = _Data.Rows(0).Item("IsFront")
            iLenNo = _Data.Rows(0).Item("iLenNo")
            iLenFull = _Data.Rows(0).Item("iLenFull")
        Else
            ' When no row matches, the properties are reset to defaults; ListExists relies on
            ' AutoID becoming empty here.
            AutoID = ""
            AutoName = ""
            IsFront = False
            iLenNo = 4
            iLenFull = 12
        End If
    End Sub
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spAuto_Del" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@AutoID", AutoID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' The logged-in JS_LoginID is sent as creator alongside the record's five properties; the
    ''' Boolean comes straight from ExecNonQuery.
    ''' </summary>
    Public Function ListSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spAuto_Save" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@AutoID", AutoID)
            .SqlParaAdd("@AutoName", AutoName)
            .SqlParaAdd("@IsFront", IsFront)
            .SqlParaAdd("@iLenNo", iLenNo)
            .SqlParaAdd("@iLenFull", iLenFull)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Besides the answer, this loads the found record into the properties, or resets them to the
    ''' defaults when none is found.
    ''' </summary>
    Public Function ListExists(_AutoID As String) As Boolean
        AutoID = _AutoID
        ListGet()
        If AutoID.Equals("") Then
            Return False
        End If
        Return True
    End Function
    Public Function ListCount() As Integer
        ' Returns 0 rather than failing when ListData has been set to Nothing.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
    Public Sub DataPrint()
        Dim _Para As New JS_ParaFR
        _Para.ReportID = "APA"
        ReportShow(_Para)
    End Sub

    '===== Detail =====
    Public Property DetailData() As New DataTable
    Public Sub DetailLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spAutoDetail_Load" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@AutoID", AutoID)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    Public Function DetailSave() As Boolean
        Dim i As Integer
        For i = 0 To DetailData.Rows.Count - 1
            ' Deleted rows are skipped since SetAdded is only allowed on Unchanged rows; Unchanged
            ' rows are turned into Added so that, with the Added and Modified ones, every
            ' remaining row carries a pending change when handed to TableSave.
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure 'SqlCmdType
            .SqlText = "AP_spAutoDetail_Save" 'SqlText
            .SqlParaClear()
            .SqlParaAdd("@AutoID", AutoID)
            ' The last argument matches a DetailData column name, the column each row supplies
            ' this parameter's value from.
            .SqlParaAdd("@iAuto", SqlDbType.TinyInt, 8, "iAuto")
            .SqlParaAdd("@FixText", SqlDbType.VarChar, 10, "FixText")
            .SqlParaAdd("@FixLen", SqlDbType.TinyInt, 8, "FixLen")
            .SqlParaAdd("@IsJoin", SqlDbType.Bit, 2, "IsJoin")
            .SqlParaAdd("@IsRun", SqlDbType.Bit, 2, "IsRun")
            .SqlParaAdd("@iRow", SqlDbType.TinyInt, 8, "iRow")
            Return .TableSave(DetailData)
        End With
    End Function
    Public Sub DetailAdd()
        Dim _Row As DataRow = DetailData.NewRow
        With _Row
            .Item("RowID") = ""
            .Item("AutoID") = AutoID
            .Item("iAuto") = 0
            .Item("iAutoName") = ""
            .Item("FixText") = ""
            .Item("FixLen") = 0
            ' New rows start with IsJoin and IsRun set and all text and number fields empty or
            ' zero.
            .Item("IsJoin") = 1
            .Item("IsRun") = 1
            ' Rows.Count still counts rows marked Deleted, so with three rows of which one is
            ' deleted the new row gets iRow 4.
            .Item("iRow") = DetailData.Rows.Count + 1
        End With
        DetailData.Rows.Add(_Row)
    End Sub
End Class
