' Lets the user check transactions belonging to one object in a filtered list, then check item
' rows of those transactions, and closes with OK once the item choice is stored. On load the grids
' are laid out, and the find bar gets a fixed condition built from ObjectID and iData; its
' FindClick fills the first grid through DataFind. The grid button saves the checked list rows
' under SessionID and TransID1, shows the second page and loads items for that SessionID. The
' pivot button saves the checked item rows under the same SessionID. ObjectID and iData are read
' during Load, so callers set them before showing the form.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs

Public Class OM_frmInvoiceGOF
    Public Property SessionID As String = JS_NewID()
    Public Property ObjectID As String
    Public Property OFDate As Date
    ''' <summary>
    ''' iData picks which rows qualify: 0 keeps iData at most 1, 2 keeps iData at least 1, and any
    ''' other value keeps exactly 1. FindBarLoad and DataFind apply the same rule.
    ''' </summary>
    Public Property iData As Byte = 1

    ''' <summary>
    ''' TransID1 keys the list grid layout, the find bar setup and the stored selected-list rows.
    ''' </summary>
    Private Property TransID1 As String = "OF"
    Private Property List As New OM_clsInvoiceGet

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = TransID1
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

        dgcItem.Dock = DockStyle.Fill
        With New JS_GridLayout
            .GridID = "OF2OV"
            .GridView = dgvItem
            .Layout()
        End With
        With dgvItem
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

    End Sub

    Private Sub FindBarLoad()
        Dim oFind As New JS_Find
        With oFind
            .DataField = "BranchID"
            .DataFunc = "Like"
            .DataValue = JS_BranchID
        End With
        With JS_FindBar1
            .IsLockNoneFind = False
            .FindDefaultAdd(oFind)
            .Except = " (G.iApp>=3) AND (P.IsNoneCost=0) AND (P.IsNoneVat=1) AND (P.iHadOV<=1)"
            .Except += " AND (G.TransID IN ('OF','OT'))"
            ' Doubling single quotes stops an ObjectID that contains an apostrophe from ending the
            ' SQL string literal, e.g. A'B becomes A''B.
            .Except += " AND (G.ObjectID='" & Replace(ObjectID, "'", "''") & "')"

            If iData = 0 Then
                .Except += " AND (G.iData<=1)"
            ElseIf iData = 2 Then
                .Except += " AND (G.iData>=1)"
            Else
                .Except += " AND (G.iData=1)"
            End If

            .FindLoad(TransID1)
            .Find()
        End With
    End Sub

    Private Sub DataFind(where As String)
        With List
            .iData = iData
            .ListLoad(where)
            dgcList.DataSource = .ListBind
        End With

        ' This grid filter hides receipts dated after OFDate and rows whose iData falls outside
        ' the range this form's value takes, without removing them from the data source.
        Dim cr1 As DevExpress.Data.Filtering.CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("[DocumentDate] <= ?", OFDate)
        Dim cr2 As DevExpress.Data.Filtering.CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse(If(iData = 0, "[iData] <= 1", If(iData = 2, "[iData] >= 1", "[iData] = 1")))
        dgvList.ActiveFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.And(cr1, cr2)
    End Sub

    Private Sub TabPage(iTab As Byte)
        Select Case iTab
            Case 1
                page1.PageVisible = True
                page2.PageVisible = False

                JS_PrintBar1.PrintEnable = False
                JS_PrintBar1.GridEnable = True
                JS_PrintBar1.PivotEnable = False

            Case 2
                page1.PageVisible = False
                page2.PageVisible = True

                JS_PrintBar1.PrintEnable = True
                JS_PrintBar1.GridEnable = False
                JS_PrintBar1.PivotEnable = True

        End Select
    End Sub

    Private Function Listed() As Boolean
        With New AP.CZ_clsSelectedList
            .SessionID = SessionID
            .MenuID = TransID1
            ' Deleting the rows for this SessionID and menu first means each grid click replaces
            ' the earlier selection instead of adding to it.
            .DataDel()

            Dim dr1 As DataRow
            ' Count - 1 is -1 when nothing is checked, so the loop runs zero times and only the
            ' deletion is saved. The grid-button path calls BefSave(1) first to avoid that.
            Dim cnt1 As Integer = dgvList.GetSelectedRows.Count - 1

            For i1 As Integer = 0 To cnt1
                dr1 = dgvList.GetDataRow(dgvList.GetSelectedRows(i1))
                .MRowID = dr1!MRowID
                .DataAdd()
            Next

            Return .DataSave()
        End With
    End Function

    Private Function ItemSaved() As Boolean
        With New AP.CZ_clsItemList
            .SessionID = SessionID
            ' Items use the same clear-then-add pattern, keyed only by SessionID.
            .DataDel()

            Dim dr1, dr2 As DataRow
            Dim cnt1 As Integer = dgvItem.GetSelectedRows.Count - 1

            For i1 As Integer = 0 To cnt1
                dr1 = dgvItem.GetDataRow(dgvItem.GetSelectedRows(i1))
                dr2 = .DataAdd()
                With dr2
                    !dRowID = dr1!RowID
                End With
                ' EntryID is overwritten on each pass, so after the loop it holds the DocumentID
                ' of the last selected item row.
                MenuAllow.EntryID = dr1!DocumentID
            Next

            Return .DataSave()
        End With
    End Function

    Private Function BefSave(iTab As Byte) As Boolean
        ' Clearing Msg first stops a message from an earlier failed check from lingering after a
        ' check passes.
        JS_PrintBar1.Msg = ""

        If iTab = 1 Then
            If dgvList.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        Else
            If dgvItem.GetSelectedRows.Count <= 0 Then
                JS_PrintBar1.Msg = "Anh/Chị phải chọn ít nhất 1 dòng."
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub ItemLoad()
        With List
            .iData = iData
            .SessionID = SessionID
            .Item_Get()
            dgcItem.DataSource = .ItemData
        End With
    End Sub

    Private Sub Selected()
        ' Validation runs before ItemSaved so that an empty selection never clears the stored item
        ' list.
        If BefSave(2) = False Then Exit Sub
        If ItemSaved() = False Then Exit Sub

        ' On a modal form, setting DialogResult closes it, and the caller sees OK only when the
        ' item rows were saved.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ShowFull()
        Grid()
        FindBarLoad()
        TabPage(1)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_PrintBar1_ClickAft(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickAft
        ' Because of Option Compare Text, these button names match regardless of case. sender is
        ' late-bound, so Name is resolved at run time.
        Select Case sender.Name
            Case "btnPrint"
                TabPage(1)
            Case "btnGrid"
                If BefSave(1) = False Then Exit Sub
                ' If saving fails, the form stays on page 1 and ItemLoad does not run. Items are
                ' therefore loaded only after the selection is stored under SessionID.
                If Listed() = False Then Exit Sub
                TabPage(2)
                ItemLoad()
        End Select
    End Sub

    Private Sub JS_PrintBar1_ClickPivot(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPivot
        Selected()
    End Sub

End Class
