''' <summary>
''' A dialog that calculates two tables for one object and lets the user tick rows in each. The
''' caller sets the ID and date properties before showing it, because they are shown in the header
''' boxes and sent to both stored procedures. Calc fills DataC12 and DataC03 and binds them to grids
''' that use checkbox row selection. OK sets the Selected column in both tables to 1 for ticked rows
''' and 0 for the rest. Close sets every row to 0. The caller then reads both tables.
''' </summary>
Public Class SM_frmMatrixDisGet
    Public Property SessionID As String
    Public Property TransID As String
    Public Property BranchID As String
    Public Property ObjectID As String
    Public Property ObjectName As String
    Public Property SMDate As Date
    ''' <summary>
    ''' Starts as an empty table, so Selected loops over no rows if OK or Close is pressed before
    ''' Calc.
    ''' </summary>
    Public Property DataC12 As DataTable = New DataTable
    Public Property DataC03 As DataTable = New DataTable
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtObjectID.Text = ObjectID
        txtObjectName.Text = ObjectName 
        Call GridView()
    End Sub
    Private Sub GridView()
        ' Each grid gets its own layout object, chosen by its grid ID.
        Dim _GridLayout As New Libs.JS_GridLayout
        With _GridLayout
            .GridID = "SDM12"
            .GridView = Me.dgvDisC12
            .Layout()
        End With

        _GridLayout = New Libs.JS_GridLayout
        With _GridLayout
            .GridID = "SDM03"
            .GridView = Me.dgvDisC03
            .Layout()
        End With

        ' Checkbox row selection is what Selected reads back, so both grids need it.
        Me.dgvDisC12.OptionsSelection.MultiSelect = True
        Me.dgvDisC12.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        Me.dgvDisC12.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        Me.dgvDisC03.OptionsSelection.MultiSelect = True
        Me.dgvDisC03.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        Me.dgvDisC03.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect 
    End Sub
    Private Sub CalcC12()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDis_Get1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@SMDate", SMDate)
            ' This replaces the table instance instead of filling it, so the grid must be rebound
            ' on the next line. The returned rows need a Selected column.
            DataC12 = .ReturnDataTable
        End With
        dgcDisC12.DataSource = DataC12
    End Sub
    Private Sub CalcC03()
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDis_Get2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@SMDate", SMDate)
            DataC03 = .ReturnDataTable
        End With
        dgcDisC03.DataSource = DataC03
    End Sub
    Private Sub Selected(IsClear As Boolean)
        ' Every row is reset first, so a row unticked since an earlier OK does not keep a 1.
        For Each _row As DataRow In DataC03.Rows
            _row!Selected = 0
        Next
        For Each _row As DataRow In DataC12.Rows
            _row!Selected = 0
        Next
        
        If IsClear = True Then Exit Sub 
        ' GetSelectedRows gives view row handles. GetDataRow maps each one to its bound DataRow,
        ' so the mark lands in DataC03 itself. For example, with three rows and only the second
        ' ticked, Selected ends as 0, 1, 0.
        For I As Integer = 0 To Me.dgvDisC03.GetSelectedRows.Count - 1
            Dim rowData As System.Data.DataRow = Me.dgvDisC03.GetDataRow(Me.dgvDisC03.GetSelectedRows(I))
            rowData("Selected") = 1 
        Next

        For I As Integer = 0 To Me.dgvDisC12.GetSelectedRows.Count - 1
            Dim rowData As System.Data.DataRow = Me.dgvDisC12.GetDataRow(Me.dgvDisC12.GetSelectedRows(I))
            rowData("Selected") = 1
        Next

    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        ' Any error in either calculation jumps to L0 so the wait form always closes; the error is
        ' then shown to the user, and if CalcC12 fails, CalcC03 does not run.
        On Error GoTo L0
        Libs.JS_Funs.JS_WaitFormShow()
        Call CalcC12()
        Call CalcC03()
L0:
        Libs.JS_Funs.JS_WaitFormClose()
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Marks are written before the result is set, so the caller sees them as soon as the
        ' dialog returns OK.
        Call Selected(False)
        Me.DialogResult = Windows.Forms.DialogResult.OK 
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Clearing every mark means a cancelled dialog leaves no row with Selected = 1.
        Call Selected(True)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
