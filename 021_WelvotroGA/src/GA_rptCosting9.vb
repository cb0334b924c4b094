' Runs a costing report from a form with five filter pickers and a period list. On load, each
' picker is set up with list and filter IDs and the form's one SessionID. Any of three print-bar
' buttons calls Print, which saves every picker, packs their selections into a JS_ParaFR and calls
' RunSP. RunSP fills DataList through the GA_rptCosting9 stored procedure. Print then shows the
' result in the form's pivot grid, a separate pivot window or a report.
Imports Welvotro.Libs

Public Class GA_rptCosting9
    Private Property DataList As New DataTable
    Private Property SessionID As String = JS_NewID()

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_AcctListed
            .Listed.SessionID = SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Only the account picker gets an Except expression; the others take their lists
            ' without one.
            .Listed.Except = "(IsParent=0)"
        End With

        With AP_ProjListed
            .Listed.SessionID = SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLR"
            .Listed.FilterID = "CLR"
        End With

        With AP_JobListed
            .Listed.SessionID = SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLJ"
            .Listed.FilterID = "CLJ"
        End With
        With AP_CostListed1
            .Listed.SessionID = SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLC"
            .Listed.FilterID = "CLC"
        End With

        ' Loads the period list here so that Print can read Date1 and Date2 from it later.
        AP_PeriodList1.DataLoad()

        ' Applies a saved pivot layout, keyed by the menu ID, to the form's grid before any data
        ' is bound.
        Dim _PivotLayout As New AP.AP_PivotLayout
        With _PivotLayout
            .PivotID = MenuAllow.MenuID
            .PivotGrid = PivotGridControl1
            .PivotLayout()
        End With
    End Sub

    Private Sub JS_PrintBar1_ClickGrid(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickGrid
        Call Print(2)
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Call Print(3)

    End Sub

    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Call Print(1)
    End Sub

    ''' <summary>
    ''' _iReturn picks the output: 2 binds DataList to the grid in this form, 3 opens a pivot
    ''' window, and any other value, including 1, opens the report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' Pickers are saved in this order; the first one whose DataSave is False stops the print,
        ' and the ones after it are not saved.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed.DataSave Then Exit Sub
        If Not AP_ProjListed.DataSave Then Exit Sub
        If Not AP_JobListed.DataSave Then Exit Sub
        If Not AP_CostListed1.DataSave Then Exit Sub

        Dim _FR As New JS_ParaFR
        With _FR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .SessionID = SessionID
            .Date1 = AP_PeriodList1.Date1
            .Date2 = AP_PeriodList1.Date2
            .AccountID = AP_AcctListed.Text
            .ProjID = AP_ProjListed.Text
            .JobID = AP_JobListed.Text
            .CostID = AP_CostListed1.Text
            .IsBranch = AP_Branch1.IsBranch
            ' True only for mode 2, so the pivot-window and report runs send False to the
            ' procedure.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            .iData = AP_iData1.Value
            ' Joins the selection texts in picker order; no separator is added here.
            .OptionText = AP_Branch1.TextSelected + AP_AcctListed.TextSelected + AP_ProjListed.TextSelected + AP_JobListed.TextSelected + AP_CostListed1.TextSelected
        End With
        ' When the run fails, Print exits without opening any view; RunSP shows any exception.
        If Not RunSP(_FR) Then Exit Sub
        Select Case _iReturn
            Case 2
                PivotGridControl1.DataSource = DataList
            Case 3
                Dim FR_Pivot As New FR.FR_clsPivot
                With FR_Pivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    .PivotFile = Me.Name
                    .Date1 = _FR.Date1
                    .Date2 = _FR.Date2
                    ' The table name is "z", then JS_OutputName, then "_GA_tmpCosting2"; RunSP
                    ' passes that same JS_OutputName as @OutputName.
                    .PivotStr = "SELECT * FROM [z" + JS_OutputName + "_GA_tmpCosting2]"
                End With
                FR.MenuFR.PivotShow(FR_Pivot)
            Case Else
                FR.MenuFR.ReportShow(_FR)
        End Select
    End Sub

    ''' <summary>
    ''' Returns False when any exception is thrown or no table comes back. The exception message is
    ''' shown to the user.
    ''' </summary>
    Private Function RunSP(ByVal _FR As JS_ParaFR) As Boolean
        ' Starts False so that an exception caught below leaves the result False.
        Dim _return As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "GA_rptCosting9"
                ' Clears any parameters left on JS_SVR by an earlier command before this call's
                ' parameters are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", _FR.SessionID)
                .SqlParaAdd("@Date1", _FR.Date1)
                .SqlParaAdd("@Date2", _FR.Date2)
                .SqlParaAdd("@AccountID", _FR.AccountID)
                .SqlParaAdd("@ProjID", _FR.ProjID)
                .SqlParaAdd("@JobID", _FR.JobID)
                .SqlParaAdd("@CostID", _FR.CostID)
                .SqlParaAdd("@iData", _FR.iData)
                .SqlParaAdd("@IsBranch", _FR.IsBranch)
                .SqlParaAdd("@IsReturn", _FR.IsReturn)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' Replaces DataList on every run; mode 2 in Print binds the grid to this table.
                DataList = .ReturnDataTable
            End With

            ' An empty table still counts as success; only a Nothing result returns False.
            If DataList IsNot Nothing Then
                _return = True
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        Return _return
    End Function

End Class
