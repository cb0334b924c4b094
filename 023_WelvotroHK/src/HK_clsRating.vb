' Keeps rating records by department and period. A master list is bound to a form through
' ListBind, and each record has a detail table of employee rows holding two scores and a remark.
' Reads and writes go through stored procedures on the shared JS_SVR object. Most operations act
' on the row returned by ListPosition, so the binding's current position decides which record is
' saved, deleted, checked or used to load details. SessionID is passed to the master save, the
' detail save and the print procedure.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class HK_clsRating
    Public Property SessionID As String
    Public Property MenuID As String
    ''' <summary>
    ''' Sent with each master save, and ListExists only runs its duplicate check when this is 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property ListData() As DataTable = New DataTable
    Public Property ListBind() As BindingSource = New BindingSource()

    Public Property DetailData As DataTable = New DataTable


    ''' <summary>
    ''' With isTemp False the whole list is reloaded and rebound. With isTemp True only the first
    ''' returned row is merged into the current row, matched on MRowID, so the grid keeps its
    ''' position.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRating_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim tmp = .ReturnDataTable()
                If tmp IsNot Nothing AndAlso tmp.Rows.Count > 0 Then
                    JS_UpdateRow(tmp.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ' The table object is replaced, so the binding must be pointed at the new instance
                ' or the form would keep showing the old rows.
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow
        dr = ListPosition()

        Dim s As String
        ' Single quotes in the key are doubled so the value stays inside the quoted literal of the
        ' filter text.
        s = " WHERE (K.MRowID='" & Replace(dr.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(s, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim dr As DataRow
        dr = ListData.NewRow
        JS_FixNull(dr)
        With dr

            ' New records start as period type "M" with the current period and today's date as
            ' both the start and end dates.
            .Item("Periodic") = "M"
            .Item("PeriodID") = JS_PeriodID
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate


            .Item("CreatorID") = JS_LoginID

        End With
        ListData.Rows.Add(dr)
        ' Moving to the last row makes the new row current, so the next ListPosition, ListSave or
        ' ListExists call acts on it.
        ListBind.MoveLast()
        Return dr
    End Function
    Public Function ListCopy() As DataRow
        Dim dr, dr1 As DataRow
        dr1 = ListPosition()
        dr = ListData.NewRow
        JS_FixNull(dr)
        JS_CopyRow(dr1, dr)
        With dr
            ' The key is blanked so the copy is not tied to the source record. ListSave then fills
            ' it from the key the procedure returns.
            .Item("MRowID") = ""
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        Return dr
    End Function
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRating_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function


    ''' <summary>
    ''' Returns the IsReturn flag from the first result row, or False if the procedure returns no
    ''' rows.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRating_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            .SqlParaAdd("@BranchID", dr.Item("BranchID"))
            .SqlParaAdd("@DepartID", dr.Item("DepartID"))
            .SqlParaAdd("@Memo1", dr.Item("Memo1"))
            .SqlParaAdd("@Memo2", dr.Item("Memo2"))


            .SqlParaAdd("@Periodic", dr.Item("Periodic"))
            .SqlParaAdd("@PeriodID", dr.Item("PeriodID"))

            .SqlParaAdd("@Date1", dr.Item("Date1"))
            .SqlParaAdd("@Date2", dr.Item("Date2"))


            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            Dim tbl = .ReturnDataTable
            If tbl.Rows.Count > 0 Then
                ' The returned key is written back into the row so later detail calls and a repeat
                ' save use it. ListRead then shows it in the bound controls.
                dr.Item("MRowID") = tbl.Rows(0).Item("MRowID")

                ListRead()
                Return tbl.Rows(0).Item("IsReturn")
            Else
                Return False
            End If

        End With
    End Function

    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' The row's own MRowID is excluded so that editing an existing record does not match
            ' itself.
            .SqlText = "SELECT MRowID FROM HK_tblRating
                WHERE ((DepartID=@DepartID) AND (PeriodID=@PeriodID) 
                AND (MenuID=@MenuID) AND (MRowID<>@MRowID))"
            .SqlParaClear()
            .SqlParaAdd("@DepartID", dr.Item("DepartID"))
            .SqlParaAdd("@PeriodID", dr.Item("PeriodID"))

            .SqlParaAdd("@MenuID", MenuID)

            .SqlParaAdd("@MRowID", dr.Item("MRowID"))

            Dim tbl As DataTable = .ReturnDataTable()
            ' If any other row has the same department and period, the matches are shown in a
            ' dialog and True is returned to report a duplicate.
            If tbl.Rows.Count > 0 Then
                Dim frm As New AP_frmShowData
                With frm
                    .GridID = MenuID & "ER"
                    .Msg = "Dữ liệu bị trùng: Bộ phận + Kỳ đang nhập đã có."
                    .Data = tbl
                    .ShowDialog()
                End With
                Return True
            Else
                Return False
            End If
        End With

    End Function

    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        ' A negative position means there is no current row. A fresh row with null-fixed values is
        ' returned, but it is never added to ListData, so writes to it are not kept.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            ' For a deleted current row, AcceptChanges commits the deletion so the binding moves
            ' to a remaining row, and the lookup is repeated.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        ' After ending the pending edit, each binding reloads its control from the data source.
        For Each mBind As Binding In ListBind.CurrencyManager.Bindings
            mBind.ReadValue() ' chuyen du lieu tu form vao cac control
        Next

    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each mBind As Binding In ListBind.CurrencyManager.Bindings
            ' The reverse of ListRead: each control's value is pushed into the bound row.
            mBind.WriteValue()
        Next

    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count()
    End Function

    Public Sub ListPrint()
        ' The report is shown only if the print procedure succeeds first, using this SessionID and
        ' JS_OutputName.
        If RunSP() = False Then Return

        Dim v = New JS_ParaFR
        With v
            .ReportID = MenuID
        End With

        FR_MenuFR.ReportShow(v)
    End Sub
    Private Function RunSP() As Boolean

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_prtRating"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

#Region "Detail"
    Public Sub DetailLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRatingDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr.Item("MRowID"))
            ' IsTemp is always 0 here, so saved detail rows are loaded for the current record's
            ' key.
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Function DetailSave() As Boolean
        ' Unchanged rows are marked as Added so that every row not deleted is sent to the save
        ' procedure. Deleted rows are left in their state.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRatingDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters name source columns rather than values, so TableSave fills them
            ' from each DetailData row.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@ScoreG1", SqlDbType.Decimal, 18, "ScoreG1")
            .SqlParaAdd("@ScoreG2", SqlDbType.Decimal, 18, "ScoreG2")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            Return .TableSave(DetailData)
        End With
    End Function
    Public Function DetailNew() As DataRow
        Dim dr As DataRow
        dr = DetailData.NewRow
        JS_FixNull(dr)
        DetailData.Rows.Add(dr)
        Return dr
    End Function

    ''' <summary>
    ''' Replaces the detail rows with ones fetched for the current record's department and its start
    ''' and end dates.
    ''' </summary>
    Public Sub Detail_Get()
        Dim dr As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRatingDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@DepartID", dr.Item("DepartID"))
            .SqlParaAdd("@Date1", dr.Item("Date1"))
            .SqlParaAdd("@Date2", dr.Item("Date2"))
            DetailData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Replaces the detail rows with what the import procedure returns for JS_OutputName. The
    ''' current row is fetched but not used.
    ''' </summary>
    Public Sub Detail_Excel()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spRatingDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
