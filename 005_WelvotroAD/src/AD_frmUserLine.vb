' Edits which line IDs, up to three, each user is assigned, and saves the same rows to two
' databases. On load the form opens a second connection, trying customer "SVR1" and then "SVR2",
' and closes itself if neither connects. It then builds the grid and loads rows through JS_SVR
' into ListData, which both the grid and the action bar bind to. Save and delete write ListData
' through JS_SVR first, then through AD_SVR, and return OK only when both succeed.
Imports Welvotro.Libs
Public Class AD_frmUserLine

    Private Property ListData As DataTable
    Private Property AD_SVR As JS_SqlSvr = New JS_SqlSvr

    ''' <summary>
    ''' Set only at the end of Connected; Me_Load closes the form while it stays False.
    ''' </summary>
    Private Property IsConnected As Boolean = False
    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        ''--Xây dựng layout của Grid
        Dim GridLayout As New JS_GridLayout
        With GridLayout
            .GridID = MenuAllow.MenuID & "L"
            .GridView = dgvList
            .Layout()
        End With

        ''--Loading dữ liệu cho các Combo trong Grid
        Dim LineData As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM AD_tblUserLine"
            LineData = .ReturnDataTable()
        End With

        Dim dgcLine1 As JS_ComboX = TryCast(dgvList.Columns("LineID1").ColumnEdit, JS_ComboX)
        Dim dgcLine2 As JS_ComboX = TryCast(dgvList.Columns("LineID2").ColumnEdit, JS_ComboX)
        Dim dgcLine3 As JS_ComboX = TryCast(dgvList.Columns("LineID3").ColumnEdit, JS_ComboX)

        ' Each combo gets its own Copy, so the three editors never share one DataTable instance.
        With dgcLine1
            .IsMenuHide = True
            .ComboID = "LineID"
            .MenuID = "ADUL"
            .DataSource = LineData.Copy
        End With

        With dgcLine2
            .IsMenuHide = True
            .ComboID = "LineID"
            .MenuID = "ADUL"
            .DataSource = LineData.Copy
        End With

        With dgcLine3
            .IsMenuHide = True
            .ComboID = "LineID"
            .MenuID = "ADUL"
            .DataSource = LineData.Copy
        End With

    End Sub

    Private Sub Connected()
        AD_SVR = New JS_SqlSvr
        With AD_SVR
            .Svr.IsShowEx = False
            .Svr.LoginID = JS_LoginID
            .CustomerID = "SVR1"

            ' Falls back from SVR1 to SVR2; if both fail, Exit Sub skips InstantCreated and
            ' IsConnected stays False.
            If Not .IsConnected Then
                .CustomerID = "SVR2"
                If Not .IsConnected Then
                    Exit Sub
                End If
            End If

            .InstantCreated()

        End With

        IsConnected = AD_SVR.IsConnected
    End Sub

    Private Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserLine_Get"
            .SqlParaClear()
            ListData = .ReturnDataTable()
        End With

        dgcList.DataSource = ListData
        JS_ActionBar1.DataSource = ListData

        ' Status 1 is browse mode: StatusChanged makes the grid read-only for any iStatus of 1 or
        ' less.
        iStatus = 1
    End Sub

    Private Function ListSave() As Boolean

        ' Every non-deleted row is forced to Added, so the save procedure receives all rows, not
        ' only the edited ones.
        For nRef = 0 To ListData.Rows.Count - 1
            If ListData.Rows(nRef).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(nRef).RowState = DataRowState.Unchanged Then ListData.Rows(nRef).SetAdded()
            ListData.Rows(nRef).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserLine_Save"
            .SqlParaClear()

            ' The last argument names the ListData column that each parameter is read from, row by
            ' row.
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@LineID1", SqlDbType.VarChar, 3, "LineID1")
            .SqlParaAdd("@LineID2", SqlDbType.VarChar, 3, "LineID2")
            .SqlParaAdd("@LineID3", SqlDbType.VarChar, 3, "LineID3")

            Return .TableSave(ListData)
        End With

    End Function

    Private Function SvrSave() As Boolean
        ' The marking is repeated because the same ListData goes to the other server, and its rows
        ' must still be Added whatever the first save did to them.
        For nRef = 0 To ListData.Rows.Count - 1
            If ListData.Rows(nRef).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(nRef).RowState = DataRowState.Unchanged Then ListData.Rows(nRef).SetAdded()
            ListData.Rows(nRef).EndEdit()
        Next

        With AD_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRP_User_Save"
            .SqlParaClear()
            ' Unlike the local save, this one also sends the current customer ID as a fixed value.
            .SqlParaAdd("@CustomerID", JS_CustomerID)
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@LineID1", SqlDbType.VarChar, 3, "LineID1")
            .SqlParaAdd("@LineID2", SqlDbType.VarChar, 3, "LineID2")
            .SqlParaAdd("@LineID3", SqlDbType.VarChar, 3, "LineID3")

            Return .TableSave(ListData)
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Connected()
        If Not IsConnected Then Me.Close() : Exit Sub

        Grid()
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' Delete removes no rows; it blanks all three line IDs for every user and saves through
        ' both paths.
        For Each r As DataRow In ListData.Rows
            r.Item("LineID1") = ""
            r.Item("LineID2") = ""
            r.Item("LineID3") = ""
        Next

        ' The second save runs only if the first succeeds; on failure the dialog stays open
        ' without OK.
        If Not ListSave() Then Exit Sub
        If Not SvrSave() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 2
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not ListSave() Then Exit Sub
        If Not SvrSave() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards unsaved edits by reloading from the database, which also resets status to
        ' 1.
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' Example: iStatus 2 after Edit gives ReadOnly False; iStatus 1 after a load gives
            ' True.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)

            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .ActiveFilter.Clear()
            .ClearSorting()

        End With
    End Sub
End Class
