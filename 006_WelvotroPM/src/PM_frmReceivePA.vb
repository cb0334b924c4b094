' Dialog for choosing documents of transaction type PI: the find bar fills the checkbox grid, and
' the user ticks rows and enters an amount, a VAT code and an allocation option. Saving checks
' those inputs, then writes each ticked row's MRowID and DocumentID to a selected list under
' SessionID and menu PI. The entered values stay in the public Amount, VatID and iAllo properties.
' SessionID must be set before any save.
Imports System.ComponentModel
Imports Welvotro.Libs
Public Class PM_frmReceivePA
    Private Property List As New PM_clsReceive
    Public Property SessionID As String
    Public Property Amount As String
    Public Property VatID As String
    Public Property iAllo As String
    Private Sub GridList()
        Dim G As New Libs.JS_GridLayout
        With G
            .GridID = "PI"
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    Private Sub GridItem()
        Dim G As New Libs.JS_GridLayout
        With G
            .GridID = "PII"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem

            .OptionsBehavior.Editable = False
            .OptionsBehavior.ReadOnly = True
        End With
    End Sub
    Private Sub FindBarLoad()

        ' Fixed filter for the find bar: only PI rows with iApp of at least 3. Find runs right
        ' after FindLoad, so the grid is filled when the form opens.
        Me.JS_FindBar1.Except = " (G.iApp>=3) AND (G.TransID='PI')"
        JS_FindBar1.FindLoad("PI")
        JS_FindBar1.Find()
    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        Me.dgcList.DataSource = List.ListBind
        Me.JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Function BefGet() As Boolean

        ' A True result marks a failed field. Or, unlike OrElse, evaluates both calls, so both
        ' controls are checked even when the first fails.
        Dim iReturn As Boolean = JS_Funs.JS_ErrorValidate(nudAmt, "")
        iReturn = iReturn Or JS_Funs.JS_ErrorValidate(cmbVatID, "")
        If iReturn Then Return False
        ' With no ticked rows, a message is shown and nothing is saved.
        If Me.dgvList.GetSelectedRows.Count <= 0 Then
            JS_Funs.JS_MsgBox("Anh/Chị chưa Tick chọn Phiếu mua hàng nào cả.", MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' No return type is declared, so this returns Object: False when validation fails, otherwise
    ''' whatever DataSave returns.
    ''' </summary>
    Private Function SelectedSave()
        If Not BefGet() Then Return False
        ' These properties are assigned before saving, so they keep the entered values even if
        ' DataSave fails.
        Amount = nudAmt.Value
        VatID = cmbVatID.Text
        iAllo = optAllo.EditValue
        Dim _List As New AP.CZ_clsSelectedList
        With _List
            .SessionID = Me.SessionID
            .MenuID = "PI"
            ' DataDel is called once, after SessionID and MenuID are set and before any row is
            ' added.
            .DataDel()
            ' One list object is reused: its MRowID and EntryID are overwritten for each selected
            ' handle, and DataAdd is called once per row.
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
                Dim row = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
                .MRowID = row("MRowID")
                .EntryID = row("DocumentID")
                .DataAdd()
            Next
            ' After the loop, EntryID holds the last selected row's DocumentID; with rows A then B
            ' ticked, MenuAllow gets B.
            MenuAllow.EntryID = .EntryID
            Return .DataSave()
        End With
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Load

        JS_ActionBar1.Info.Trans.DataGet("PI")
        List.Trans = JS_ActionBar1.Info.Trans

        Me.CanClose = True
        GridList()
        GridItem()
        FindBarLoad()

        Dim _cmb As New CL.CL_cmbVatList
        ' Only VAT codes whose IsOutput is False are offered.
        Dim VatRows = From row In Libs.JS_Common.JS_dtVat Where row.Field(Of Boolean)("IsOutput") = False Select row
        With _cmb
            .Combo = Me.cmbVatID
            .DataSet(Welvotro.Libs.JS_Data.JS_Linq2Table(VatRows, Libs.JS_Common.JS_dtVat))
        End With
        With JS_ActionBar1
            .AddEnable = True
            .EditEnable = True
            .CloseEnable = True
            .IsAllow = False
        End With
        Me.nudAmt.FormatString = JS_Funs.JS_FormatStr("O")
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles JS_FindBar1.FindClick
        Call DataFind(JS_FindBar1.Where)

    End Sub

    Private Sub JS_FindBar1_SelectedClick(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        If SelectedSave() Then Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd

        ' Add saves but leaves the dialog open, while Edit and the find bar's Selected set
        ' DialogResult to OK on success.
        If SelectedSave() Then
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        If SelectedSave() Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmbVatID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVatID.TextChanged
        ' The VAT percent follows the VatPer column of the chosen code.
        nudVatPer.Value = cmbVatID.GetColumnValue("VatPer")
    End Sub
End Class
