' Drives the program's own screens through Session, as a user would, and checks what those screens
' leave in the database. Exec and Rows run literal SQL for seeding, cleanup and assertions, and
' RowOf finds a grid row by key. The tests share one xUnit collection, so they run one at a time,
' and they rely on the shared JS_SVR connection and on the screens opened through Session. Each
' test seeds its own T9-prefixed rows and removes them afterwards, in Finally where the seed could
' otherwise be left behind.
Imports DevExpress.XtraGrid.Views.Grid

' AD's and CL's procedures that other parts' screens run: HT's working days, GA's balance run, CS's item take-over.
<Collection("Program")>
Public Class ADCLProcTests

    ''' <summary>
    ''' Runs one statement with an empty parameter list, so any SQL built by string concatenation
    ''' must be complete in itself.
    ''' </summary>
    Private Shared Sub Exec(sql As String)
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            .ExecNonTrans()
        End With
    End Sub

    ''' <summary>
    ''' Returns the first column of each result row as text; CStr throws on a DBNull, so the queries
    ''' must not yield a null in that column.
    ''' </summary>
    Private Shared Function Rows(sql As String) As String()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            Return .ReturnDataTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        End With
    End Function

    ''' <summary>
    ''' Single throws when the key matches no row or more than one, so the key has to be unique
    ''' among the grid's current rows.
    ''' </summary>
    Private Shared Function RowOf(grid As GridView, field As String, key As String) As Integer
        Return Enumerable.Range(0, grid.RowCount).Single(Function(i) CStr(grid.GetRowCellValue(i, field)) = key)
    End Function

    <Fact>
    Public Sub PeriodList_SavesTheMonthsWorkingDaysAndTheyComeBackOnReopen()
        ' The period of today's date is both edited here and looked up again after reopening, so
        ' the two lookups agree.
        Dim period = JS_Funs.JS_GetPeriodID(Today)
        ' Six distinct values, one with a half day, so a column saved into the wrong slot or
        ' rounded to a whole number fails the comparison.
        Dim days = {22D, 24.5D, 25D, 26D, 29D, 31D}
        Dim screen = Session.Open("HT49")
        Dim grid = Session.Find(Of GridView)(screen, "dgvList")
        ' The list opens on this year's periods; the filter is taken off as the user does (the grid stand-in filters the
        ' screen's BindingSource itself, so a filtered row's position would not be its row in the table).
        grid.ActiveFilterString = ""
        grid.FocusedRowHandle = RowOf(grid, "PeriodID", period)
        Session.Press(screen, "btnEdit")
        ' nudWorkDay1 to nudWorkDay6 take days(0) to days(5); the check after reopening reads
        ' WorkDay1 to WorkDay6 in the same order.
        For i = 1 To 6
            Session.Enter(screen, "nudWorkDay" & i, days(i - 1))
        Next
        Session.Press(screen, "btnSave")
        ' The screen is opened again so the values come from the saved data, not from the edited
        ' grid.
        grid = Session.Find(Of GridView)(Session.Open("HT49"), "dgvList")
        Dim row = RowOf(grid, "PeriodID", period)
        Assert.Equal(days, Enumerable.Range(1, 6).Select(Function(i) CDec(grid.GetRowCellValue(row, "WorkDay" & i))).ToArray())
    End Sub

    <Fact>
    Public Sub BalanceRun_GivesEachRepeatOfARowKeyANewOne()
        ' The table is dropped first, so a run that stopped before its Finally does not make the
        ' CREATE fail.
        Exec("DROP TABLE IF EXISTS T9_tblRowKey")
        Exec("CREATE TABLE T9_tblRowKey (RowID VARCHAR(20) NOT NULL, Qty INT NOT NULL)")
        ' Three rows share T9R1 and one has T9R2, so the run must make two new keys and keep the
        ' other two as they are.
        Exec("INSERT INTO T9_tblRowKey VALUES ('T9R1', 1), ('T9R1', 2), ('T9R1', 3), ('T9R2', 4)")
        Try
            Dim failed As Exception = Nothing
            ' The balance run shows a modal dialog, and MenuMdi does not return until it closes.
            ' This timer fires inside that dialog's message loop, every 100 ms, until it finds the
            ' form.
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim f = Application.OpenForms.OfType(Of Welvotro.GA.GA_frmReCalc).FirstOrDefault(Function(x) x.Modal)
                                       If f Is Nothing Then Return
                                       ' Stopped before the work so a later tick cannot act on the
                                       ' same dialog a second time.
                                       timer.Stop()
                                       Try
                                           For Each box In {"chk2", "chk3", "chk4", "chk5", "chk6"}
                                               Session.Enter(f, box, False)
                                           Next
                                           Session.Press(f, "btnPrint")
                                       Catch ex As Exception
                                           ' An exception raised inside a Tick handler would
                                           ' surface in the message loop, so it is kept here and
                                           ' thrown again once MenuMdi has returned.
                                           failed = ex
                                       End Try
                                       ' Cancel is set even when the work failed, so the modal
                                       ' dialog closes and the test is not left waiting on it.
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub
            timer.Start()
            Call New Welvotro.frmMain().Show()
            Welvotro.AP.AP_Menu.MenuMdi(New JS_MenuAllow With {.MenuID = "GRB"})
            timer.Dispose()
            If failed IsNot Nothing Then Throw failed
            ' Four distinct keys for four rows: T9R1 once, T9R2, and two new keys for the repeats
            ' of T9R1.
            Assert.Equal(4, Rows("SELECT DISTINCT RowID FROM T9_tblRowKey").Length)
            ' LIKE 'T9R_' matches only four-character keys. Only the two original keys still
            ' match, so neither new key has that four-character form.
            Assert.Equal({"T9R1", "T9R2"}, Rows("SELECT RowID FROM T9_tblRowKey WHERE RowID LIKE 'T9R_' ORDER BY RowID"))
        Finally
            Exec("DROP TABLE T9_tblRowKey")
        End Try
    End Sub

    <Fact>
    Public Sub ItemTakeOver_AddsTheLotsThatLinesNameAndTheLotListLacks()
        ' Removes a lot left by an earlier run, because the cleanup in Finally deletes only the
        ' entry line and not the lot that gets added.
        Exec("DELETE FROM CL_tblItemLot WHERE LotID = 'T9LOTX'")
        ' INSERT IGNORE leaves an existing item row in place, so reruns do not fail on its key;
        ' IsLotSeri is 1 for the lot step.
        Exec("INSERT IGNORE INTO CL_tblItemList (ItemID, ItemName1, IsLotSeri) VALUES ('T9I0', 'Hàng thử', 1)")
        Exec("INSERT INTO IM_tblEntryItem (RowID, MRowID, ItemID, LotID) VALUES ('T9LOTX', 'T9LOTX', 'T9I0', 'T9LOTX')")
        Try
            Dim screen = Session.Open("CSI")
            ' The take-over's save runs CS's own procedures first; the lots step is its last.
            screen.GetType().GetMethod("LotAdd", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, Nothing)
            ' One row is expected, carrying the lot ID as its LotNo and the item of the entry
            ' line.
            Assert.Equal({"T9LOTX|T9I0"}, Rows("SELECT CONCAT(LotNo, '|', ItemID) FROM CL_tblItemLot WHERE LotID = 'T9LOTX'"))
        Finally
            Exec("DELETE FROM IM_tblEntryItem WHERE RowID = 'T9LOTX'")
        End Try
    End Sub
End Class
