' Shows customers and vendors in a grid and lets the user edit their receivable and payable
' limits, recalculating the remaining amount from each base balance. On load the grid is laid out,
' its payment combo is filled and the find bar is set up. Each search appends a customer-or-vendor
' condition, queries through List and binds the result to both the grid and the action bar. The
' action bar moves iStatus into edit, and the grid is writable and recalculates only above 1. Text
' comparison here makes Select Case matches on column names and tags case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.CL

Public Class DM_frmObjectLimit
    '#######################################################################
    '#Descriptions: Hạn mức công nợ
    '#######################################################################

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim mBlo As JS_BandLayout = New JS_BandLayout
        Dim mCombo As JS_ComboX
        Dim mCLCombo As CL_cmbPaymentList

        With mBlo
            .GridID = MenuAllow.MenuID
            .BandGrid = dgvList
            .Layout()
        End With

        mCombo = TryCast(dgvList.Columns("PaymentID").ColumnEdit, JS_ComboX)
        mCLCombo = New CL_cmbPaymentList
        With mCLCombo
            .ComboX = mCombo
            ' The payment combo offers only entries whose IsLocked is 0.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub


    Private Sub DataFind(ByVal where As String)
        ' An empty filter becomes a new WHERE clause; a non-empty one must already start with
        ' WHERE, because the customer-or-vendor condition is joined to it with AND.
        If where.Equals("") Then
            where = " WHERE ((IsCustomer = 1) OR (IsVendor = 1))"
        Else
            where &= " AND ((IsCustomer = 1) OR (IsVendor = 1))"
        End If
        List.ListFind(where)

        ' The grid and action bar share one binding source, so navigating either keeps the same
        ' current row.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A status of 0 before the grid loads keeps the cell recalculation handler inactive.
        iStatus = 0

        IniGrid()


        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad("CLO")
        End With

    End Sub


    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' A status of 1 with rows and 0 without are both at most 1, so the grid stays read-only
        ' until edit is clicked.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub dgvList_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        ' Recalculation runs only in edit status, such as the 3 set by ClickEdit.
        If iStatus <= 1 Then Return
        Dim mDtr As DataRow = dgvList.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "DebtLimitAR"
                ' A zero limit clears the remaining amount; otherwise it is the limit minus the
                ' base balance, so a limit of 500 with BaseBalAR 200 gives 300.
                If mDtr("DebtLimitAR") = 0 Then
                    mDtr("DebtLimitRM") = 0
                Else
                    mDtr("DebtLimitRM") = mDtr("DebtLimitAR") - mDtr("BaseBalAR")
                End If
            Case "DebtLimitAP"
                If mDtr("DebtLimitAP") = 0 Then
                    mDtr("DebtLimitPM") = 0
                Else
                    mDtr("DebtLimitPM") = mDtr("DebtLimitAP") - mDtr("BaseBalAP")
                End If
        End Select
    End Sub

    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                ' The import replaces the list contents, so both consumers are rebound to the new
                ' binding.
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select
    End Sub


    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        ' The find runs again first so the printout reflects the current filter.
        JS_FindBar1.Find()
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' The list is reloaded only after a successful save, so a failed save leaves the user's
        ' edits on screen.
        If Not List.ListSave() Then Return
        JS_FindBar1.Find()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' The reload discards unsaved edits, then the row that was current before editing is
        ' selected again.
        JS_FindBar1.Find()

        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_FindBar1.Enabled = CanClose
        With dgvList
            ' Editable only above status 1, and adding or deleting rows stays off, so only
            ' existing rows' values can change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = True
        End With
    End Sub

    Private _List As DM_clsObjectLimit = New DM_clsObjectLimit
    Private Property List() As DM_clsObjectLimit
        Get
            Return _List
        End Get
        Set(ByVal value As DM_clsObjectLimit)
            _List = value
        End Set
    End Property

End Class
