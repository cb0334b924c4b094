' Lists the items of one transaction so the user can tick rows and print item cards for them. On
' load it lays out the grid, fills the report combo and fetches rows through a stored procedure
' keyed by TransID and MRowID, so both must be set before the form loads. Printing first validates
' the inputs. It then stores the ticked rows under a fresh session ID and runs a print procedure
' for that session. Finally it opens the report with the entered texts.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.XtraEditors
Imports Welvotro.FR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

Public Class AP_frmItemCard
    Public Property TransID As String
    Public Property MRowID As String
    Private Property ReportID As String
    Private Property SessionID As String
    Private Property ItemData As New DataTable

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniForm()
        DataLoad()
        cldWorkDate.DateTime = Today

    End Sub

    Private Sub IniForm()
        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "IBC"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            .OptionsBehavior.ReadOnly = True
            .OptionsCustomization.AllowSort = False
        End With

        ' TransID must be non-empty here, because Substring(0, 1) throws on an empty string; for
        ' example, "PO" gives ReportID "IBC.P".
        ReportID = "IBC." & TransID.Substring(0, 1)
        With New CL.FR_cmbReportList
            .Combo = cmbReportID
            .ReportID = ReportID
            .DataLoad()
        End With
        cmbReportID.Text = ""
    End Sub


    Private Sub DataLoad()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spItemCard_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            ItemData = .ReturnDataTable
            dgcItem.DataSource = ItemData
        End With
    End Sub

    Private Sub DataSave()
        ' With no ticked rows nothing is written, but ClickPrint still goes on to call RunSP with
        ' the new session ID.
        If dgvItem.GetSelectedRows.Count <= 0 Then Exit Sub
        With New CZ_clsSelectedList
            .SessionID = SessionID
            .MenuID = TransID
            ' DataDel runs once before any rows are added, and DataSave runs once after the loop.
            .DataDel()

            For i As Integer = 0 To dgvItem.GetSelectedRows.Count - 1
                ' Selected row handles are mapped to data rows, so the result set must contain
                ' RowID and ItemID columns.
                Dim row As DataRow = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i))

                .MRowID = row.Item("RowID")
                .EntryID = row.Item("ItemID")
                .DataAdd()
            Next
            .DataSave()
        End With
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_prtItemCard"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@iPrint", nudiPrint.Value)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The Boolean result gates ClickPrint: False stops before the dialog result is set and
            ' the report is shown.
            Return .ExecNonTrans
        End With

    End Function

    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' A report choice is validated only when the combo has entries.
        If cmbReportID.ItemCount > 0 AndAlso JS_ErrorValidate(cmbReportID) Then Exit Sub
        If SetupAD.CZID.Equals("HNF") Then
            If {"PO", "PI"}.Contains(TransID) Then

                If JS_ErrorValidate(txtQCer) Then
                    XtraTabControl1.SelectedTabPage = page2
                    Exit Sub
                End If
            Else
                ' Or evaluates every validator rather than stopping at the first failure.
                If JS_ErrorValidate(txtQCer) Or JS_ErrorValidate(txtPacker) Or JS_ErrorValidate(txtShiftor) Or JS_ErrorValidate(txtTechner) Or JS_ErrorValidate(cmbShift) Then
                    XtraTabControl1.SelectedTabPage = page2
                    Exit Sub

                End If

            End If
        End If

        ' A new ID per print ties the rows saved by DataSave to the RunSP call that follows.
        SessionID = JS_NewID()
        Call DataSave()
        If Not RunSP() Then Exit Sub
        DialogResult = DialogResult.OK
        Dim ParaFR As New JS_ParaFR
        With ParaFR
            .MenuID = TransID
            .MRowID = MRowID
            .ReportID = ReportID
            .OptionText = txtPacker.Text
            .ReportRowID = cmbReportID.GetColumnValue("MRowID")
            .Date1 = cldWorkDate.DateTime
            ' Fields are joined with "|" in a fixed order, and an empty field still keeps its
            ' slot, e.g. "A||C".
            .CustomText = txtPacker.Text & "|" & txtQCer.Text & "|" & txtShiftor.Text & "|" & txtTechner.Text & "|" & cmbShift.Text & "|" & cldWorkDate.DateTime.ToShortDateString & "|" & txtMachine.Text & "|" & txtLot.Text
            .CanPrt = True
        End With

        Call FR_MenuFR.ReportShow(ParaFR)

    End Sub
End Class
