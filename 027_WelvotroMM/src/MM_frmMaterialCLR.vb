' Lets the user tick material rows that are approved (iApp at least 3), still open, and match this
' form's TransID1 and ObjectID, then records the ticked rows under a per-form session key. On
' load, the List query settings are set, the grid layout is applied and the find bar runs its
' first search. Each search fills the grid through DataFind. The Pivot button checks that
' something is selected, writes the selected MRowID values and closes the form with OK when the
' write succeeds.
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.SS
Imports Welvotro.Libs
Imports Welvotro.Svr
Public Class MM_frmMaterialCLR
    Inherits JS_Form

#Region " Variables & Properties "
    ''' <summary>
    ''' A new ID is made for each form instance. Listed uses it as the key for the saved selection,
    ''' so the caller can read the rows back by this SessionID.
    ''' </summary>
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String
    Public Property TransID2 As String
    Public Property BranchID As String
    Public Property ObjectID As String
    Public Property CleanDate As Date

    Private Property List As MM_clsMaterialGet = New MM_clsMaterialGet
#End Region


#Region " Functions "
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim frmJSLayoutControl1 As New JS_GridLayout
        With frmJSLayoutControl1
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.[True]
            ' Rows are selected by checkbox, and the header checkbox selects all rows. Listed and
            ' BefSave work only from these selected rows.
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim FindBranch As New JS_Find
        Dim FindDate As New JS_Find

        With FindBranch
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With

        With FindDate
            .DataField = "OrderDate"
            .DataFunc = "<="
            .DataValue = Me.CleanDate
        End With

        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(FindBranch)
            .FindDefaultAdd(FindDate)
            ' This condition is always added to the user's filters. Single quotes in the IDs are
            ' doubled so each value stays inside its SQL string literal.
            .Except = "((M.iApp>=3) AND (M.iClosed=0)"
            .Except += " AND (M.TransID='" & Replace(Me.TransID1, "'", "''") & "')"
            .Except += " AND (M.ObjectID='" & Replace(Me.ObjectID, "'", "''") & "'))"
            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind()
    End Sub

    Private Function Listed() As Boolean
        Dim selList = New CZ_clsSelectedList

        With selList
            .SessionID = SessionID
            .MenuID = TransID1
            ' DataDel is called before any rows are added, so saving again in the same session
            ' starts from an empty selection.
            .DataDel()

            ' Each selected row handle is turned into its DataRow. For example, three ticked rows
            ' lead to three DataAdd calls, followed by a single DataSave.
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Dim row As DataRow = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = CStr(row("MRowID"))
                .DataAdd()
            Next
            Return .DataSave
        End With
    End Function

    Private Function BefSave() As Boolean
        JS_PrintBar1.Msg = ""

        If dgvList.GetSelectedRows.Count <= 0 Then
            JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
            Return False
        End If

        Return True
    End Function

#End Region

#Region " Forrm Control Events "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowFull()
        ' These settings must be made before FindBarLoad, because its Find call starts the first
        ' data load.
        List.IsDebt = True
        List.TransID1 = Me.TransID1
        List.TransID2 = Me.TransID2

        Call IniGrid()
        Call FindBarLoad()
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPivot
        If Not BefSave() Then Return
        ' The dialog result is set only when the save succeeds. If it fails, the form stays open.
        If Listed() Then Me.DialogResult = DialogResult.OK
    End Sub
#End Region

End Class
