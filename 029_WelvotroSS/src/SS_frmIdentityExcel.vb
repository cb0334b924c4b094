''' <summary>
''' Imports rows from an Excel workbook and saves them one at a time as identity records. Add opens
''' the import dialog, and on OK the SS_spIdentityList_Imp procedure returns the imported rows for
''' the current output name. Those rows go into ListData, which is bound through ListBind to both
''' the grid and the action bar. Save fills the shared List object from each row and calls Add.
''' Saved rows leave the table, and failed rows are kept with a row error so a later Save retries
''' only them. Save is enabled only while the grid shows rows.
''' </summary>
Public Class SS_frmIdentityExcel
    Public Property ListData As DataTable
    Public Property ListBind As New BindingSource
    Private Property List As New SS_clsIdentityList
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim Layout As New Libs.JS_GridLayout
        With Layout
            ' The "X" suffix gives this grid its own saved layout, separate from other grids
            ' stored under the same menu ID.
            .GridID = Me.MenuAllow.MenuID & "X"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = False
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
    End Sub
    Private Sub DataExcel()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            ListData = .ReturnDataTable()
        End With
        ListBind.DataSource = ListData
        dgcList.DataSource = ListBind
        JS_ActionBar1.DataSource = ListBind
    End Sub
    Private Function IdentitySave(row As DataRow) As Boolean
        With List
            .TransID = "IST"
            .TransIV = "IST"
            .RdRowID = ""
            ' Each row gets a fresh session ID, so every row is saved under a session of its own.
            .SessionID = Libs.JS_Funs.JS_NewID()
            .BranchID = row("BranchID")
            ' ObjectID1 and ObjectID2 both take the same ObjectID column.
            .ObjectID1 = row("ObjectID")
            .ObjectID2 = row("ObjectID")
            .IdentityID = row("IdentityID")
            .StoreID = row("StoreID")
            .LocalID = row("LocalID")
            .MachineID = row("MachineID")
            .Emp1RowID = row("EmpRowID")
            .ShiftSub = row("ShiftSub")
            .ViewI3ID = row("ViewI3ID")
            .ItemID = row("ItemID")
            .AbcID = row("AbcID")
            .KgPack1 = row("KgPack1")
            .KgPack2 = row("KgPack2")
            .KgGross = row("KgGross")
            .KgNet = row("KgNet")
            .QtyUM1 = row("QtyUM1")
            .QtyUM2 = row("QtyUM2")
            .QtyUM3 = row("QtyUM3")
            .WorkDate = row("WorkDate")
            .IdentityID = row("IdentityID")
        End With
        ' The result is whatever List.Add reports for this row's IdentityID; the same List
        ' instance is refilled for every row.
        If List.Add(row("IdentityID")) Then Return True Else Return False
    End Function
#Region "Formular"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        With JS_ActionBar1
            .AddEnable = True
            .SaveEnable = False
            .PrintEnable = False
            .CloseEnable = True
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Dim ipForm As New Libs.AP_ImportExcel
        ipForm.Excel = Me.MenuAllow.MenuID & "X.xlsx"
        If ipForm.ShowDialog = DialogResult.OK Then
            ' The wait form is closed in Finally, so it goes away even if the import query throws.
            Libs.JS_Funs.JS_WaitFormShow()
            Try
                DataExcel()
            Finally
                Libs.JS_Funs.JS_WaitFormClose()
            End Try
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = True
        ' Select() returns a separate array of rows, so removing saved rows from ListData inside
        ' the loop does not disturb the iteration.
        For Each row As DataRow In ListData.Select()
            If IdentitySave(row) Then
                row.RowError = ""
                ListData.Rows.Remove(row)
            Else
                ' A non-empty RowError flags the row in the grid and makes ListData.HasErrors true
                ' below.
                row.RowError = "Dòng này lưu bị lỗi"
            End If
        Next
        ' Rows are cleared only when every row saved. Otherwise only the failed rows stay, and the
        ' next Save sends them alone.
        If ListData.HasErrors = False Then
            ListData.Rows.Clear()
            JS_ActionBar1.SaveEnable = False
        End If
    End Sub
#End Region
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Rebinding the grid turns Save on when there is at least one row and off when the result
        ' is empty.
        JS_ActionBar1.SaveEnable = dgvList.RowCount > 0
    End Sub
End Class
