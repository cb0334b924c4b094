' Keeps a master list of shift records and a grid of per-employee shift cells, and reads and
' writes both through stored procedures on the shared JS_Common.JS_SVR command object. ListData
' and ListBind hold the master rows, and ListPosition resolves the current row that most other
' methods start from. DetailLoad, Detail_Get, Detail_ExcelV and Detail_ExcelH each replace
' DetailData with a grid that has one column per day, named by JS_Funs.JS_Date2Col. DetailSave
' walks that grid across the master's Date1 to Date2 range and saves one cell per call. Every call
' clears and refills the shared command's type, text and parameters before it runs.
Imports System.Windows.Forms
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR

Public Class HT_clsShiftVert
    Public Property SessionID As String
    Public Property MenuID As String


    Public Property Saved As Byte
    ''' <summary>
    ''' Trans.IsApp picks the iApp value given to added and copied rows.
    ''' </summary>
    Public Property Trans As New JS_clsTrans

    ''' <summary>
    ''' ListLoad replaces this table on each full reload and reattaches it to ListBind, so bindings
    ''' follow the new table.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVert_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)

            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable()
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim r As DataRow = ListPosition()

        ' Single quotes in the key are doubled, so an MRowID of O'1 becomes H.MRowID='O''1'.
        Dim where As String = " WHERE (H.MRowID='" & Replace(r.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub
    ''' <summary>
    ''' New rows take the session's branch, today for both dates, iApp 1 when Trans.IsApp is set and
    ''' 3 otherwise, and the login as creator. MoveLast and ListRead then show the row in the bound
    ''' controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim r As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(r)

        With r
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("Date1") = JS_Common.JS_CurrentDate
            .Item("Date2") = JS_Common.JS_CurrentDate

            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With

        ListData.Rows.Add(r)
        ListBind.MoveLast()
        ListRead()
        Return r
    End Function
    ''' <summary>
    ''' Copies every value from the current row after null-fixing the new row, then blanks MRowID so
    ''' the copy no longer carries the source's key.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim rSource As DataRow = ListPosition()
        Dim r As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(r)
        JS_Data.JS_CopyRow(rSource, r)

        With r
            .Item("MRowID") = ""

            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With

        ListData.Rows.Add(r)
        ListBind.MoveLast()
        ListRead()
        Return r
    End Function
    ''' <summary>
    ''' Deletes on the server by the current row's MRowID only; the local row stays in ListData.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim r As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVert_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' CreatorID is sent as the current login, not the row's stored creator. The first result row's
    ''' MRowID is written back into the row, so a row saved without a key receives the server's one.
    ''' The returned IsReturn value is the result. An empty or Nothing result returns False and
    ''' leaves the row as it was.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dtReturn As New DataTable
        Dim r As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVert_Save"
            .SqlParaClear()

            .SqlParaAdd("@MRowID", r.Item("MRowID"))

            .SqlParaAdd("@Memo1", r.Item("Memo1"))
            .SqlParaAdd("@Memo2", r.Item("Memo2"))
            .SqlParaAdd("@BranchID", r.Item("BranchID"))
            .SqlParaAdd("@DepartID", r.Item("DepartID"))


            .SqlParaAdd("@Date1", r.Item("Date1"))
            .SqlParaAdd("@Date2", r.Item("Date2"))

            .SqlParaAdd("@iApp", r.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", Saved)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            dtReturn = .ReturnDataTable
        End With

        If dtReturn IsNot Nothing AndAlso dtReturn.Rows.Count > 0 Then
            r.Item("MRowID") = dtReturn.Rows(0).Item("MRowID")
            ListRead()
            Return dtReturn.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' With no current position, this returns a blank null-fixed row that is never added to
    ''' ListData. If the current row is deleted or detached, AcceptChanges drops pending deletions
    ''' and the method calls itself again to pick the new current row.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim r As DataRow
        If ListBind.Position < 0 Then
            r = ListData.NewRow
            JS_Data.JS_FixNull(r)
        Else
            r = CType(ListBind.Current, DataRowView).Row
            If r.RowState = DataRowState.Deleted OrElse r.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                r = ListPosition()
            End If
        End If
        Return r
    End Function
    ''' <summary>
    ''' EndEdit commits the pending edit, then ReadValue pushes the data source's values out to
    ''' every bound control.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' The reverse of ListRead: WriteValue copies control values into the data source. The Detail_
    ''' loaders call this first, so dates just typed into the form are used.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function
    ''' <summary>
    ''' The report ID is the MenuID. The report is shown only if RunSP first prepares the output for
    ''' this session without failure.
    ''' </summary>
    Public Sub ListPrint()
        Dim _ParaFR As New JS_ParaFR
        _ParaFR.ReportID = MenuID
        _ParaFR.SessionID = SessionID
        If RunSP(_ParaFR) = False Then Exit Sub
        FR_MenuFR.ReportShow(_ParaFR)
    End Sub

    ''' <summary>
    ''' Only the session and output name are sent; the procedure is not told which master row is
    ''' current.
    ''' </summary>
    Private Function RunSP(_ParaFR As JS_ParaFR) As Boolean
        Dim r As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_prtShiftVert"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", _ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function

    Public Property DetailData As New DataTable
    ''' <summary>
    ''' With no master rows, the grid loads with an empty MRowID and today as both dates.
    ''' </summary>
    Public Sub DetailLoad()
        Dim MRowID As String = ""

        Dim Date1 As Date = JS_Common.JS_CurrentDate
        Dim Date2 As Date = JS_Common.JS_CurrentDate
        If ListCount() > 0 Then
            Dim dr As DataRow = ListPosition()
            MRowID = dr.Item("MRowID")
            Date1 = dr.Item("Date1")
            Date2 = dr.Item("Date2")
        End If
        '-------------------
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVertDetail_Load"

            .SqlParaClear()

            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@Date1", Date1)
            .SqlParaAdd("@Date2", Date2)

            .SqlParaAdd("@IsTemp", 0)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' AcceptChanges runs first, so rows pending deletion are removed. Unchanged rows are marked
    ''' Modified, and every row is null-fixed before the save loop.
    ''' </summary>
    Public Function DetailSave() As Boolean
        Dim Ret As Boolean = True

        DetailData.AcceptChanges()

        For Each dr As DataRow In DetailData.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            If dr.RowState = DataRowState.Unchanged Then
                dr.SetModified()
            End If

            JS_Data.JS_FixNull(dr)
            dr.EndEdit()
        Next

        Dim drMaster As DataRow = ListPosition()


        Dim Date1 As Date = JS_Common.JS_CurrentDate
        Dim Col1 As String = ""

        ' For each grid row, every day from Date1 to Date2 inclusive is visited. For example, a
        ' range from the 1st to the 3rd gives three days and up to three saves, one per day column
        ' that exists. Days without a column are skipped.
        For Each dr As DataRow In DetailData.Rows
            Date1 = drMaster.Item("Date1")
            Do While Date1 <= drMaster.Item("Date2")
                Col1 = JS_Funs.JS_Date2Col(Date1)
                If DetailData.Columns.Contains(Col1) Then
                    Dim r As New HT_clsShiftDetail
                    With r
                        .EmpRowID = dr.Item("EmpRowID")
                        .TimeID = dr.Item("TimeID")
                        .iWork = dr.Item("iWork")
                        .WorkDate = Date1
                        .ShiftID = dr.Item(Col1)
                        .Remark = dr.Item("Remark")
                        .iGroup = dr.Item("iGroup")
                        .iRow = dr.Item("iRow")
                    End With

                    ' Exit For leaves the outer row loop, so the first failed cell stops all
                    ' further saving; cells saved before it stay saved.
                    If DetailSave(r) = False Then
                        Ret = False
                        Exit For
                    End If
                End If
                Date1 = DateAdd(DateInterval.Day, 1, Date1)

                If Date1 > drMaster.Item("Date2") Then Exit Do
            Loop
        Next

        Return Ret
    End Function
    ''' <summary>
    ''' Saves one employee-day cell, tied to this instance's SessionID.
    ''' </summary>
    Public Function DetailSave(_Vert As HT_clsShiftDetail) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVertDetail_Save"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@EmpRowID", _Vert.EmpRowID)
            .SqlParaAdd("@WorkDate", _Vert.WorkDate)

            .SqlParaAdd("@ShiftID", _Vert.ShiftID)
            .SqlParaAdd("@TimeID", _Vert.TimeID)

            .SqlParaAdd("@iWork", _Vert.iWork)
            .SqlParaAdd("@Remark", _Vert.Remark)
            .SqlParaAdd("@iGroup", _Vert.iGroup)
            .SqlParaAdd("@iRow", _Vert.iRow)

            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' iWork starts at 1, the same default HT_clsShiftDetail uses.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim r As DataRow = DetailData.NewRow
        JS_Data.JS_FixNull(r)
        r.Item("iWork") = 1

        DetailData.Rows.Add(r)
        Return r
    End Function

    ''' <summary>
    ''' Replaces DetailData with the grid returned for the current master's date range from the ImpV
    ''' procedure.
    ''' </summary>
    Public Sub Detail_ExcelV()
        ListWrite()
        Dim dr As DataRow = ListPosition()
        'Load luoi theo ngay thang
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVertDetail_ImpV"

            .SqlParaClear()
            .SqlParaAdd("@Date1", dr.Item("Date1"))
            .SqlParaAdd("@Date2", dr.Item("Date2"))

            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Same as Detail_ExcelV, but the grid comes from the ImpH procedure.
    ''' </summary>
    Public Sub Detail_ExcelH()
        ListWrite()
        Dim dr As DataRow = ListPosition()
        'Load luoi theo ngay thang
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVertDetail_ImpH"

            .SqlParaClear()
            .SqlParaAdd("@Date1", dr.Item("Date1"))
            .SqlParaAdd("@Date2", dr.Item("Date2"))

            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Like the import loaders, but the department is also sent to scope the grid.
    ''' </summary>
    Public Sub Detail_Get()
        ListWrite()
        Dim dr As DataRow = ListPosition()
        'Load luoi theo ngay thang
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVertDetail_Get"

            .SqlParaClear()
            .SqlParaAdd("@DepartID", dr.Item("DepartID"))
            .SqlParaAdd("@Date1", dr.Item("Date1"))
            .SqlParaAdd("@Date2", dr.Item("Date2"))

            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    ''' <summary>
    ''' Returns True and shows the rows in a dialog that cannot be ignored when the procedure
    ''' reports employees who already have a shift sheet. Returns False when it reports none.
    ''' </summary>
    Public Function DetailErrors1() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVertDetail_Err1"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            dt = .ReturnDataTable
        End With

        If dt.Rows.Count <= 0 Then
            Return False
        Else
            Dim f As New AP_frmShowData
            With f
                .CanIgnore = False
                .GridID = "HTWER1"
                .Msg = "Danh sách bên dưới là những Nhân viên đã có lập phiếu phân ca." & vbCrLf & _
                    "Anh/Chị vui lòng kiểm tra lại nhé."

                .Data = dt
                .ShowDialog()
                .Dispose()
            End With
            Return True
        End If
    End Function
    ''' <summary>
    ''' Runs only when the setup's IsCtrlOT flag is on; otherwise it returns False at once. The
    ''' procedure lists employees whose shifts break the six-consecutive-days rule.
    ''' </summary>
    Public Function DetailErrors2() As Boolean
        Dim Setup As New HT_clsSetup
        Setup.DataGet()
        If Setup.IsCtrlOT = False Then Return False

        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftVertDetail_Err2"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            dt = .ReturnDataTable
        End With

        If dt.Rows.Count <= 0 Then
            Return False
        Else
            Dim f As New AP_frmShowData
            With f
                .CanIgnore = False
                .GridID = "HTWER2"
                .Msg = "Danh sách bên dưới là những Nhân viên phân ca vi phạm: Làm việc 6 ngày liên tục" & vbCrLf & _
                    "Anh/Chị vui lòng kiểm tra lại nhé."

                .Data = dt
                .ShowDialog()
                .Dispose()

                ' The dialog's Result is read after Dispose. True comes back only when it equals
                ' 1.
                If .Result <> 1 Then Return False
                Return True
            End With
        End If
    End Function
End Class

''' <summary>
''' Holds the values of one employee-day cell that DetailSave sends. The defaults match a fresh grid
''' row: iWork is 1 and the work date is today.
''' </summary>
Public Class HT_clsShiftDetail
    Public Property EmpRowID As String = ""
    Public Property WorkDate As Date = JS_Common.JS_CurrentDate
    Public Property ShiftID As String = ""
    Public Property TimeID As String = ""
    Public Property iWork As Byte = 1
    Public Property Remark As String = ""

    Public Property iGroup As Byte = 0
    Public Property iRow As Byte = 0
End Class
