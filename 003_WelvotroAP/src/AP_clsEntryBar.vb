' Loads and updates the approval and closing state of one document, identified by the MenuID and
' MRowID held in ParaFR, through stored procedures run on the shared JS_SVR object. Each call
' replaces the command type, text and parameters before running, so calls do not carry state
' between them. EntryGet must run first: it fills EntryRow and ParaFR.EntryID, which SetApproved
' and SetClosed then read. CheckMObalM is a separate check that only applies to MO and OO menus.
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class AP_clsEntryBar
    Private _ParaFR As New JS_ParaFR
    Property ParaFR As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal value As JS_ParaFR)
            _ParaFR = value
        End Set
    End Property

    Private _EntryRow As DataRow
    Property EntryRow As DataRow
        Get
            Return _EntryRow
        End Get
        Set(ByVal value As DataRow)
            _EntryRow = value
        End Set
    End Property


#Region "List & View "

    ''' <summary>
    ''' Always returns a row. If the query gives no rows, a new detached row is made from the
    ''' returned table's schema. If no table comes back at all, a table with just DocumentID and
    ''' CreatorID is built, so the reads of those columns here and in SetApproved still find their
    ''' columns.
    ''' </summary>
    Function EntryGet() As DataRow
        Dim myTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntryBar_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", _ParaFR.MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MRowID", _ParaFR.MRowID)
            myTable = .ReturnDataTable
        End With
        If (Not myTable Is Nothing) AndAlso myTable.Rows.Count > 0 Then
            EntryRow = myTable.Rows(0)
        Else
            If myTable Is Nothing Then
                myTable = New DataTable
                myTable.Columns.Add("DocumentID")
                myTable.Columns.Add("CreatorID")
            End If
            EntryRow = myTable.NewRow
        End If
        JS_FixNull(EntryRow)
        ' SetClosed sends this value as @EntryID, so it reflects whichever row the last EntryGet
        ' produced.
        _ParaFR.EntryID = EntryRow.Item("DocumentID")
        Return EntryRow
    End Function
    Function ApprovedLoad() As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spApprovedLog_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _ParaFR.MRowID)
            Return .ReturnDataTable
        End With
    End Function
#End Region

#Region "Set Table"

    ''' <summary>
    ''' Returns the result of ExecNonTrans. It depends on ParaFR.EntryID having been set by
    ''' EntryGet.
    ''' </summary>
    Function SetClosed(ByVal iClosed As Byte) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntryBar_Set"
            .SqlParaClear()
            .SqlParaAdd("@TransID", _ParaFR.MenuID)
            .SqlParaAdd("@MRowID", _ParaFR.MRowID)
            .SqlParaAdd("@EntryID", _ParaFR.EntryID)
            .SqlParaAdd("@iClosed", iClosed)
            Return .ExecNonTrans()
        End With

    End Function

    Function SetApproved(ByVal _iAppSave As Integer, ByVal _TaskText As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spApprovedLog_Save"
            .SqlParaClear()
            .SqlParaAdd("@TransID", _ParaFR.MenuID)
            .SqlParaAdd("@MRowID", _ParaFR.MRowID)
            .SqlParaAdd("@BranchID", _ParaFR.BranchID)
            .SqlParaAdd("@iAppSave", _iAppSave)
            .SqlParaAdd("@TaskText", _TaskText)
            .SqlParaAdd("@AssignTo", EntryRow.Item("CreatorID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    Function ReSetApp() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spApprovedLog_Set"
            .SqlParaClear()
            .SqlParaAdd("@TransID", _ParaFR.MenuID)
            .SqlParaAdd("@BranchID", _ParaFR.BranchID)
            .SqlParaAdd("@MRowID", _ParaFR.MRowID)
            Return .ExecNonTrans()

        End With
    End Function
    Function CheckMObalM() As Boolean
        ' The menu check is an exact, case-sensitive match, so any other MenuID skips the query
        ' and reports no balance.
        If Not {"MO", "OO"}.Contains(_ParaFR.MenuID) Then Return False
        Dim myTable As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrderM_Bal"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _ParaFR.MRowID)

            myTable = .ReturnDataTable
        End With
        ' True means a balance was found and the modal dialog has already been shown. The caller
        ' can use it to stop the close.
        If Not myTable Is Nothing AndAlso myTable.Rows.Count > 0 Then
            Dim myForm As New AP_frmShowData
            With myForm
                .GridID = "MOMB"
                .Msg = "Lệnh SX/GC này còn đang tồn (dư) nguyên liệu. Anh/Chị không thể đóng lệnhh này được."
                .Data = myTable
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
#End Region

End Class
