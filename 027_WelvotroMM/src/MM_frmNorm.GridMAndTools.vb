' Handles the norm form's header buttons, builds and checks the material grid, and runs the tools
' flyout that copies, approves and imports norm lines. Actions read shared state: some run only
' when iStatus is 1, others only when it is 2 or more, and tabList's selected page decides which
' buttons act. Material lines live in DetailM.DataList and are shown by dgvItemM. The tree actions
' work through List and its current tree position. Option Compare Text makes every "=" string
' comparison in this file case-insensitive, including those inside the LINQ query and the Select
' Case on the button tag.
Option Compare Text

Imports Welvotro.Libs

Imports Welvotro.AP.Func
Imports Welvotro.CL.Func

Partial Public Class MM_frmNorm
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Runs only when iStatus is 1. "Level" passes the item ID to List.NormLevel on the item page
    ''' and "" on any other page, and shows an alert only when it returns True. "Tree" and "Status"
    ''' toggle their flyouts, so a second click closes the open popup without reloading. "Tree"
    ''' reloads the tree only when the page is neither pageList nor pageItem. "Task" and "Status"
    ''' need a version in cmbVerID. "Task" passes txtMRowID, while "Status" passes txtTRowID to
    ''' EntryBar before DataLoad.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) _
        Handles JS_GroupControl1.CustomButtonClick

        If iStatus <> 1 Then Exit Sub

        Select Case e.Button.Properties.Tag
            Case "Level"
                If tabList.SelectedTabPage Is pageItem Then
                    If List.NormLevel(txtItemID.Text) = True Then
                        Call JS_Funs.JS_ShowAlert(Me, "Đã thực hiện xong.", "Thông báo . . .")
                    End If
                Else
                    If List.NormLevel("") = True Then
                        Call JS_Funs.JS_ShowAlert(Me, "Đã thực hiện xong.", "Thông báo . . .")
                    End If
                End If
            Case "Tree"
                If tabList.SelectedTabPage Is pageList Then Exit Sub
                If flpTree.IsPopupOpen Then
                    flpTree.HidePopup()
                    Exit Sub
                End If
                flpTree.ShowPopup()
                If tabList.SelectedTabPage Is pageItem Then Exit Sub
                Call TreeList()
            Case "Task"
                If tabList.SelectedTabPage Is pageList Then Exit Sub
                If cmbVerID.Text.Equals("") Then Exit Sub

                Dim tsk As AP.AP_clsTasks
                tsk = New AP.AP_clsTasks With {.MenuID = MenuAllow.MenuID, .MRowID = txtMRowID.Text, .EntryID = txtFItemID.Text}
                Call AP_ShowTaskPanel(tsk)
            Case "Status"
                If tabList.SelectedTabPage Is pageList Then Exit Sub
                If cmbVerID.Text.Equals("") Then Exit Sub
                If flpEntryBar.IsPopupOpen Then
                    flpEntryBar.HidePopup()
                    Exit Sub
                End If
                flpEntryBar.ShowPopup()
                With EntryBar
                    .MenuID = MenuAllow.MenuID
                    .BranchID = JS_BranchID
                    .MRowID = txtTRowID.Text
                    .DataLoad()
                End With
        End Select
    End Sub

    Private Sub btnPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPer.Click
        ' Switching the summary to Max makes SummaryValue the largest ScrapPer in the grid. For
        ' example, rows of 2.5, 4 and 3 put 4 into nudScrapPer1.
        dgvItemS.Columns("ScrapPer").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max
        nudScrapPer1.Value = CDec(dgvItemS.Columns("ScrapPer").SummaryItem.SummaryValue)
    End Sub

    ''' <summary>
    ''' Applies the saved layout under GridID MenuID &amp; "M" before changing options, so these
    ''' settings are set after the layout is applied. Then each lookup column's editor is filled
    ''' with its filtered list.
    ''' </summary>
    Private Sub GridM()
        Dim JS_ComboX1 As Libs.JS_ComboX
        Dim Cmb1 As CL.CL_cmbItemList

        Dim JS_ComboX2 As Libs.JS_ComboX
        Dim Cmb2 As CL.CL_cmbItemColor

        Dim JS_ComboX3 As Libs.JS_ComboX
        Dim Cmb3 As CL.CL_cmbItemSize

        Dim JS_ComboX4 As Libs.JS_ComboX
        Dim Cmb4 As CL.CL_cmbPMVer

        dgcItemM.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID & "M" : .GridView = dgvItemM : .GridLayout()
        End With

        With dgvItemM
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True

            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default

            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

            .OptionsView.ShowAutoFilterRow = True

            .Columns("UMID3").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            .Columns("UMID2").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
            .Columns("UMID1").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right

        End With

        ' TryCast gives Nothing when the column's editor is not a JS_ComboX, and that Nothing is
        ' what the combo loader receives.
        JS_ComboX1 = TryCast(dgvItemM.Columns("MItemID").ColumnEdit, JS_ComboX)
        Cmb1 = New CL.CL_cmbItemList With {.ComboX = JS_ComboX1, .Where = " WHERE (IsLocked=0) And (iItem IN (2,7,9))"}
        Cmb1.DataLoad()

        JS_ComboX2 = TryCast(dgvItemM.Columns("MColorID").ColumnEdit, JS_ComboX)
        Cmb2 = New CL.CL_cmbItemColor With {.ComboX = JS_ComboX2, .Where = " WHERE (IsLocked=0)"}
        Cmb2.DataLoad()

        JS_ComboX3 = TryCast(dgvItemM.Columns("MSizeID").ColumnEdit, JS_ComboX)
        Cmb3 = New CL.CL_cmbItemSize With {.ComboX = JS_ComboX3, .Where = " WHERE (IsLocked=0)"}
        Cmb3.DataLoad()

        JS_ComboX4 = TryCast(dgvItemM.Columns("MVerID").ColumnEdit, JS_ComboX)
        Cmb4 = New CL.CL_cmbPMVer With {.ComboX = JS_ComboX4, .Where = " WHERE (IsLocked=0)"}
        Cmb4.DataLoad()
    End Sub

    Private Function IsCheckDetailM() As Boolean
        IsCheckDetailM = True
        ' AcceptChanges runs before the checks. It commits pending edits, so every row becomes
        ' Unchanged and rows marked deleted are dropped.
        DetailM.DataList.AcceptChanges()
        dgvItemM.ErrorReset()

        For Each ro As DataRow In DetailM.DataList.Rows
            ro.ClearErrors()
            ' Only a line whose MItemID equals "" is skipped; every other line is checked for
            ' colour and size.
            If ro("MItemID").Equals("") Then Continue For
            If CBool(ro("IsColor")) = True Then
                If JS_IsNull(ro("MColorID"), "").Equals("") = True Then
                    ' The column is made visible so the error marker on the cell can be seen. For
                    ' example, a line with IsColor True and no MColorID gets this error and shows
                    ' the MColorID column.
                    ro.SetColumnError("MColorID", "Ô (Cell) này bắt buộc nhập.") : dgvItemM.Columns("MColorID").Visible = True
                End If
            End If
            If CBool(ro("IsSize")) = True Then
                If JS_IsNull(ro("MSizeID"), "").Equals("") = True Then
                    ro.SetColumnError("MSizeID", "Ô (Cell) này bắt buộc nhập.") : dgvItemM.Columns("MSizeID").Visible = True
                End If
            End If
            If ro.HasErrors Then ro.RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next

        ' The result is False when any row kept an error and True otherwise, so True means the
        ' lines passed.
        If DetailM.DataList.HasErrors Then IsCheckDetailM = False
    End Function

    Private Function IsCheckOneSelf() As Boolean
        ' Under Option Compare Text the match ignores case, so ItemID "ab01" and MItemID "AB01"
        ' count as the same product. Lines with an empty MItemID never match.
        Dim vList = (From Ro In DetailM.DataList Select ItemID = Ro("ItemID").ToString, MItemID = Ro("MItemID").ToString Where ItemID = MItemID AndAlso MItemID <> "")

        If vList.Count > 0 Then
            ' True here means a line names the product as its own material, the opposite sense
            ' from IsCheckDetailM. The message is handed to JS_ActionBar1.
            With JS_Common.JS_Msg : .Msg1 = "Sản phẩm không thể là Nguyên liệu của chính nó được." : .Msg2 = "The Product and Material can not the same" : End With
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return True
        Else
            Return False
        End If
    End Function

#Region "Tools"

    ''' <summary>
    ''' The material page's "Tool" header button shows or hides the tools flyout.
    ''' </summary>
    Private Sub tabDetail_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' String.Equals is ordinal, so unlike "=" this tag check keeps case. It returns False when
        ' Tag is Nothing.
        If Not "Tool".Equals(CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag) Then Exit Sub
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Approves every version in the product's tree, then reloads the tree.
    ''' </summary>
    Private Sub btnAP_Click(sender As Object, e As EventArgs) Handles btnAP.Click
        If iStatus <> 1 Then Exit Sub
        ' Tree rows with an empty MRowID are skipped. Moving TreeBind to each row makes it the row
        ' TreeApp works on.
        For i = 0 To List.TreeList.Rows.Count - 1
            If CStr(List.TreeList.Rows(i)("MRowID")) = "" Then Continue For
            List.TreeBind.Position = i
            ' The first failed approval stops the loop, so later versions are not approved and the
            ' tree is neither reloaded nor followed by an alert.
            If Not List.TreeApp() Then Exit Sub
        Next
        TreeList()
        JS_Funs.JS_ShowAlert(Me, "Đã thực hiện xong.", "Thông báo . . .")
    End Sub

    ''' <summary>
    ''' Takes the lines of another norm of the product's item group into the version being entered, as new lines.
    ''' </summary>
    Private Sub btnCopy1_Click(sender As Object, e As EventArgs) Handles btnCopy1.Click
        ' Runs only when iStatus is 2 or more. The dialog is limited to the item group of the
        ' tree's current row.
        If iStatus < 2 Then Exit Sub
        With New MM_frmNormCopy1Norm With {.MenuAllow = MenuAllow, .ItemGrpID = CStr(List.TreePosition()("ItemGrpID"))}
            If .ShowDialog(Me) <> DialogResult.OK OrElse .MNMRowID = "" Then Exit Sub
            DetailLoad(.MNMRowID)
        End With
        ' After DetailLoad brings in the chosen norm, its lines still carry that norm's RowIDs.
        ' Blanking RowID in the material, S and J lists cuts that link. btnRowCopy refuses a line
        ' with an empty RowID.
        For Each t In {DetailM.DataList, DetailS.DataList, DetailJ.DataList}
            For Each r As DataRow In t.Rows
                r("RowID") = ""
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies the version on screen to the products picked in the dialog.
    ''' </summary>
    Private Sub btnCopy2_Click(sender As Object, e As EventArgs) Handles btnCopy2.Click
        ' Needs iStatus 1 and a version shown in txtTRowID. The dialog receives the tree's current
        ' row.
        If iStatus <> 1 OrElse txtTRowID.Text = "" Then Exit Sub
        With New MM_frmNormCopy2Norm With {.MenuAllow = MenuAllow, .Row = List.TreePosition()}
            If .ShowDialog(Me) = DialogResult.OK Then JS_Funs.JS_ShowAlert(Me, "Đã thực hiện xong.", "Thông báo . . .")
        End With
    End Sub

    ''' <summary>
    ''' Copies the version on screen (or every version of its colour) to the colours picked in the dialog.
    ''' </summary>
    Private Sub btnColorCopy_Click(sender As Object, e As EventArgs) Handles btnColorCopy.Click
        If iStatus <> 1 OrElse txtTRowID.Text = "" Then Exit Sub
        ' Reloading the tree after OK lets the versions created for the picked colours appear.
        With New MM_frmNormCopy2Color With {.MenuAllow = MenuAllow, .MRowID = txtTRowID.Text, .ItemID = txtFItemID.Text,
                                            .ColorID = cmbFColorID.Text, .SizeID = cmbFSizeID.Text}
            If .ShowDialog(Me) = DialogResult.OK Then TreeList()
        End With
    End Sub

    ''' <summary>
    ''' Copies the version on screen (or every version of its size) to the sizes picked in the dialog.
    ''' </summary>
    Private Sub btnSizeCopy_Click(sender As Object, e As EventArgs) Handles btnSizeCopy.Click
        If iStatus <> 1 OrElse txtTRowID.Text = "" Then Exit Sub
        ' Reloading the tree after OK lets the versions created for the picked sizes appear.
        With New MM_frmNormCopy2Size With {.MenuAllow = MenuAllow, .MRowID = txtTRowID.Text, .ItemID = txtFItemID.Text,
                                           .ColorID = cmbFColorID.Text, .SizeID = cmbFSizeID.Text}
            If .ShowDialog(Me) = DialogResult.OK Then TreeList()
        End With
    End Sub

    ''' <summary>
    ''' Copies the focused saved material line to the versions picked in the dialog.
    ''' </summary>
    Private Sub btnRowCopy_Click(sender As Object, e As EventArgs) Handles btnRowCopy.Click
        If iStatus <> 1 Then Exit Sub
        ' GetFocusedDataRow gives Nothing when no data row has focus. A line with an empty RowID,
        ' as btnCopy1 leaves taken lines, is also refused.
        Dim row As DataRow = dgvItemM.GetFocusedDataRow()
        If row Is Nothing OrElse CStr(row("RowID")) = "" Then Exit Sub
        With New MM_frmNormCopy1Row With {.MenuAllow = MenuAllow, .Row = row, .FItemID = txtFItemID.Text}
            If .ShowDialog(Me) = DialogResult.OK Then JS_Funs.JS_ShowAlert(Me, "Đã thực hiện xong.", "Thông báo . . .")
        End With
    End Sub

    ''' <summary>
    ''' Adds a material line for each item picked from the item list.
    ''' </summary>
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        If iStatus < 2 Then Exit Sub
        ' Opens the "CLI" list limited to rows with IsLocked=0. The dialog's result is read back
        ' from this same object after it closes.
        Dim listed As New AP.CZ_clsPrintListed With {.MenuID = MenuAllow.MenuID, .ListID = "CLI", .FilterID = "CLI", .Except = "(IsLocked=0)"}
        With New AP.AP_frmPrintListed With {.Listed = listed}
            If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End With
        ' Picks combine rows ticked through IsSelected with the list's SelectedRows. Distinct on
        ' PrintID adds each item once, so ticking A and B and selecting B and C adds three lines.
        Dim picked = listed.DataList.Rows.Cast(Of DataRow).Where(Function(r) CBool(r("IsSelected"))).Concat(listed.SelectedRows)
        For Each id In picked.Select(Function(r) CStr(r("PrintID"))).Distinct()
            DetailM.DataNewRow()
            ' The value is written through the grid at handle Count - 1, the table index of the
            ' row DataNewRow just appended.
            dgvItemM.SetRowCellValue(DetailM.DataList.Rows.Count - 1, "MItemID", id)
        Next
    End Sub

    ''' <summary>
    ''' Takes the material lines of an Excel sheet (template MND.xlsx) in place of the version's lines.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If iStatus < 2 Then Exit Sub
        ' The template name is built from MenuID plus "D.xlsx". Nothing is loaded unless the
        ' dialog returns OK.
        With New AP_ImportExcel With {.Excel = MenuAllow.MenuID & "D.xlsx"}
            If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End With
        DetailM.Excel_Load()
        ' Rebinding makes dgcItemM show DetailM.DataList as it stands after Excel_Load.
        dgcItemM.DataSource = DetailM.DataList
    End Sub
#End Region

End Class
