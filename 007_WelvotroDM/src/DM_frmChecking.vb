' Lets the user pick a date period and a check type, runs the DM_spChecking stored procedure and
' shows the returned rows in a grid. Pairs of columns whose values differ are colour-highlighted,
' and double-clicking a row opens that row's document. Load sets up the period control and grid
' layout first. Each OK click then refills the shared DataList, which is routed through the reused
' DataBind source. Bind attaches the hidden MRowID textbox only once.
Option Compare Text

Imports System.Data
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class DM_frmChecking

    Private Property DataList As DataTable = New DataTable
    Public Property DataBind As BindingSource = New BindingSource
    Private Property IsBinded As Boolean = False

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When JS_IsWelvotro is true, iRange is 0 and both dates are editable; otherwise iRange is
        ' 1 and both dates are locked.
        AP_PeriodDate1.iRange = IIf(Libs.JS_Common.JS_IsWelvotro, 0, 1)
        AP_PeriodDate1.Date1Enable = Libs.JS_Common.JS_IsWelvotro
        AP_PeriodDate1.Date2Enable = Libs.JS_Common.JS_IsWelvotro
        AP_PeriodDate1.DataLoad()

        Call GridView()

        ' Zero width hides the textbox but keeps it on the form, so its binding still follows the
        ' current row's MRowID.
        Me.txtMRowID.Width = 0
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' Only double-clicks (Clicks ≥ 2) on data rows go on; negative handles such as group rows
        ' are ignored.
        If e.Clicks < 2 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim _Menu As New Libs.JS_MenuAllow
        With _Menu
            .MenuID = dgvList.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgvList.GetRowCellValue(e.RowHandle, "DocumentID")
        End With

        'Menu 2 dạng MDI.
        Welvotro.AP.AP_Menu.MenuMdi(_Menu)
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim _Check As String() = New String() {"DebtAcctID", "AccountID", "DebtObjID", "ObjectID", "OrglID", "OrglID2", "iData", "iData2"}
        ' Only the eight paired columns get custom colouring, and both cells of a mismatched pair
        ' are painted.
        If Not _Check.Contains(e.Column.Name) Then Exit Sub

        With dgvList.GetDataRow(e.RowHandle)
            Select Case e.Column.Name
                Case "DebtAcctID", "AccountID"
                    ' Object Equals compares the boxed values, so a value against DBNull counts as
                    ' a mismatch, while two DBNulls count as equal.
                    If Not .Item("DebtAcctID").Equals(.Item("AccountID")) Then e.Appearance.BackColor = Color.Tomato
                Case "DebtObjID", "ObjectID"
                    If Not .Item("DebtObjID").Equals(.Item("ObjectID")) Then e.Appearance.BackColor = Color.Teal
                Case "OrglID", "OrglID2"
                    If Not .Item("OrglID").Equals(.Item("OrglID2")) Then e.Appearance.BackColor = Color.Purple
                Case "iData", "iData2"
                    ' AndAlso binds tighter than OrElse, so the cell is shaded only for the pairs
                    ' (0, 2) or (2, 0). For example, iData 2 with iData2 0 is shaded, but 2 with 2
                    ' is not.
                    If .Item("iData") = 0 AndAlso .Item("iData2") = 2 _
                    OrElse .Item("iData") = 2 AndAlso .Item("iData2") = 0 Then e.Appearance.BackColor = Color.WhiteSmoke

            End Select
        End With
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim _FR As New Libs.JS_ParaFR
        With _FR
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .CanPrt = MenuAllow.IsPrt
            .iReport = optCheck.EditValue
        End With

        ' If the procedure fails or returns Nothing, the grid keeps its previous data.
        If RunSP(_FR) = True Then
            Call Bind()

            dgcList.DataSource = DataBind
            dgvList.ExpandAllGroups()

            If DataBind.Count <= 0 Then JS_Funs.JS_ShowAlert(Me, "Không tìm thấy chứng từ lỗi.", "Thông báo . . .")
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#Region "GRID"

    Private Sub GridView()
        With dgcList
            .Dock = DockStyle.Fill
        End With

        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
    End Sub

#End Region

#Region "AP_SetUp"

    Private Sub Bind()
        ' Adding a second binding for the same Text property would throw, and the binding stays
        ' valid across runs because DataBind itself is reused.
        If IsBinded Then Exit Sub

        Me.txtMRowID.DataBindings.Add(New Binding("Text", DataBind, "MRowID", True))

        IsBinded = True
    End Sub

    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        Dim _Return As Boolean = False

        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "DM_spChecking"

                'Parameters
                .SqlParaClear()
                .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@iCheck", _FR.iReport)
                DataList = .ReturnDataTable

                DataBind.DataSource = DataList
            End With

            ' An exception shows its message and leaves the result False.
            If DataList IsNot Nothing Then _Return = True
        Catch ex As Exception
            JS_Funs.JS_ShowAlert(Me, ex.Message, "Thông báo . . .")
        End Try

        Return _Return
    End Function

#End Region

End Class
