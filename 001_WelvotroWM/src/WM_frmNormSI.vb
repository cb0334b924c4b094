' Form for editing the item rows of one record, chosen by SIMRowID, which the caller sets with the
' other public properties before showing it. Load copies those properties into the header
' controls, sets up the grid, and then loads rows through the List object. Grid edits are
' recalculated by QtyCalc only while iStatus is above iShow. The "norm" tool recomputes every row.
' Saving validates first, then calls ItemSave, ItemChk and ListSave in that order, stopping at the
' first False, and reloads the rows only if all three succeed.
Imports Welvotro.Libs

Public Class WM_frmNormSI

    Public Property BranchID As String
    Public Property iData As Byte
    Public Property SIMRowID As String
    Public Property SIID As String
    Public Property SIDate As Date
    Public Property DebtID As String
    Public Property RefID As String
    Public Property DebtAcctID As String
    Public Property DebtObjID As String
    Public Property ObjectName As String

    ''' <summary>
    ''' Holds SIMRowID, SessionID and DebtID and the item table bound to the grid; every load, save
    ''' and delete goes through this single instance.
    ''' </summary>
    Private Property List As WM_clsNormSI = New WM_clsNormSI
    ''' <summary>
    ''' Shared by the cell-edit handler and the norm tool, so its IsCalculating flag guards both
    ''' against running a nested calculation.
    ''' </summary>
    Private Property QtyCalc As Welvotro.AP.AP_QtyCalc = New Welvotro.AP.AP_QtyCalc

#Region "Methods"

    Private Sub Grid()

        Me.dgcItem.Dock = DockStyle.Fill

        Dim JS_GridLayout As New JS_GridLayout()
        With JS_GridLayout
            ' The "I" suffix keys the saved item-grid layout apart from other layouts stored under
            ' the same menu.
            .GridID = Me.MenuAllow.MenuID & "I"
            .GridView = Me.dgvItem
            .GridLayout()
        End With

        With Me.dgvItem
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    Private Sub ItemLoad()
        Me.List.SIMRowID = Me.SIMRowID
        Me.List.ItemLoad()

        Me.dgcItem.DataSource = Me.List.ItemBind

        ' Rows present put the form in show mode; an empty result leaves iStatus at 0.
        Me.iStatus = IIf(Me.dgvItem.RowCount > 0, JS_Enum.iStatusEnum.iShow, 0)
        With Me.JS_ActionBar1
            .DataSource = Me.List.ItemBind
            .EditEnable = Me.MenuAllow.IsEdit
        End With
    End Sub

    Private Function IsCheckDetail() As Boolean

        ' Any validation error on the reference box blocks saving before the rows are looked at.
        If JS_Funs.JS_ErrorValidate(Me.txtRefID, "") Then
            Return False
        End If

        ' Sets the function's return value so that leaving the loop reports success unless the
        ' table check below returns False.
        IsCheckDetail = True

        Me.dgvItem.ErrorReset()
        Me.List.ItemData.AcceptChanges()

        For Each dr As DataRow In Me.List.ItemData.Rows
            With dr
                .ClearErrors()

                If .HasErrors Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            End With
        Next

        If Me.List.ItemData.HasErrors Then
            Return False
        End If
    End Function

#End Region

#Region "Events"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.txtSIID.Text = Me.SIID
        Me.cldSIDate.DateTime = Me.SIDate
        Me.txtObjectName.Text = Me.ObjectName

        Me.txtDebtID.Text = Me.DebtID

        Me.txtRefID.Text = Me.RefID
        Me.txtDebtAcctID.Text = Me.DebtAcctID

        ' Grid must be configured before ItemLoad binds data, so the restored layout applies to
        ' the loaded columns.
        Me.Grid()
        Me.ItemLoad()
    End Sub

    Private Sub txtRefID_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRefID.ButtonClick
        Dim JS_frmDebtBal As New AP.AP_frmDebtBal()

        With JS_frmDebtBal
            .MenuAllow = MenuAllow.Clone
            .TransID = MenuAllow.MenuID
            .BranchID = BranchID
            .iData = Me.iData
            .DebtObjID = Me.DebtObjID
            .DebtObjName = Me.ObjectName
            ' Passes "%" instead of the form's DebtAcctID, while the object, branch and date come
            ' from this form.
            .DebtAcctID = "%"
            .RefDate = Me.SIDate
            .Memo1 = ""
            .IsBal = False

            ' Header fields change only when the dialog is confirmed and a row is selected. RefID
            ' is what IsCheckDetail validates, and DebtID is what gets sent on save.
            If .ShowDialog Then
                Dim dr As DataRow = .SelectedRow()
                If Not dr Is Nothing Then
                    Me.txtDebtID.Text = dr("DebtID")
                    Me.txtRefID.Text = dr("RefID")
                    Me.txtDebtAcctID.Text = dr("DebtAcctID")
                End If
            End If
        End With
    End Sub

    Private Sub btnNorm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNorm.Click
        ' Keeps the tools popup open while rows are recalculated, then restores outer-click
        ' closing at the end.
        Me.flpTools.Options.CloseOnOuterClick = False

        Me.List.ItemCalc()
        For Each dr As DataRow In Me.List.ItemData.Rows
            With Me.QtyCalc
                .IsCalculating = True
                .QtyUM3 = ""
                ' Each row is recomputed as if QtyUM1 had just been edited, with QtyUM3 cleared
                ' first as in the cell handler.
                .CalcQty(dr, "QtyUM1")
                .CalcAmt(dr, "QtyUM1")
                .IsCalculating = False
            End With
        Next
        ' Rebinds the grid so it shows the values ItemCalc and QtyCalc wrote into the rows.
        Me.dgcItem.DataSource = Me.List.ItemBind

        Me.flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub dgvItem_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvItem.CellValueChanged
        ' In show mode or below, edits are not recalculated.
        If Me.iStatus <= JS_Enum.iStatusEnum.iShow Then Exit Sub

        Dim dr As DataRow = Me.dgvItem.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "Factor1", "QtyUM1", "QtyUM2"
                With Me.QtyCalc
                    ' Returns early while a calculation is running, so values written by CalcQty
                    ' or CalcAmt do not start another pass.
                    If .IsCalculating Then Exit Sub

                    .IsCalculating = True
                    .QtyUM3 = ""
                    .CalcQty(dr, e.Column.Name)
                    .CalcAmt(dr, e.Column.Name)
                    .IsCalculating = False
                End With
            ' Cost columns only change amounts, so quantities are left alone.
            Case "CostUM1", "CostUM2", "CostAmt"
                With Me.QtyCalc
                    If .IsCalculating Then Exit Sub

                    .IsCalculating = True
                    .QtyUM3 = ""
                    .CalcAmt(dr, e.Column.Name)
                    .IsCalculating = False
                End With
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        Me.iStatus = JS_Enum.iStatusEnum.iEdit
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged

        With Me.dgvItem
            ' Grid is read-only at iShow or below and editable once the action bar moves to iEdit.
            .OptionsBehavior.ReadOnly = IIf(Me.iStatus <= JS_Enum.iStatusEnum.iShow, True, False)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = Me.CanClose
            ' Every status change drops any active filter and sort, so rows appear in bound order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub

    Private Sub btnTool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTool.Click
        Me.flpTools.Options.CloseOnHidingOwner = False
        Me.flpTools.Options.CloseOnOuterClick = True
        If Me.flpTools.IsPopupOpen Then
            Me.flpTools.HidePopup()
        Else
            Me.flpTools.ShowPopup()
            ' Norm is offered only while editing, matching the recalculation guard in the cell
            ' handler.
            Me.btnNorm.Enabled = Me.iStatus > JS_Enum.iStatusEnum.iShow
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave

        If Not Me.IsCheckDetail() Then Exit Sub

        With Me.List
            ' Each save attempt gets a fresh session ID before the three save steps run.
            .SessionID = JS_Funs.JS_NewID()
            .DebtID = Me.txtDebtID.Text

            If Not .ItemSave() Then Exit Sub

            If Not .ItemChk() Then Exit Sub

            If Not .ListSave() Then Exit Sub

            Me.ItemLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards unsaved grid edits by reloading from List.
        Me.ItemLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' Rows are reloaded only after a successful delete.
        If Not Me.List.ListDel() Then Exit Sub
        Me.ItemLoad()
    End Sub

#End Region

End Class
