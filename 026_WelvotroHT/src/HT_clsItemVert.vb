' Manages one master list of records and its detail lines, moving them between a bound DataTable
' and the database through stored procedures run on the shared JS_SVR object. Every call resets
' the command type, text and parameters on JS_SVR before it runs, so these calls must not overlap.
' The current row of ListBind drives saving, copying, printing and detail fetching. The MRowID
' property is separate from that row and keys deletion and detail loading. ListRead and ListWrite
' keep bound controls and the current row in step around each of these operations.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_ParaFR
Imports Welvotro.FR

Public Class HT_clsItemVert
    Public Property SessionID As String
    Public Property MenuID As String
    ''' <summary>
    ''' Key sent by ListDel and DetailLoad; it is not refreshed from the current row here, so the
    ''' caller must set it before those calls.
    ''' </summary>
    Public Property MRowID As String
    Public Property iSave As Byte

    '================ AddOns ================
    Public Property ListData As DataTable
    ''' <summary>
    ''' Its Current item is what ListPosition returns, so the caller's navigation decides which
    ''' record is saved, copied or used for detail dates.
    ''' </summary>
    Public Property ListBind As BindingSource
    Public Property DetailData As DataTable
    '================ AddOns ================

#Region "Constructor and Dispose"
    ''' <summary>
    ''' Creating all three objects here lets ListCount, ListPosition and control binding work before
    ''' the first ListLoad replaces ListData.
    ''' </summary>
    Public Sub New()
        Me.ListBind = New BindingSource
        Me.ListData = New DataTable
        Me.DetailData = New DataTable
    End Sub
#End Region

#Region "List"
    Private Sub ListQuery(ByVal where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVert_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)

            If IsTemp Then
                Dim table As New DataTable
                table = .ReturnDataTable
                ' A missing or empty result leaves the current row as it was.
                If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                    JS_UpdateRow(table.Rows(0), ListPosition, "MRowID")
                End If
            Else
                Me.ListData = .ReturnDataTable
                Me.ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim ThisRow As DataRow = ListPosition()
        ' Quotes are doubled, so a key A'1 yields WHERE (H.MRowID='A''1').
        Dim where As String = " WHERE (H.MRowID='" & Replace(ThisRow.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' An empty MRowID marks the row as not yet saved; ListSave later writes the key returned by
    ''' the save procedure into it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim table As DataTable = ListData
        Dim ThisRow As DataRow = table.NewRow
        With ThisRow
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("DepartID") = ""
            .Item("Date1") = JS_Date1(JS_CurrentDate)
            .Item("Date2") = JS_Date2(JS_CurrentDate)
            .Item("KindID") = "P1"
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        table.Rows.Add(ThisRow)

        ' An appended row is last while the list is unsorted; ListRead then shows its values in
        ' the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return ThisRow
    End Function

    ''' <summary>
    ''' Copies the current row's values except MRowID, which is blanked as for a new row, and
    ''' CreatorID, which becomes the current login.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim old As DataRow = ListPosition()

        Dim table As DataTable = ListData
        Dim row As DataRow = table.NewRow
        With row
            .Item("MRowID") = ""
            .Item("BranchID") = old.Item("BranchID")
            .Item("DepartID") = old.Item("DepartID")
            .Item("KindID") = old.Item("KindID")
            .Item("Date1") = old.Item("Date1")
            .Item("Date2") = old.Item("Date2")
            .Item("Memo1") = old.Item("Memo1")
            .Item("Memo2") = old.Item("Memo2")
            .Item("iApp") = old.Item("iApp")
            .Item("CreatorID") = JS_LoginID
        End With
        table.Rows.Add(row)

        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    ''' <summary>
    ''' Uses the MRowID property, not the current row, and returns whatever ExecNonTrans reports.
    ''' </summary>
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVert_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' The procedure's first result row must hold MRowID and IsReturn. Writing MRowID back means a
    ''' second save of a new row sends its real key. An empty result returns False and leaves the
    ''' row unchanged.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim table As New DataTable
        Dim ThisRow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVert_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", ThisRow.Item("MRowID"))
            .SqlParaAdd("@BranchID", ThisRow.Item("BranchID"))
            .SqlParaAdd("@DepartID", ThisRow.Item("DepartID"))
            .SqlParaAdd("@KindID", ThisRow.Item("KindID"))
            .SqlParaAdd("@Date1", ThisRow.Item("Date1"))
            .SqlParaAdd("@Date2", ThisRow.Item("Date2"))
            .SqlParaAdd("@Memo1", ThisRow.Item("Memo1"))
            .SqlParaAdd("@Memo2", ThisRow.Item("Memo2"))
            .SqlParaAdd("@iApp", ThisRow.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            table = .ReturnDataTable
        End With

        If table.Rows.Count > 0 Then
            ThisRow.Item("MRowID") = table.Rows(0)("MRowID")
            ListRead()
            Return CBool(table.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' When the current item is Deleted or Detached, AcceptChanges drops deleted rows and the
    ''' method recurses to read the new current row. With an empty list it returns a NewRow that is
    ''' never added, so values set on it are not kept in ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count > 0 Then
            Dim ThisRow As DataRow = CType(ListBind.Current, DataRowView).Row
            If ThisRow.RowState = DataRowState.Deleted OrElse ThisRow.RowState = DataRowState.Detached Then
                Me.ListData.AcceptChanges()
                ThisRow = ListPosition()
            End If
            Return ThisRow
        Else
            Return ListData.NewRow
        End If
    End Function

    ''' <summary>
    ''' EndEdit commits pending edits first; each binding then pulls the row's values into its
    ''' control.
    ''' </summary>
    Public Sub ListRead()
        Me.ListBind.EndEdit()
        With ListBind.CurrencyManager
            For Each ctl As Binding In .Bindings
                ctl.ReadValue()
            Next
        End With
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: each control's value is pushed into the current row.
    ''' </summary>
    Public Sub ListWrite()
        Me.ListBind.EndEdit()
        With ListBind.CurrencyManager
            For Each ctl As Binding In .Bindings
                ctl.WriteValue()
            Next
        End With
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    ''' <summary>
    ''' The report is shown only after the print procedure succeeds; MenuID doubles as the report
    ''' ID.
    ''' </summary>
    Public Sub ListPrint()
        If RunSP() = False Then Return

        Dim para As New JS_ParaFR
        para.ReportID = MenuID
        FR_MenuFR.ReportShow(para)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_prtItemVert"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#End Region

#Region "Detail"
    Public Sub DetailLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVertDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", 0)
            Me.DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Unchanged rows are marked Added, so every non-deleted row reaches TableSave in an Added or
    ''' Modified state, not just edited ones. For example, three loaded rows with one edited become
    ''' two Added and one Modified. Deleted rows are skipped but stay in the table.
    ''' </summary>
    Public Function DetailSave() As Boolean
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVertDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names its source column, so values are taken per row of DetailData.
            ' CheckText has no parameter and is not sent.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@WorkDate", SqlDbType.Date, 18, "WorkDate")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@SeriesID", SqlDbType.VarChar, 25, "SeriesID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 100, "Remark")
            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' Defaults fill every sent column with empty text, today's date and a zero quantity, plus a
    ''' blank CheckText.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim table As DataTable = DetailData
        Dim ThisRow As DataRow = table.NewRow
        With ThisRow
            .Item("EmpRowID") = ""
            .Item("WorkDate") = JS_CurrentDate
            .Item("MachineID") = ""
            .Item("SeriesID") = ""
            .Item("ItemID") = ""
            .Item("StepID") = ""
            .Item("UMID") = ""
            .Item("QtyUM") = 0
            .Item("Remark") = ""
            .Item("CheckText") = ""
        End With
        table.Rows.Add(ThisRow)
        Return ThisRow
    End Function

    ''' <summary>
    ''' Dates come from the current row as it stands; unlike Detail_Get, control values are not
    ''' written into the row first. JS_FixNull runs on the replaced table.
    ''' </summary>
    Public Sub Detail_Excel()
        Dim ThisRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVertDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            .SqlParaAdd("@Date1", ThisRow.Item("Date1"))
            .SqlParaAdd("@Date2", ThisRow.Item("Date2"))
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
    End Sub

    Public Sub Detail_Get(ByVal IsItem As Boolean)
        ' Pushes on-screen edits into the row so the dates sent below match what the user typed.
        ListWrite()

        Dim ThisRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemVertDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@Date1", ThisRow.Item("Date1"))
            .SqlParaAdd("@Date2", ThisRow.Item("Date2"))
            .SqlParaAdd("@IsItem", IsItem)
            DetailData = .ReturnDataTable
        End With
        JS_FixNull(DetailData)
    End Sub
#End Region

End Class
