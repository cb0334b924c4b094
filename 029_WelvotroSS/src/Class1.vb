' Loads, edits and saves weighing records and opens this module's menu dialog. SS_clsWeighting
' keeps the record list in ListData, bound to forms through ListBind, and nearly every action
' starts from the current row that ListPosition returns. A save sends that row to a stored
' procedure, then ListEdit reloads the same record by mRowID and merges it back into the current
' row. Option Compare Text makes string comparisons in this file case-insensitive, so the menu ID
' match in SS_MenuDlg ignores case.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.SVR

Public Class SS_clsWeighting
    Public Property MenuID As String

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As DataTable

    ''' <summary>
    ''' With IsTemp set, the first result row is merged into the current row through JS_UpdateRow,
    ''' keyed on mRowID, and ListData and the binding stay the same. Otherwise the whole result
    ''' replaces ListData and is rebound.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            If (IsTemp) Then
                Dim temp = .ReturnDataTable
                If (temp IsNot Nothing) AndAlso (temp.Rows.Count > 0) Then
                    JS_Data.JS_UpdateRow(temp.Rows(0), ListPosition(), "mRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If

        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr = ListPosition()
        ' The current mRowID is put into a literal filter, with each single quote doubled: O'Neil
        ' becomes O''Neil.
        Dim where = " WHERE (W.mRowID='" & Replace(dr("mRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    Public Sub ListCheckou(mRowID As String)
        ' Loads only the given record, and only while its second weight is still 0.
        Dim where = " WHERE ((W.mRowID='" & Replace(mRowID, "'", "''") & "') AND (Weight2=0))"
        ListQuery(where, False)
    End Sub

    ''' <summary>
    ''' The row is added before MoveLast, so the new row becomes current and later ListPosition
    ''' calls return it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr = ListData.NewRow
        JS_Data.JS_FixNull(dr)
        ListData.Rows.Add(dr)
        ListBind.MoveLast()

        Return dr
    End Function

    ''' <summary>
    ''' Saves the first weighing with ship number 0. The server returns the new mRowID, which is
    ''' written into the current row before ListEdit reloads it. The result is the server's IsReturn
    ''' value, or False if nothing came back.
    ''' </summary>
    Public Function ListSave1() As Boolean
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Save1"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", JS_BranchID)
            .SqlParaAdd("@DevCode", dr("DevCode"))
            .SqlParaAdd("@DevTruckID", dr("DevTruckID"))
            .SqlParaAdd("@DevShipNo", 0)
            .SqlParaAdd("@Weight1", dr("Weight1"))
            .SqlParaAdd("@Remark", dr("Remark"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@TruckName1", dr("TruckName1"))
            .SqlParaAdd("@Driver", dr("Driver"))
            .SqlParaAdd("@RegisterNo", dr("RegisterNo"))
            .SqlParaAdd("@IsScale", dr("IsScale"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Dim dt = .ReturnDataTable
            If (dt IsNot Nothing) AndAlso (dt.Rows.Count > 0) Then
                dr("mRowID") = dt.Rows(0)("mRowID")
                ListEdit()
                Return dt.Rows(0)("IsReturn")
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Records the second weight on an existing mRowID. The row is reloaded only when the command
    ''' succeeds.
    ''' </summary>
    Public Function ListSave2() As Boolean
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Save2"
            .SqlParaClear()
            .SqlParaAdd("@mRowID", dr("mRowID"))
            .SqlParaAdd("@Weight2", dr("Weight2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            If .ExecNonTrans Then
                ListEdit()
                Return True
            Else
                Return False
            End If
        End With
    End Function

    Public Function ListDel() As Boolean
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Del"
            .SqlParaClear()
            .SqlParaAdd("@mRowID", dr("mRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' True when any record for a truck with this registration number still has a second weight of
    ''' 0.
    ''' </summary>
    Public Function ListExists1(regNo As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT W.mRowID FROM SS_tblWeighing W
                INNER JOIN CL_tblTruckList T ON T.TruckID=W.DevTruckID
                WHERE ((T.RegisterNo=@RegisterNo) AND (W.Weight2=0))"
            .SqlParaClear()
            .SqlParaAdd("@RegisterNo", regNo)

            Dim dt = .ReturnDataTable
            If (dt IsNot Nothing) AndAlso (dt.Rows.Count > 0) Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Same open-record test as ListExists1, but matched on the truck ID stored in the weighing
    ''' record.
    ''' </summary>
    Public Function ListExists2(devTruckID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT W.mRowID FROM SS_tblWeighing W
                WHERE ((W.DevTruckID=@DevTruckID) AND (W.Weight2=0))"
            .SqlParaClear()
            .SqlParaAdd("@DevTruckID", devTruckID)

            Dim dt = .ReturnDataTable
            If (dt IsNot Nothing) AndAlso (dt.Rows.Count > 0) Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' True when another record, one other than the current row, in the current row's branch was
    ''' dated today on DevDate2 with the same ship number.
    ''' </summary>
    Public Function ListExists3(shipNo As Byte) As Boolean
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT mRowID FROM SS_tblWeighing
                WHERE ((mRowID<>@mRowID) AND (CONVERT(DATE,DevDate2)=@DevDate2) AND (BranchID=@BranchID) AND (DevShipNo=@DevShipNo))"
            .SqlParaClear()
            .SqlParaAdd("@mRowID", dr("mRowID"))
            .SqlParaAdd("@DevDate2", Today)
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@DevShipNo", shipNo)
            Dim dt = .ReturnDataTable

            If (dt IsNot Nothing) AndAlso (dt.Rows.Count > 0) Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Commits pending edits, then refreshes every bound control from the data source.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Pushes control values into the data source first and commits after, which is the reverse
    ''' order of ListRead.
    ''' </summary>
    Public Sub ListWrite()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
        ListBind.EndEdit()
    End Sub

    ''' <summary>
    ''' With no current position it returns a new row that is not added to ListData. A current row
    ''' that is deleted or detached triggers AcceptChanges, and the current row is then looked up
    ''' again.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If (ListBind.Position < 0) Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            If (dr.RowState = DataRowState.Deleted) OrElse (dr.RowState = DataRowState.Detached) Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If

        Return dr
    End Function

    Public Function ListCount() As Integer
        If (ListData Is Nothing) Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    ''' <summary>
    ''' The report is built only when the stored procedure succeeds. iReport 1 prints directly in
    ''' VN. Any other value opens the report viewer.
    ''' </summary>
    Public Sub ListPrint(paraFR As JS_ParaFR)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_prtWeighing"
            .SqlParaClear()
            .SqlParaAdd("@ReportID", paraFR.ReportID)
            .SqlParaAdd("@mRowID", paraFR.EntryID)
            .SqlParaAdd("@iPaper", paraFR.iReturn)
            .SqlParaAdd("@OutputName", JS_OutputName)
            If .ExecNonTrans Then
                If (paraFR.iReport = 1) Then
                    With New FR_clsPrint
                        .InfoFR.FRField.MRowID = paraFR.ReportRowID
                        .ParaFR = paraFR
                        .LangID = "VN"
                        .Print(False)
                    End With
                Else
                    FR_MenuFR.ReportShow(paraFR)
                End If
            End If
        End With
    End Sub

    Public Sub ItemLoad()
        ' The column is read as MRowID. DataTable column lookup falls back to a case-insensitive
        ' match, so it resolves to mRowID.
        Dim mRowID As String = ListPosition()("MRowID")
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeighing_Item"
            .SqlParaClear()
            .SqlParaAdd("@mRowID", mRowID)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class

Public Module SS_Menu
    ''' <summary>
    ''' Runs SS_MenuDlg for the requested menu first.
    ''' </summary>
    Public Sub SS_MenuMdi(_Allow As JS_MenuAllow)
        Dim mdi As JS_Form = Nothing

        SS_MenuDlg(_Allow)

        If (mdi Is Nothing) Then
            System.Threading.Thread.Sleep(100)
        Else
            If (JS_IsOpenedForm(mdi.Name, _Allow)) Then
                JS_WaitFormClose()
                mdi.Dispose()
            Else
                With mdi
                    .MenuAllow = _Allow
                    .MdiParent = JS_MainForm
                    .Show()
                End With
                Dim dr As New JS_ParaFR
                With dr
                    .MenuID = _Allow.MenuID
                    .CustomText = "Run"
                    .OptionText = "Run"
                End With
                AP.Func.YY_ActionLogs(dr)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only menu ID SSS maps to a dialog, SS_frmSetup1. Other IDs just pause 100 ms. A dialog is
    ''' shown modally over the main form, and the run is logged after it closes.
    ''' </summary>
    Private Sub SS_MenuDlg(allow As JS_MenuAllow)
        Dim dlg As JS_Form = Nothing
        Select Case allow.MenuID
            Case "SSS"
                dlg = New SS_frmSetup1
        End Select

        If (dlg Is Nothing) Then
            System.Threading.Thread.Sleep(100)
        Else
            With dlg
                .MenuAllow = allow
                .ShowDialog(JS_MainForm)
            End With
            Dim dr As New JS_ParaFR
            With dr
                .MenuID = allow.MenuID
                .CustomText = "Run"
                .OptionText = "Run"
            End With
            AP.Func.YY_ActionLogs(dr)
        End If
    End Sub
End Module
