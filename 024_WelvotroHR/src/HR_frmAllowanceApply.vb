' Edits which entries an allowance applies to, for each apply kind. A master grid lists the apply
' kinds from List. Moving between its rows changes txtApplyID through a data binding, and that
' change reloads the detail grid for the kind. The Select button opens a picker that depends on
' the kind and appends each picked item through List.DetailAdd. Saving runs the detail delete, the
' detail save and the list save in that order, and stops at the first failure. Option Compare Text
' makes the Select Case on apply IDs ignore case.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Public Class HR_frmAllowanceApply
    Inherits JS_Form
    ''' <summary>
    ''' Holds both the master and the detail data and their bindings, and every handler below reads
    ''' or changes it.
    ''' </summary>
    Public Property List As HR_clsAllowanceApply = New HR_clsAllowanceApply
    Public Property BranchID As String
    Public Property AllowanceName As String
    ''' <summary>
    ''' Decides whether the detail grid's Amount column is visible.
    ''' </summary>
    Public Property IsAmount As Boolean
    ''' <summary>
    ''' Applies the stored layouts for each grid by GridID, then sets column visibility after
    ''' Layout() so these flags are the last settings applied.
    ''' </summary>
    Private Sub Grid()
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "HRAE1"
            .GridView = dgvList
            .Layout()
        End With
        dgvList.OptionsSelection.MultiSelect = True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        Dim Layout2 As New JS_GridLayout
        With Layout2
            .GridID = "HRAE2"
            .GridView = dgvDetail
            .Layout()
        End With
        ' The two date columns appear only when List.IsRange is true.
        dgvDetail.Columns("Date1").Visible = List.IsRange
        dgvDetail.Columns("Date2").Visible = List.IsRange
        dgvDetail.Columns("Amount").Visible = IsAmount
    End Sub
    Private Sub ListLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        ' Adding a second binding to the same Text property would throw, so the bindings are
        ' created only on the first load.
        If txtApplyID.DataBindings.Count > 0 Then Exit Sub
        ' Binds to the current master row, so moving the master grid changes this text and fires
        ' txtApplyID_TextChanged, which reloads the detail.
        txtApplyID.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyID", True))
        txtApplyName.DataBindings.Add(New Binding("Text", List.ListBind, "ApplyName", True))
    End Sub
    Private Sub DetailLoad()
        List.DetailLoad()
        dgcDetail.DataSource = List.DetailBind
        ' Points the action bar at the detail rows, so edit, delete and save act on the detail
        ' grid.
        JS_ActionBar1.DataSource = List.DetailBind
        ' Status 1 leaves the detail grid read-only through JS_ActionBar1_StatusChanged.
        iStatus = 1
    End Sub
    ''' <summary>
    ''' Fills the header boxes and lays out the grids before ListLoad, because binding the list
    ''' fires the first detail load.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtAllowanceID.Text = List.AllowanceID
        txtAllowanceName.Text = AllowanceName
        Grid()
        ListLoad()
    End Sub
    Private Sub txtApplyID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApplyID.TextChanged
        DetailLoad()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Each apply ID picks its own picker. For example "a07" still matches "A07" because
        ' comparison ignores case.
        Select Case txtApplyID.Text
            Case "A01", "A02"
                ' Lists employees of BranchID. Each chosen employee becomes a detail row with
                ' RefID set to EmpRowID and EntryID set to EmpID.
                Dim EmpList As New HR_frmEmpMulti
                With EmpList
                    .MenuAllow = MenuAllow.Clone
                    .MenuAllow.MenuID = "HRA"
                    .BranchID = BranchID
                    If .ShowDialog = DialogResult.OK Then
                        For i As Integer = 0 To .Listed.Count - 1
                            Dim dr As DataRow = List.DetailAdd()
                            dr("RefID") = .Listed(i).EmpRowID
                            dr("EntryID") = .Listed(i).EmpID
                            dr("EntryName") = .Listed(i).EmpName
                        Next
                    End If
                End With
            Case "A07" ' Lao động nữ
                Dim EmpList As New HR_frmEmpMulti
                With EmpList
                    .MenuAllow = MenuAllow.Clone
                    .MenuAllow.MenuID = "HRA"
                    .BranchID = BranchID
                    ' Same picker as A01/A02, but filtered by SexID.
                    .SexID = "NU"
                    If .ShowDialog = DialogResult.OK Then
                        For i As Integer = 0 To .Listed.Count - 1
                            Dim dr As DataRow = List.DetailAdd()
                            dr("RefID") = .Listed(i).EmpRowID
                            dr("EntryID") = .Listed(i).EmpID
                            dr("EntryName") = .Listed(i).EmpName
                        Next
                    End If
                End With
            Case "A08" ' Lao động nam
                Dim EmpList As New HR_frmEmpMulti
                With EmpList
                    .MenuAllow = MenuAllow.Clone
                    .MenuAllow.MenuID = "HRA"
                    .BranchID = BranchID
                    .SexID = "NAM"
                    If .ShowDialog = DialogResult.OK Then
                        For i As Integer = 0 To .Listed.Count - 1
                            Dim dr As DataRow = List.DetailAdd()
                            dr("RefID") = .Listed(i).EmpRowID
                            dr("EntryID") = .Listed(i).EmpID
                            dr("EntryName") = .Listed(i).EmpName
                        Next
                    End If
                End With
            Case "A03", "A04"
                ' A multi-select print list limited by Except to unlocked items. Each picked row
                ' stores PrintID as both RefID and EntryID.
                Dim ShiftList As New AP_frmPrintList
                With ShiftList
                    .Listed.IsMultiSelect = True
                    .Listed.ListID = "CLHJ"
                    .Listed.FilterID = "CLHJ"
                    .Listed.MenuID = "CLHJ"
                    .Listed.Except = "(IsLocked=0)"
                    If .ShowDialog = DialogResult.OK Then
                        For Each dr As DataRow In .Listed.DataSaved.Rows
                            Dim drd As DataRow = List.DetailAdd()
                            drd("RefID") = dr("PrintID")
                            drd("EntryID") = dr("PrintID")
                            drd("EntryName") = dr("PrintName")
                        Next
                    End If
                End With
            Case "A05", "A06"
                Dim ShiftList As New AP_frmPrintList
                With ShiftList
                    .Listed.IsMultiSelect = True
                    .Listed.ListID = "CLO"
                    .Listed.FilterID = "CLO"
                    .Listed.MenuID = "CLO"
                    ' Also requires IsDepartment=1, in addition to being unlocked.
                    .Listed.Except = "(IsLocked=0) AND (IsDepartment=1)"
                    If .ShowDialog = DialogResult.OK Then
                        For Each dr As DataRow In .Listed.DataSaved.Rows
                            Dim drd As DataRow = List.DetailAdd()
                            drd("RefID") = dr("PrintID")
                            drd("EntryID") = dr("PrintID")
                            drd("EntryName") = dr("PrintName")
                        Next
                    End If
                End With
            Case "A16", "A17"
                Dim AllowanceList As New AP_frmPrintList
                With AllowanceList
                    .Listed.IsMultiSelect = True
                    .Listed.ListID = "HRA"
                    .Listed.FilterID = "HRA"
                    .Listed.MenuID = "HRA"
                    .Listed.Except = "(IsLocked=0)"
                    If .ShowDialog = DialogResult.OK Then
                        For Each dr As DataRow In .Listed.DataSaved.Rows
                            Dim drd As DataRow = List.DetailAdd()
                            drd("RefID") = dr("PrintID")
                            drd("EntryID") = dr("PrintID")
                            drd("EntryName") = dr("PrintName")
                        Next
                    End If
                End With
            ' Kinds without a picker save the list and reload the detail. If ListSave fails,
            ' nothing is reloaded.
            Case Else
                With List
                    If Not .ListSave() Then Exit Sub
                    DetailLoad()
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Status 3 makes the detail grid editable through StatusChanged.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        ' Reloads only when the delete succeeds, so a failed delete leaves the grid as it is.
        If List.DetailDel Then DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DetailLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Any step that fails ends the save before DetailLoad, so unsaved edits stay on screen.
        With List
            If Not .DetailDel Then Exit Sub
            If Not .DetailSave Then Exit Sub
            If Not .ListSave Then Exit Sub
            DetailLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Disables the master grid while the form cannot close, so the apply kind cannot change in
        ' the middle of an edit. Such a change would reload the detail and drop the edits.
        dgcList.Enabled = CanClose
        With dgvDetail
            ' Read-only unless iStatus is above 1. For example, status 1 after a load gives
            ' read-only and status 3 after Edit gives editable.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            ' Clears any filter on every status change.
            .ActiveFilter.Clear()
        End With
    End Sub

End Class
