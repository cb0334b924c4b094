' Loads rows for a chosen branch, period, transaction type and data flag from a stored procedure,
' and shows them in a grid that users cannot edit. It then gives each row a newly generated
' document number and writes the rows back. Control runs through the action bar: Add validates the
' four combos and loads. Edit reloads and fills DocumentID2 for every grid row. Save sends all
' rows to the save procedure and reloads on success. DataList and DataBind are shared by loading,
' numbering and saving.
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.Libs
Imports DevExpress.Data.Filtering
Imports Welvotro.SVR
Imports Welvotro.FR
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Public Class GA_frmReRank
    Inherits JS_Form

    ''' <summary>
    ''' Holds the rows from the last load, and DataSave reads this table. Values written into grid
    ''' cells reach it through DataBind.
    ''' </summary>
    Private Property DataList As New DataTable
    Private Property DataBind As New BindingSource

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        Dim _Grid As New JS_GridLayout
        With _Grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
        '-----
        With dgvList
            With .OptionsBehavior
                ' Users cannot edit cells here; row values change only through the Edit handler.
                .ReadOnly = True
                .AllowAddRows = DevExpress.Utils.DefaultBoolean.False
                .AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False

                .EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
                .EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            End With
            With .OptionsSelection
                .MultiSelect = True
                .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            End With

            ' Sorting is off, so grid row order stays as the procedure returned it, and the
            ' numbering loop in the Edit handler follows that order.
            .OptionsCustomization.AllowSort = False
        End With
    End Sub

    Private Sub ComboLoad()
        '--------------------------
        With New CL.AD_cmbBranchList()
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '--------------------------
        With New CL.AD_cmbPeriodList
            .Combo = cmbPeriodID
            ' iRange is 0 when JS_IsWelvotro is true and 1 otherwise.
            .iRange = IIf(JS_IsWelvotro, 0, 1)
            .iPeriodic = 1
            .DataLoad()
        End With
        '--------------------------
        With New CL.AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        '--------------------------
        With New CL.AD_cmbTransList
            .Combo = cmbTransID
            .Where = " WHERE (IsJournal=1)"
            .DataLoad()
        End With

    End Sub

    Private Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spReRank_Load"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", cmbBranchID.Text)
            .SqlParaAdd("@PeriodID", cmbPeriodID.Text)
            .SqlParaAdd("@TransID", cmbTransID.Text)
            .SqlParaAdd("@iData", JS_Funs.JS_IsNull(cmbiData.Text, 1))

            DataList = .ReturnDataTable()
            DataBind.DataSource = DataList
        End With

        '--------------------------
        dgcList.DataSource = DataBind
        JS_ActionBar1.DataSource = DataBind

        ' Edit is enabled only when rows were loaded, and Save stays off until Edit has numbered
        ' them.
        If DataBind.Count > 0 Then
            With JS_ActionBar1
                .AddEnable = True
                .EditEnable = True
                .SaveEnable = False
                .CloseEnable = True
            End With
        Else
            With JS_ActionBar1
                .AddEnable = True
                .EditEnable = False
                .SaveEnable = False
                .CloseEnable = True
            End With
        End If
    End Sub
    Function DataSave() As Boolean

        ' Every row that is not deleted and is still Unchanged is marked Added, so TableSave sends
        ' it even if its DocumentID2 was not touched. Rows already Added or Modified keep their
        ' state.
        For i As Integer = 0 To DataList.Rows.Count - 1
            If DataList.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If DataList.Rows(i).RowState = DataRowState.Unchanged Then
                DataList.Rows(i).SetAdded()
            End If
            DataList.Rows(i).EndEdit()
        Next
        '--------------------------
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spReRank_Save"
            .SqlParaClear()
            ' MRowID and DocumentID1 come from the loaded columns, and EntryID2 takes the
            ' DocumentID2 value assigned by Edit. All three are VarChar(20).
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@EntryID1", SqlDbType.VarChar, 20, "DocumentID1")
            .SqlParaAdd("@EntryID2", SqlDbType.VarChar, 20, "DocumentID2")
            ' The handler for Save reloads only when this returns True.
            Return .TableSave(DataList)
        End With

    End Function

    Private Function BefLoad() As Boolean
        Dim bError As Boolean
        JS_ErrorPro.Clear()

        ' Or does not short-circuit, so all four combos are validated and each failing one is
        ' marked, not just the first.
        bError = JS_ErrorValidate(cmbiData)
        bError = bError Or JS_ErrorValidate(cmbBranchID)
        bError = bError Or JS_ErrorValidate(cmbPeriodID)
        bError = bError Or JS_ErrorValidate(cmbTransID)

        If bError Then Return False
        Return True
    End Function
    '=====================================================================================

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        iStatus = 1

        Grid()
        ComboLoad()

        ' Defaults are set after ComboLoad has filled the lists: the current period and branch,
        ' with iData set to 1.
        cmbPeriodID.Text = JS_PeriodID
        cmbBranchID.Text = JS_BranchID
        cmbiData.Text = 1

        With JS_ActionBar1
            ' Add follows the menu permission, while Edit and Save stay off until a load has run.
            .AddEnable = MenuAllow.IsAdd
            .EditEnable = False
            .SaveEnable = False
            .CloseEnable = True
        End With
    End Sub

    Private Sub cmbTransID_TextChanged(sender As Object, e As EventArgs) Handles cmbTransID.TextChanged
        txtTransName.Text = cmbTransID.GetColumnValue("TransName")
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If BefLoad() = False Then Exit Sub
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If BefLoad() = False Then Exit Sub
        ' Reloading first discards numbers from an earlier Edit, so numbering always starts from
        ' the stored rows.
        DataLoad()

        Dim DivID As New AD_clsTransAuto

        With DivID
            .TransID = cmbTransID.Text
            ' The entry date is the Date1 column of the selected period.
            .EntryDate = cmbPeriodID.GetColumnValue("Date1")
            .iData = cmbiData.Text
            .BranchID = cmbBranchID.Text

            .ObjectID = ""
            .BankAcnoID = ""

            .GetNextID()
        End With

        '-------------
        For i As Integer = 0 To dgvList.RowCount - 1
            ' Each row passes its index plus one, so three rows call GetNextID with 1, 2 and 3,
            ' and the NextID read after each call is written to that row's DocumentID2.
            DivID.GetNextID(i + 1)
            dgvList.SetRowCellValue(i, "DocumentID2", DivID.NextID)
        Next
        '-------------
        With JS_ActionBar1
            .AddEnable = True
            .EditEnable = True
            ' Save is enabled here, after the rows have been numbered.
            .SaveEnable = True
            .CloseEnable = True
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' After a successful save, DataLoad shows the stored rows and resets the buttons.
        If DataSave() Then DataLoad()
    End Sub
End Class
