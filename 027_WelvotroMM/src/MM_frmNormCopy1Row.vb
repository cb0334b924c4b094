' A dialog that shows one source row's item details and lets the user check rows in a searchable
' grid of norm rows. On load, the find bar's filter excludes rows whose FItemID matches the form's
' own FItemID. Each search reloads List and rebinds the grid and action bar. Add first stores the
' MRowID of every checked row under the session ID. It then runs MM_spNormM_Add2 with that session
' ID and the source row's RowID, and closes with OK only if both steps succeed.
Imports Welvotro.Libs
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Public Class MM_frmNormCopy1Row
    Public Property Row As DataRow
    Public Property FItemID As String
#Region " Khai bao "
    ''' <summary>
    ''' Holds the norm query: Where comes from the find bar, NormLoad fills it, NormBind feeds the
    ''' grid and NormList's row count drives the Add state.
    ''' </summary>
    Private Property List As New MM_clsNorm
#End Region
#Region " Grid: danh sách "
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        Dim Layout As New JS_BandLayout
        With Layout
            .GridID = "MN"
            .BandGrid = dgbList
            .Layout()
        End With

        With dgbList
            .IsCustomSelection = True
            ' Moves the checkbox selection column to the first visible position.
            .Bands(0).Columns("ColumnSelection").ColVIndex = 0
        End With
    End Sub
#End Region
#Region " FindBar: "
    Private Sub FindBarLoad()
        With JS_FindBar1
            .Excel = ""
            .IsLockNoneFind = False
            ' Single quotes are doubled for SQL, so FItemID A'1 yields (N.FItemID='A''1').
            .Except = "(N.FItemID='" + Replace(FItemID, "'", "''") + "')"
            .FindLoad("MN")
            .Find()
        End With
    End Sub
#End Region
#Region " Process: các hàm xử lý "
    Private Sub DataFind()
        With List
            .Where = JS_FindBar1.Where
            .NormLoad()

            dgcList.DataSource = .NormBind
            JS_ActionBar1.DataSource = .NormBind
        End With
    End Sub

    Private Function RunSP() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNormM_Add2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@NormRowM", Row("RowID"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            ' The Boolean result of ExecNonQuery decides whether Add may close the dialog.
            Return .ExecNonQuery
        End With
    End Function
    Private Function ListSaved() As Boolean
        Dim SltList As New AP.CZ_clsSelectedList
        With SltList
            .SessionID = MenuAllow.ParaFR.SessionID
            ' Runs after SessionID is set and before any rows are added for this session.
            .DataDel()
            ' The loop variable Row hides the form's Row property inside this loop.
            For Each Row As DataRow In dgbList.CheckSelection.SelectedRows
                .MRowID = CStr(Row("MRowID"))
                .DataAdd()
            Next

            Return .DataSave()
        End With
    End Function

#End Region
#Region " Raise: các sự kiện "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridList()
        FindBarLoad()

        'data
        Me.txtMItemID.Text = Row("MItemID")
        Me.txtItemName1.Text = Row("ItemName1")
        Me.txtMColorID.Text = Row("MColorID")
        Me.txtMSizeID.Text = Row("MSizeID")
        txtUMID1.Text = Row("UMID1")
        txtUMID2.Text = Row("UMID2")
        txtUMID3.Text = Row("UMID3")

        ' Each quantity field must hold a value CDec can convert.
        nudQtyUM1.Value = CDec(Row("QtyUM1"))
        nudQtyUM2.Value = CDec(Row("QtyUM2"))
        nudQtyUM3.Value = CDec(Row("QtyUM3"))
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind()
    End Sub

    Private Sub dgbList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' iStatus is 1 when any norm row was loaded, else 0; only then is Add enabled and the dock
        ' panel auto-hidden.
        iStatus = CByte(IIf(List.NormList.Rows.Count > 0, 1, 0))
        JS_ActionBar1.AddEnable = (iStatus = 1)
        dgbList.BestFitColumns()

        If iStatus <> 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' If either step fails, the dialog stays open and DialogResult is not set.
        If Not ListSaved() Then Exit Sub
        If Not RunSP() Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

End Class
