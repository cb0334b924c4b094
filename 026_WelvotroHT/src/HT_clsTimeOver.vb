' Keeps a list of header rows and, for the current header, a table of employee detail rows,
' reading and writing both through stored procedures on the JS_SVR command object. Headers live in
' ListData and are shown through ListBind. Nearly every operation finds its target through
' ListPosition, so the binding's current position decides which header is edited, saved, deleted,
' printed or checked. Each call resets JS_SVR's command type, text and parameters first, because
' the same object keeps state between calls. DetailLoad, Emp_Get and Emp_Excel each replace
' EmpData, and EmpSave sends it back in one batch along with SessionID.
Imports Welvotro.Libs
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports System.Data.SqlClient

Public Class HT_clsTimeOver
#Region "Bien noi bo"
    ''' <summary>
    ''' Passed to the header save, the detail save and both detail checks.
    ''' </summary>
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property Saved As Byte
#End Region
    Public Property Trans As New JS_clsTrans
    Public Property ListBind As New BindingSource
    Public Property ListData As New DataTable
    ''' <summary>
    ''' With IsTemp set, the query refreshes only the current row: the first returned row is copied
    ''' into it through JS_UpdateRow on MRowID, and an empty result leaves it as it was. Otherwise
    ''' the whole list is replaced.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOver_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            If IsTemp = True Then
                Dim dt As DataTable = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ' ListData is a new table object at this point, so the binding must be pointed at
                ' it or the controls would keep showing the old table.
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Doubling single quotes keeps the id inside the SQL literal, so an id of O'1 becomes
        ' 'O''1'.
        Dim where As String = " WHERE (H.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
    End Sub
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("PeriodID") = JS_PeriodID
            ' iApp is 1 when Trans.IsApp is True and 3 in every other case.
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ' Moving to the last row makes the new row current, so ListPosition and the bound controls
        ' refer to it.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    Public Function ListCopy() As DataRow
        Dim rSource As DataRow = ListPosition()
        'Add new Row
        Dim dr As DataRow = ListData.NewRow
        JS_FixNull(dr)
        'Copy Data
        JS_CopyRow(rSource, dr)
        With dr
            ' Cleared so the copy does not send the source's id to HT_spTimeOver_Save. The real id
            ' is written back from the procedure's result after saving.
            .Item("MRowID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("CreatorID") = JS_LoginID
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOver_Del"
            .SqlParaClear()
            ' This removes the record on the server only. ListData is not changed here.
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOver_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@DepartID", dr("DepartID"))
            .SqlParaAdd("@PeriodID", dr("PeriodID"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@iApp", dr("iApp"))
            ' The creator is always the current login, not the value stored in the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", Saved)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable()
        End With
        ' The first returned row carries the record's id and an IsReturn flag. The id is written
        ' back so later detail, print and delete calls address the saved record. A missing or
        ' empty result returns False and leaves the row's id unchanged.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            dr.Item("MRowID") = dt.Rows(0).Item("MRowID")
            ListRead()
            Return CBool(dt.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If
    End Function
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        ' With no current position, for example an empty list, a fresh default row is returned. It
        ' is never added to ListData, so callers can still read fields from it.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            'Kiem  tra truong hop Ban du lieu vua insert ma chua Save thi no se co mot ban ghi bi bo
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ' AcceptChanges commits pending deletions, which removes deleted rows from
                ' ListData. The lookup then runs again on whatever row is current afterwards.
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function
    Public Sub ListRead()
        Dim Obj As Binding
        ' EndEdit commits any pending edit of the current row before the controls re-read their
        ' values from the data source.
        ListBind.EndEdit()
        For Each Obj In ListBind.CurrencyManager.Bindings
            Obj.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        Dim Obj As Binding
        ' Unlike ListRead, this pushes the control values into the bound row.
        ListBind.EndEdit()
        For Each Obj In ListBind.CurrencyManager.Bindings
            Obj.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' ListBind is created with the object, but it is a settable property, so Nothing is
        ' treated as an empty list.
        If ListBind Is Nothing Then
            Return 0
        End If
        Return ListBind.Count
    End Function
    'Report 
    Public Sub ListPrint()
        ' The report opens only when HT_prtTimeOver succeeds for the current header. Its ReportID
        ' is the MenuID.
        If RunSP() = False Then Exit Sub
        Dim Para As New JS_ParaFR
        Para.ReportID = MenuID
        FR.FR_MenuFR.ReportShow(Para)
    End Sub
    Private Function RunSP() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_prtTimeOver"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
    'Emp Grid
    Public Property EmpData As New DataTable
    ''' <summary>
    ''' Replaces EmpData with a new table of detail rows for the current header. Anything still
    ''' holding the previous table will not see the new rows.
    ''' </summary>
    Public Sub DetailLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOverDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            EmpData = .ReturnDataTable
        End With
    End Sub
    Public Function EmpSave() As Boolean
        ' Deleted rows are left as they are. Unchanged rows are marked Added, so rows loaded from
        ' the server are sent along with new and edited ones. EndEdit commits any pending cell
        ' edit.
        For i As Integer = 0 To EmpData.Rows.Count - 1
            If EmpData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If EmpData.Rows(i).RowState = DataRowState.Unchanged Then EmpData.Rows(i).SetAdded()
            EmpData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOverDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names the EmpData column it takes its value from, together with its
            ' SQL type and size.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@ShiftID", SqlDbType.VarChar, 10, "ShiftID")
            .SqlParaAdd("@OverID", SqlDbType.VarChar, 10, "OverID")
            .SqlParaAdd("@WorkDate", SqlDbType.DateTime, 18, "WorkDate")
            .SqlParaAdd("@Date1", SqlDbType.DateTime, 18, "Date1")
            .SqlParaAdd("@Date2", SqlDbType.DateTime, 18, "Date2")
            .SqlParaAdd("@OverHour", SqlDbType.Decimal, 18, "OverHour")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(EmpData)
        End With
    End Function
    ''' <summary>
    ''' Creates a detail row with a fixed OverID and all three dates set to JS_CurrentDate, then
    ''' adds it to EmpData.
    ''' </summary>
    Public Function EmpNew() As DataRow
        Dim dr As DataRow = EmpData.NewRow
        JS_FixNull(dr)
        With dr
            .Item("OverID") = "2RM"
            .Item("WorkDate") = JS_CurrentDate
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
        End With
        EmpData.Rows.Add(dr)
        Return dr
    End Function
    Public Sub Emp_Get()
        ' Replaces EmpData with the rows the procedure returns for the current header's branch and
        ' department on the current date.
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOverDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@DepartID", dr("DepartID"))
            .SqlParaAdd("@WorkDate", JS_CurrentDate)
            EmpData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Replaces EmpData with the rows returned by the import procedure for JS_OutputName.
    ''' </summary>
    Public Sub Emp_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOverDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            EmpData = .ReturnDataTable
        End With
    End Sub
    'Kiem tra
    Public Function DetailErrors1() As Boolean
        ' Returns True after showing the returned rows in a dialog that cannot be ignored. Returns
        ' False when the check returns no rows.
        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOverDetail_Err1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", dr("MRowID"))
            dt = .ReturnDataTable
        End With
        If dt.Rows.Count <= 0 Then
            Return False
        Else
            Dim frm As New AP.AP_frmShowData
            With frm
                .GridID = "HTOER1"
                .CanIgnore = False
                .Msg = "Danh sách bên dưới là những Nhân viên đã đăng ký làm thêm giờ bị trùng (nhập nhiều lần)." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé."
                .Data = dt
                .ShowDialog()
                .Dispose()
            End With
            Return True
        End If
    End Function
    Public Function DetailErrors2() As Boolean
        ' When the setup's IsCtrlOT is False, the check is skipped and False is returned at once.
        Dim setup As New AP.HT_clsSetup
        setup.DataGet()
        If setup.IsCtrlOT = False Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeOverDetail_Err2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PeriodID", dr("PeriodID"))
            .SqlParaAdd("@MRowID", dr("MRowID"))
            dt = .ReturnDataTable
        End With
        If dt.Rows.Count <= 0 Then
            Return False
        Else
            Dim frm As New AP.AP_frmShowData
            With frm
                .GridID = "HTOER2"
                ' Unlike the first check, this dialog can be ignored. True is returned only when
                ' its Result is 1.
                .CanIgnore = True
                .Msg = "Danh sách bên dưới là những Nhân viên làm thêm giờ Vượt quá qui định." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé."
                .Data = dt
                .ShowDialog()
                .Dispose()
                If .Result = 1 Then
                    Return True
                Else
                    Return False
                End If
            End With
        End If
    End Function
End Class
