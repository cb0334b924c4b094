' Lists the rows returned by the stored procedure AD_spDBA_Open in a grid and opens the matching
' form when a row is double-clicked. On load, outside design mode, the saved grid layout is
' applied before the data is fetched. DataLoad is public so the list can be reloaded from outside.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports Welvotro.AP
Imports Welvotro.Libs

Public Class AD_ucOpening
    Inherits XtraUserControl

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub IniGrid()

        dgcList.Dock = DockStyle.Fill
        Dim gr As New JS_GridLayout
        With gr
            ' The layout is looked up by the grid ID "DBA4".
            .GridID = "DBA4"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.IsRowHeader = False
        dgvList.OptionsView.ShowIndicator = False
    End Sub

    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDBA_Open"
            ' Clears parameters left on the shared JS_SVR object, since this procedure is called
            ' without any.
            .SqlParaClear()
            Dim dt = .ReturnDataTable
            dgcList.DataSource = dt
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If JS_DesignMode Then Return
        IniGrid()
        DataLoad()
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' More than one click counts as a double-click. Non-negative row handles exclude
        ' DevExpress group and special rows.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                JS_WaitFormShow()
                Dim m = New JS_MenuAllow
                With m
                    ' The TransID and TransName1 columns supply the form ID and its title.
                    .MenuID = dgvList.GetRowCellValue(e.RowHandle, "TransID")
                    .MenuName = dgvList.GetRowCellValue(e.RowHandle, "TransName1")
                    ' ParaFR passes a preset condition (iClosed with "=") and iReport 0 to the
                    ' form that MenuMdi opens.
                    .ParaFR.EntryID = "iClosed"
                    .ParaFR.OptionText = "="
                    .ParaFR.iReport = 0
                End With
                MenuMdi(m)
                JS_WaitFormClose()
            End If
        End If
    End Sub
End Class
