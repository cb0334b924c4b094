' Lets the user pick one or several employees from a searchable list and returns them in Listed
' when the dialog closes with OK. The find bar supplies a where clause that DataFind loads through
' List, then narrows on screen by the BranchID, DepartID and SexID properties. IsOne is read when
' the form loads, so it must be set before then; it switches dgvList between single-row and
' checkbox selection. Selected copies ticked rows into Listed without repeating an EmpRowID, and
' it is called by the save button, by a double-click in single mode, and by the find bar's select
' button.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class HR_frmEmpMulti
    Inherits JS_Form


    ''' <summary>
    ''' Applies the HRE grid layout, then picks the selection mode from IsOne; in single mode the
    ''' header checkbox is hidden and only one row can be selected.
    ''' </summary>
    Private Sub GridL()
        With New JS_GridLayout
            .GridID = "HRE"
            .GridView = dgvList
            .Layout()
        End With

        If IsOne Then
            dgvList.OptionsSelection.MultiSelect = False
            dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
            dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.False
        Else
            dgvList.OptionsSelection.MultiSelect = True
            dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        End If
        dgvList.ClearGrouping()
    End Sub
    Private Sub GridS()
        ' dgvSelected is read-only and shows what Listed holds; its columns are generated from the
        ' bound objects' properties.
        With dgvSelected
            .OptionsNavigation.EnterMoveNextColumn = True
            .OptionsNavigation.UseTabKey = True
            .OptionsBehavior.AutoPopulateColumns = True
            .OptionsView.ColumnAutoWidth = True
            .OptionsBehavior.Editable = False
            .OptionsView.ShowFooter = False
            .OptionsView.ShowGroupPanel = False
            .OptionsView.ShowAutoFilterRow = True
            .HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
            .OptionsSelection.CheckBoxSelectorColumnWidth = 40
        End With
    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData
        ' The filter works on rows already loaded and joins each non-empty criterion with AND, so
        ' BranchID "B1" and SexID "M" give ([BranchID3]='B1') AND ([SexID]='M'); with all three
        ' empty the string stays empty and no filter applies.
        Dim DtFilter As String = ""
        If Not BranchID.Equals("") Then
            DtFilter = "([BranchID3]='" & BranchID & "')"
        End If
        If Not DepartID.Equals("") Then
            If DtFilter.Equals("") Then
                DtFilter = "([DepartID3]='" & DepartID & "')"
            Else
                DtFilter += " AND ([DepartID3]='" & DepartID & "')"
            End If
        End If
        If Not SexID.Equals("") Then
            If DtFilter.Equals("") Then
                DtFilter = "([SexID]='" & SexID & "')"
            Else
                DtFilter += " AND ([SexID]='" & SexID & "')"
            End If
        End If
        dgvList.ActiveFilterString = DtFilter
    End Sub
    Private Sub FindBarLoad()
        List.MenuID = MenuAllow.MenuID
        With JS_FindBar1
            Dim FindObj As New JS_Find
            ' Every search starts with the default condition IsLocked = 0.
            With FindObj
                .DataField = "IsLocked"
                .DataFunc = "="
                .DataValue = 0
            End With
            .FindDefaultAdd(FindObj)
            .FindLoad("HRE")
            ' The search runs at once only when the setup calls for full loading.
            If AP_Shared.SetupCL.IsFullLoad Then
                .Find()
            End If
        End With
    End Sub
#Region "Property"
    Public Property IsOne As Boolean = False
    Public Property BranchID As String = ""
    Public Property DepartID As String = ""
    Public Property SexID As String = ""
    Public Property List As New HR_clsEmpList
    Public Property Listed As New List(Of HR_EmpList)
#End Region
#Region "Form Events"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridL()
        GridS()
        With JS_ActionBar1
            .EditEnable = True
            .SaveEnable = True
            .CloseEnable = True
        End With
        FindBarLoad()
    End Sub
#End Region
#Region " Custom Events"
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' In single mode the select button is hidden, because a pick is made by double-click or
        ' save instead.
        JS_FindBar1.SelectedVisible = Not IsOne
    End Sub
    Private Sub JS_FindBar1_FindClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub JS_ActionBar1_ClickClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickClose
        ' Cancel leaves Listed as it is, so rows already added with the select button stay in it.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Passes when the loaded list has rows and either some rows are ticked now or earlier picks
    ''' already sit in Listed.
    ''' </summary>
    Private Function BefSave() As Boolean

        If List.ListData Is Nothing OrElse Not List.ListData.Rows.Count > 0 Then
            JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
            JS_Common.JS_Msg.Msg2 = "Please select detail"
            JS_ActionBar1.Msg = JS_Common.JS_Msg
            Return False
        End If
        If dgvList.GetSelectedRows.Count <= 0 Then
            If Not Listed.Count > 0 Then
                JS_Common.JS_Msg.Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                JS_Common.JS_Msg.Msg2 = "Please select detail"
                JS_ActionBar1.Msg = JS_Common.JS_Msg
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub Selected()
        For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            Dim NewRow As New HR_EmpList With {
                .EmpRowID = dgvList.GetRowCellValue(dgvList.GetSelectedRows(i), "EmpRowID"),
                .EmpID = dgvList.GetRowCellValue(dgvList.GetSelectedRows(i), "EmpID"),
                .EmpName = dgvList.GetRowCellValue(dgvList.GetSelectedRows(i), "EmpName"),
                .SalaryID = dgvList.GetRowCellValue(dgvList.GetSelectedRows(i), "SalaryID")
            }

            ' Matches on EmpRowID, so selecting the same employee twice adds it only once.
            Dim ListR = From row1 As HR_EmpList In Listed.Where(Function(row) row.EmpRowID.Equals(NewRow.EmpRowID)) _
                        Select row1
            If ListR.Count <= 0 Then
                Listed.Add(NewRow)
            End If
        Next
        For i As Integer = 0 To dgvSelected.GetSelectedRows.Count - 1
            dgvSelected.DeleteSelectedRows()
        Next
        ' Both selections are cleared so the next pick starts from nothing ticked.
        dgvList.ClearSelection()
        dgvSelected.ClearSelection()
    End Sub
    Private Sub JS_FindBar1_SelectedClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_FindBar1.SelectedClick
        Selected()
        ' Setting Nothing first makes the grid rebind, because a List(Of T) raises no change
        ' notice when items are added.
        dgcSelected.DataSource = Nothing
        dgcSelected.DataSource = Listed
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = True
        If Not BefSave() Then Exit Sub
        ' Rows still ticked at save time are added to Listed before the dialog returns OK.
        Selected()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A double-click in single mode takes the selected row and closes at once; in multi mode a
        ' double-click does nothing here.
        If e.Clicks <= 1 Then Exit Sub
        If Not IsOne Then Exit Sub
        Selected()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region
End Class
