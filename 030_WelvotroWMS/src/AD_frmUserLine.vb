''' <summary>
''' Maintains each user's three line assignments in an editable grid and writes them to two
''' databases. On load it connects a second server (trying SVR1, then SVR2), builds the grid with
''' line dropdowns, and reads the list through the shared connection. Save and delete both run
''' ListSave on the shared connection and then SvrSave on the second one. The DialogResult is set
''' only when both succeed. iStatus, set by ListLoad and ClickEdit, decides in StatusChanged whether
''' the grid is read-only.
''' </summary>
Public Class AD_frmUserLine
    Inherits JS_Form

    ''' <summary>
    ''' Rows bound to the grid; ListSave, SvrSave and ClickDel all change this same table.
    ''' </summary>
    Private Property ListData As DataTable
    Private Property AD_SVR As JS_SqlSvr
    Private Property IsConnected As Boolean

    Public Sub New()
        AD_SVR = New JS_SqlSvr
        IsConnected = False
        InitializeComponent()

    End Sub

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        Dim clsGrid As New JS_GridLayout
        With clsGrid
            ' The layout key is the menu ID with "L" appended, so the key for menu ADUL would be
            ' ADULL.
            .GridID = MenuAllow.MenuID & "L"
            .GridView = dgvList
            .GridLayout()
        End With

        Dim dtbSource As DataTable = New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM AD_tblUserLine"
            dtbSource = .ReturnDataTable()
        End With
        Dim cbxLine1 As JS_ComboX = TryCast(dgvList.Columns("LineID1").ColumnEdit, JS_ComboX)
        Dim cbxLine2 As JS_ComboX = TryCast(dgvList.Columns("LineID2").ColumnEdit, JS_ComboX)
        Dim cbxLine3 As JS_ComboX = TryCast(dgvList.Columns("LineID3").ColumnEdit, JS_ComboX)
        With cbxLine1
            .IsMenuHide = True
            .ComboID = "LineID"
            .MenuID = "ADUL"
            ' Each dropdown gets its own copy of the line table, so the three combos never share
            ' one DataTable instance.
            .DataSource = dtbSource.Copy
        End With

        With cbxLine2
            .IsMenuHide = True
            .ComboID = "LineID"
            .MenuID = "ADUL"
            .DataSource = dtbSource.Copy
        End With

        With cbxLine3
            .IsMenuHide = True
            .ComboID = "LineID"
            .MenuID = "ADUL"
            .DataSource = dtbSource.Copy
        End With


    End Sub

    Private Sub Connected()
        AD_SVR = New JS_SqlSvr

        With AD_SVR
            .Svr.IsShowEx = False
            .Svr.LoginID = JS_Common.JS_LoginID
            ' SVR2 is tried only when SVR1 fails, and IsConnected keeps the result of the last
            ' attempt.
            .CustomerID = "SVR1"
            IsConnected = .IsConnected()
            If IsConnected = False Then
                .CustomerID = "SVR2"
                IsConnected = .IsConnected()
            End If
        End With
    End Sub

    Private Sub ListLoad()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserLine_Get"
            .SqlParaClear()
            ListData = .ReturnDataTable
        End With

        dgcList.DataSource = ListData
        JS_ActionBar1.DataSource = ListData
        ' Status 1 is the read-only view; StatusChanged turns it into ReadOnly = True.
        iStatus = 1

    End Sub

    Private Function ListSave() As Boolean
        Dim i As Integer = 0

        ' Every row that is not deleted goes to the save procedure, not only the rows the user
        ' edited.
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf ListData.Rows(i).RowState = DataRowState.Unchanged Then
                ' Unchanged rows are marked Added. SetAdded only accepts Unchanged rows, which is
                ' why the other states are not touched.
                ListData.Rows(i).SetAdded()
            End If
            ListData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserLine_Save"
            .SqlParaClear()
            'AD_spUserLine_Save @UserID, @LineID1, @LineID2, @LineID3
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@LineID1", SqlDbType.VarChar, 3, "LineID1")
            .SqlParaAdd("@LineID2", SqlDbType.VarChar, 3, "LineID2")
            .SqlParaAdd("@LineID3", SqlDbType.VarChar, 3, "LineID3")
            Return .TableSave(ListData)
        End With

    End Function

    Private Function SvrSave() As Boolean
        Dim i As Integer = 0

        ' This is the same state pass as in ListSave, so this method does not depend on the row
        ' states ListSave left behind.
        For i = 0 To ListData.Rows.Count - 1
            If ListData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf ListData.Rows(i).RowState = DataRowState.Unchanged Then
                ListData.Rows(i).SetAdded()
            End If
            ListData.Rows(i).EndEdit()
        Next
        With AD_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WMS_User_Save"
            .SqlParaClear()
            ' The second database also receives the current customer ID with every row.
            .SqlParaAdd("@CustomerID", JS_Common.JS_CustomerID)
            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@LineID1", SqlDbType.VarChar, 3, "LineID1")
            .SqlParaAdd("@LineID2", SqlDbType.VarChar, 3, "LineID2")
            .SqlParaAdd("@LineID3", SqlDbType.VarChar, 3, "LineID3")
            Return .TableSave(ListData)
        End With

    End Function
    '====================================================================================================================

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Connected()

        If IsConnected = False Then
            Me.Close()
        End If

        Grid()
        ListLoad()

    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Rows are kept and only their three line IDs are blanked, so a delete is saved as a
        ' normal update of every user.
        For Each dr As DataRow In ListData.Rows
            dr("LineID1") = ""
            dr("LineID2") = ""
            dr("LineID3") = ""
        Next
        If ListSave() = False Then
            Exit Sub
        End If

        ' The second server is written only after the first save returns True. A failure there
        ' leaves the first database already changed.
        If SvrSave() = False Then
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Any status above 1 makes the grid editable.
        iStatus = 2
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave

        If ListSave() = False Then
            Exit Sub
        End If

        If SvrSave() = False Then
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading from the database throws away all unsaved edits.
        ListLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' For example, iStatus 2 gives ReadOnly = False, while iStatus 1 gives True.
            .OptionsBehavior.ReadOnly = CBool(IIf(iStatus > 1, False, True))
            .OptionsView.ShowAutoFilterRow = CanClose
            .OptionsCustomization.AllowSort = CanClose

            ' Filters and sorting are reset on every status change, so no hidden rows remain when
            ' the mode switches.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

End Class
