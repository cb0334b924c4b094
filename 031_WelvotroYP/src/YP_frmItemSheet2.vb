''' <summary>
''' Maintains a list of documents, each a header with department, shift, work date and memos, plus a
''' grid of detail rows, and moves between browse, add and edit through the iStatus value. Me_Load
''' builds both grids and the lookup editors, loads the find bar and binds the header controls to
''' List.ListBind. The list grid and the action bar share that source, so moving the record position
''' changes txtMRowID, whose TextChanged handler reloads the detail rows. Action bar handlers set
''' iStatus (0 no records, 1 browsing, 2 adding, 3 editing) and call List to add, copy, edit,
''' delete, save or undo. BefSave and IsCheckDetail validate the header and the rows before the
''' details and then the header are saved, and ClickBef blocks changes dated on or before
''' Setup.LockedDate.
''' </summary>
Public Class YP_frmItemSheet2
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Holds the header list, the detail table and the save, print and load calls that every
    ''' handler goes through; TransID on it picks the caption suffix in IniForm.
    ''' </summary>
    Private Property List As New YP_clsItemSheet
    ''' <summary>
    ''' Supplies LockedDate after IniForm calls DataGet; ClickBef compares the work date against it.
    ''' </summary>
    Private Property Setup As New YP_clsSetup
#Region " Private Load "
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "YPO"
            .GridView = dgvList
            .Layout()
        End With
        ' Custom selection provides the checked rows that ClickPrint reads through
        ' dgvList.CheckSelection.
        dgvList.IsCustomSelection = True

        With New CL.CL_slkDepartList
            .IsAllow = True    'Có cho phép chọn dữ liệu hay không
            .Search = slkDepartID
            ' The department editor gets a copy of the shared table, so changes in the editor do
            ' not reach the common table.
            .DataSet(Libs.JS_Common.JS_dtDepart.Copy)
        End With
        slkDepartID.Properties.AllowMouseWheel = False
    End Sub
    Private Sub FindBarLoad()
        ' Default criterion: CreatorID matched against the login ID, loaded before the saved "YPO"
        ' settings and applied by Find.
        Dim findDefault As New Libs.JS_Find
        With findDefault
            .DataField = "CreatorID"
            .DataFunc = "Like"
            .DataValue = Libs.JS_Common.JS_LoginID
        End With
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(findDefault)
            .FindLoad("YPO")
            .Find()
        End With
        ' The find panel collapses to its edge once the first search has run.
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

    End Sub
    Private Sub IniForm()
        Setup.DataGet()
        ' TransID is the first three characters of the menu ID, set in Me_Load before this call; a
        ' code outside these cases leaves the caption as it is.
        Select Case List.TransID
            Case "YPY"
                grbList.Text &= ": SỢI"
            Case "YPW"
                grbList.Text &= ": DỆT"
            Case "YPC"
                grbList.Text &= ": TRÁNG"
            Case "YPF"
                grbList.Text &= ": IN FLEXO"
            Case "YPM"
                grbList.Text &= ": IN MÀNG"
            Case "YPS"
                grbList.Text &= ": Hàng cắt và Lộn"
            Case "YPE"
                grbList.Text &= ": HOÀN TẤT"
            Case "YPR"
                grbList.Text &= ": TẠO HẠT"
        End Select
    End Sub
    Private Sub DataBind()
        ' All header fields bind to List.ListBind, the same source as the list grid and the action
        ' bar, so a change of position there updates every field here.
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        slkDepartID.DataBindings.Add(New Binding("Text", List.ListBind, "DepartID", True))
        optShift.DataBindings.Add(New Binding("EditValue", List.ListBind, "ShiftSub", True))
        cldWorkDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "WorkDate", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))

    End Sub
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        ' Both grid and action bar are given the same binding source so their positions stay in
        ' step.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' bStep 1 checks only the header department and shift and is used before detail entry (grid
    ''' click, Excel import); bStep 0 also checks the detail rows and Memo1 before a save.
    ''' </summary>
    Private Function BefSave(ByVal bStep As Byte) As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        ' The header is written back to the list and the status passed on before validation, so
        ' List has the current values even when a check fails.
        List.ListWrite()
        List.iSave = iStatus
        If Libs.JS_Funs.JS_ErrorValidate(slkDepartID, "") Then Return False
        ' The shift must be one of exactly four codes; an empty or unknown value sets an error on
        ' the shift control and stops the save.
        If New String() {"1N1", "1N2", "2D1", "2D2"}.Contains(CStr(optShift.EditValue)) = False Then
            Libs.JS_Common.JS_ErrorPro.SetError(optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If

        ' Step 1 stops here, so the detail rows and Memo1 are not required before rows are
        ' entered.
        If bStep = 1 Then Return True
        If IsCheckDetail() = False Then Return False
        If Libs.JS_Funs.JS_ErrorValidate(txtMemo1, "") Then Return False

        Return True
    End Function
#Region " Grid Detail "
    Private Sub DetailLoad(ByVal isTemp As Boolean)
        ' Skips loading until the form has been shown, since Me_Load and the early binding events
        ' fire before that.
        If IsShowed = False Then Return

        List.DetailLoad(isTemp)
        dgcDetail.DataSource = List.DetailData
    End Sub
    Private Sub GridDetail()
        With New Libs.JS_BandLayout
            .GridID = "YPLD"
            .BandGrid = dgbDetail
            .Layout()
        End With
        With dgbDetail
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
        ' Each lookup column's editor is cast to JS_SearchX and filled by its loader; the Where
        ' text keeps locked rows out of the list.
        Dim slkModel = TryCast(dgbDetail.Columns("ModelID").ColumnEdit, Libs.JS_SearchX)
        With New CL.EM_slkModel
            .SearchX = slkModel
            .Where = " WHERE (M.IsLocked=0)"
            .DataLoad()
        End With
        Dim slkProdLine = TryCast(dgbDetail.Columns("ProdLineID").ColumnEdit, Libs.JS_SearchX)
        With New CL.EM_slkProdLine
            .SearchX = slkProdLine
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim slkMachine = TryCast(dgbDetail.Columns("MachineID").ColumnEdit, Libs.JS_SearchX)
        With New CL.EM_slkMachine
            .SearchX = slkMachine
            ' Machines must be unlocked and also have IsCap set.
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With

        Dim slkSeries = TryCast(dgbDetail.Columns("SeriesID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkItemSeries
            .SearchX = slkSeries
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With


        With New CL.CL_slkItemList
            Dim slkItem = TryCast(dgbDetail.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)
            ' Only items whose iItem is 0, 7, 8 or 9 are offered; the Byte field widens to Integer
            ' for the Contains test.
            Dim itemRows = From row In Libs.JS_Common.JS_dtItem Where New Integer() {0, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem")) Select row
            .SearchX = slkItem
            .DataSet(Libs.JS_Data.JS_Linq2Table(itemRows, Libs.JS_Common.JS_dtItem))
        End With



        Dim slkPMStep = TryCast(dgbDetail.Columns("StepID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkPMStep
            .SearchX = slkPMStep
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim slkConv = TryCast(dgbDetail.Columns("SalaUMID").ColumnEdit, Libs.JS_ComboX)
        With New CL.CL_cmbItemUM
            .ComboX = slkConv
            .DataSet(Libs.JS_Common.JS_dtUnit.Copy)
        End With

        ' Twenty employee columns get the same setup: the shared employee table, unlocked rows
        ' only, and the mouse wheel off so scrolling the grid does not change a selection.
        Dim slkEmp01 = TryCast(dgbDetail.Columns("Emp01ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp01
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp01.AllowMouseWheel = False

        Dim slkEmp02 = TryCast(dgbDetail.Columns("Emp02ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp02
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp02.AllowMouseWheel = False

        Dim slkEmp03 = TryCast(dgbDetail.Columns("Emp03ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp03
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp03.AllowMouseWheel = False

        Dim slkEmp04 = TryCast(dgbDetail.Columns("Emp04ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp04
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp04.AllowMouseWheel = False

        Dim slkEmp05 = TryCast(dgbDetail.Columns("Emp05ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp05
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp05.AllowMouseWheel = False

        Dim slkEmp06 = TryCast(dgbDetail.Columns("Emp06ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp06
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp06.AllowMouseWheel = False

        Dim slkEmp07 = TryCast(dgbDetail.Columns("Emp07ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp07
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp07.AllowMouseWheel = False

        Dim slkEmp08 = TryCast(dgbDetail.Columns("Emp08ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp08
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp08.AllowMouseWheel = False

        Dim slkEmp09 = TryCast(dgbDetail.Columns("Emp09ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp09
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp09.AllowMouseWheel = False

        Dim slkEmp10 = TryCast(dgbDetail.Columns("Emp10ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp10
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp10.AllowMouseWheel = False

        Dim slkEmp11 = TryCast(dgbDetail.Columns("Emp11ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp11
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp11.AllowMouseWheel = False

        Dim slkEmp12 = TryCast(dgbDetail.Columns("Emp12ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp12
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp12.AllowMouseWheel = False


        Dim slkEmp13 = TryCast(dgbDetail.Columns("Emp13ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp13
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp13.AllowMouseWheel = False

        Dim slkEmp14 = TryCast(dgbDetail.Columns("Emp14ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp14
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp14.AllowMouseWheel = False

        Dim slkEmp15 = TryCast(dgbDetail.Columns("Emp15ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp15
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp15.AllowMouseWheel = False

        Dim slkEmp16 = TryCast(dgbDetail.Columns("Emp16ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp16
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp16.AllowMouseWheel = False

        Dim slkEmp17 = TryCast(dgbDetail.Columns("Emp17ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp17
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp17.AllowMouseWheel = False

        Dim slkEmp18 = TryCast(dgbDetail.Columns("Emp18ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp18
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp18.AllowMouseWheel = False

        Dim slkEmp19 = TryCast(dgbDetail.Columns("Emp19ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp19
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp19.AllowMouseWheel = False

        Dim slkEmp20 = TryCast(dgbDetail.Columns("Emp20ID").ColumnEdit, Libs.JS_SearchX)
        With New CL.HR_slkEmp2List
            .SearchX = slkEmp20
            .Where = " WHERE (IsLocked=0)"
            .DataSet(Libs.JS_Common.JS_dtEmp2)
        End With
        slkEmp20.AllowMouseWheel = False
    End Sub
    Private Function IsCheckDetail() As Boolean
        Dim IsPro As Boolean = True
        ' Errors from a previous check are cleared so that only problems found in this run are
        ' shown.
        dgbDetail.ErrorReset()

        ' Accepting changes first commits any pending edits, so the loop sees the values currently
        ' on screen.
        List.DetailData.AcceptChanges()
        ' An empty detail grid stops the save with a message and switches to the first detail tab.
        If dgbDetail.RowCount <= 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết mặt hàng."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            tabDetail.SelectedTabPage = page1

            Return False
        End If

        For Each row As DataRow In List.DetailData.Rows
            row.ClearErrors() 'Clear Lỗi trên tất cả cột

            ' A row with no first employee and a SalaQty of 0 counts as blank and is skipped; for
            ' example a trailing new row left untouched raises no error.
            If row("Emp01ID").Equals("") AndAlso row("SalaQty") = 0 Then Continue For
            If row("Emp01ID").Equals("") Then
                row.SetColumnError("Emp01ID", "Ô (cell) này bắt buộc nhập")
                ' The required column is made visible so the user can see the cell that carries
                ' the error.
                dgbDetail.Columns("Emp01ID").Visible = True
            End If
            If row("SalaUMID").Equals("") Then
                row.SetColumnError("SalaUMID", "Ô (cell) này bắt buộc nhập")
                dgbDetail.Columns("SalaUMID").Visible = True

            End If
            ' A row error marks the row as a whole, so it can be found when the failing column is
            ' scrolled out of view.
            If row.HasErrors Then row.RowError = "Dòng này có Ô (Cell) bị báo lỗi"

        Next

        ' Any column or row error set in the loop makes the table report HasErrors, which blocks
        ' the save.
        If List.DetailData.HasErrors Then
            IsPro = False

        End If

        Return IsPro
    End Function
    ''' <summary>
    ''' Adds a detail row only while adding or editing, and only when the focused row is the last
    ''' one and its first employee is filled.
    ''' </summary>
    Private Sub DetailNew()
        If iStatus <= 1 Then Return
        If List.DetailData Is Nothing Then Return
        List.DetailData.AcceptChanges()
        If dgbDetail.RowCount > 0 Then
            ' For example with 3 rows and focus on handle 1, 1 < 2 so no row is added; focus on
            ' handle 2 passes this test.
            If dgbDetail.FocusedRowHandle < dgbDetail.RowCount - 1 Then Exit Sub
            If dgbDetail.GetRowCellValue(dgbDetail.FocusedRowHandle, "Emp01ID").Equals("") Then Return

        End If

        List.DetailNew()
    End Sub
    ''' <summary>
    ''' A click on the detail grid checks the header first, so no rows are added before a department
    ''' and shift are chosen.
    ''' </summary>
    Private Sub dgbDetail_Click(sender As Object, e As EventArgs) Handles dgbDetail.Click
        If iStatus <= 1 Then Return
        If BefSave(1) = False Then Return
        DetailNew()
    End Sub
    Private Sub dgcItem_SetAddRow() Handles dgcDetail.SetAddRow
        DetailNew()
    End Sub
    Private Sub dgbDetail_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgbDetail.CellValueChanged
        If iStatus <= 1 Then Return
        ' The handler works on the underlying DataRow, so the fields it fills are written straight
        ' into List.DetailData.
        Dim row = dgbDetail.GetDataRow(e.RowHandle)
        If row Is Nothing Then Exit Sub

        ' Only lookup columns continue; edits to any other column leave the row as it is.
        Select Case e.Column.Name
            Case "Emp01ID", "Emp02ID", "Emp03ID",
                 "Emp04ID", "Emp05ID", "Emp06ID", "Emp07ID", "Emp08ID", "Emp09ID", "Emp10ID",
                 "Emp11ID", "Emp12ID", "Emp13ID", "Emp14ID", "Emp15ID", "Emp16ID", "Emp17ID", "Emp18ID", "Emp19ID", "Emp20ID",
                 "ModelID", "ProdLineID", "MachineID", "SeriesID", "ItemID", "StepID"
            Case Else
                Exit Sub
        End Select

        Dim slk = TryCast(dgbDetail.Columns(e.Column.Name).ColumnEdit, Libs.JS_SearchX)
        If slk Is Nothing Then Exit Sub
        Dim strValue As String = dgbDetail.GetRowCellValue(e.RowHandle, e.Column.Name)
        ' The typed or chosen key is looked up in the editor's own data source; Nothing means the
        ' key is not in that list.
        Dim drSelect As Object = slk.GetRowByKeyValue(strValue)
        Select Case e.Column.Name
            Case "Emp01ID"
                ' Each employee column keeps its matching EmpRowNNID in step: it is blanked when
                ' the key is not found and filled from the selected row's EmpRowID otherwise.
                If drSelect Is Nothing Then
                    row("EmpRow01ID") = ""
                Else
                    row("EmpRow01ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp02ID"
                If drSelect Is Nothing Then
                    row("EmpRow02ID") = ""
                Else
                    row("EmpRow02ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp03ID"
                If drSelect Is Nothing Then
                    row("EmpRow03ID") = ""
                Else
                    row("EmpRow03ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp04ID"
                If drSelect Is Nothing Then
                    row("EmpRow04ID") = ""
                Else
                    row("EmpRow04ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp05ID"
                If drSelect Is Nothing Then
                    row("EmpRow05ID") = ""
                Else
                    row("EmpRow05ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp06ID"
                If drSelect Is Nothing Then
                    row("EmpRow06ID") = ""
                Else
                    row("EmpRow06ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp07ID"
                If drSelect Is Nothing Then
                    row("EmpRow07ID") = ""
                Else
                    row("EmpRow07ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp08ID"
                If drSelect Is Nothing Then
                    row("EmpRow08ID") = ""
                Else
                    row("EmpRow08ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp09ID"
                If drSelect Is Nothing Then
                    row("EmpRow09ID") = ""
                Else
                    row("EmpRow09ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp10ID"
                If drSelect Is Nothing Then
                    row("EmpRow10ID") = ""
                Else
                    row("EmpRow10ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp11ID"
                If drSelect Is Nothing Then
                    row("EmpRow11ID") = ""
                Else
                    row("EmpRow11ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp12ID"
                If drSelect Is Nothing Then
                    row("EmpRow12ID") = ""
                Else
                    row("EmpRow12ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp13ID"
                If drSelect Is Nothing Then
                    row("EmpRow13ID") = ""
                Else
                    row("EmpRow13ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp14ID"
                If drSelect Is Nothing Then
                    row("EmpRow14ID") = ""
                Else
                    row("EmpRow14ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp15ID"
                If drSelect Is Nothing Then
                    row("EmpRow15ID") = ""
                Else
                    row("EmpRow15ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp16ID"
                If drSelect Is Nothing Then
                    row("EmpRow16ID") = ""
                Else
                    row("EmpRow16ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp17ID"
                If drSelect Is Nothing Then
                    row("EmpRow17ID") = ""
                Else
                    row("EmpRow17ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp18ID"
                If drSelect Is Nothing Then
                    row("EmpRow18ID") = ""
                Else
                    row("EmpRow18ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp19ID"
                If drSelect Is Nothing Then
                    row("EmpRow19ID") = ""
                Else
                    row("EmpRow19ID") = drSelect.Item("EmpRowID")
                End If
            Case "Emp20ID"
                If drSelect Is Nothing Then
                    row("EmpRow20ID") = ""
                Else
                    row("EmpRow20ID") = drSelect.Item("EmpRowID")
                End If

            Case "ModelID"
                ' For name columns an unknown key leaves the old name in place, because the
                ' handler exits instead of blanking it.
                If drSelect Is Nothing Then Exit Sub
                row("ModelName1") = drSelect.Item("ModelName1")
            Case "ProdLineID"
                If drSelect Is Nothing Then Exit Sub
                row("ProdLineName1") = drSelect.Item("ProdLineName1")
            Case "MachineID"
                If drSelect Is Nothing Then Exit Sub
                row("MachineName1") = drSelect.Item("MachineName1")
            Case "SeriesID"
                If drSelect Is Nothing Then Exit Sub
                row("SeriesName1") = drSelect.Item("SeriesName1")
                ' Choosing a series, item or step also sets the unit from that selection, then
                ' tries DetailNew so a fresh row follows when this is the last row.
                row("SalaUMID") = drSelect.Item("UMID")
                DetailNew()
            Case "ItemID"
                If drSelect Is Nothing Then Exit Sub
                row("ItemName1") = drSelect.Item("ItemName1")
                ' Items take their unit from UMID1, while series and steps use UMID.
                row("SalaUMID") = drSelect.Item("UMID1")
                DetailNew()
            Case "StepID"
                If drSelect Is Nothing Then Return
                row("StepName1") = drSelect.Item("StepName1")
                row("SalaUMID") = drSelect.Item("UMID")
                DetailNew()
        End Select
    End Sub
    Private Sub dgbDetail_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles dgbDetail.ShowingEditor
        If iStatus <= 1 Then Return
        Select Case dgbDetail.FocusedColumn.Name
            Case "Emp01ID", "Emp02ID", "Emp03ID",
                 "Emp04ID", "Emp05ID", "Emp06ID", "Emp07ID", "Emp08ID", "Emp09ID", "Emp10ID",
                 "Emp11ID", "Emp12ID", "Emp13ID", "Emp14ID", "Emp15ID", "Emp16ID", "Emp17ID", "Emp18ID", "Emp19ID", "Emp20ID"
                Dim slk = TryCast(dgbDetail.Columns(dgbDetail.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                ' Employee lookups list only people whose DepartID3 equals the header department;
                ' the filter is set each time an editor opens, so it follows department changes.
                slk.Filter = New DevExpress.Data.Filtering.InOperator("DepartID3", New String() {slkDepartID.Text})
            Case "MachineID"
                Dim slk = TryCast(dgbDetail.Columns(dgbDetail.FocusedColumn.Name).ColumnEdit, Libs.JS_SearchX)
                ' Machine lookups are limited in the same way but on the DepartID field.
                slk.Filter = New DevExpress.Data.Filtering.InOperator("DepartID", New String() {slkDepartID.Text})

        End Select
    End Sub
    Private Sub dgbDetail_RowCopied(sender As Object, e As EventArgs) Handles dgbDetail.RowCopied
        With TryCast(sender, DataRow)
            ' A copied row gets a blank RowID, so the copy does not carry the key of the row it
            ' came from.
            .Item("RowID") = ""
            .EndEdit()
        End With
    End Sub
#End Region
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Every page of each tab control is selected once, in reverse order, so the controls on
        ' all pages have been shown; the loop ends with page 0 selected in each.
        For I = (tabList.TabPages.Count - 1) To 0 Step -1
            tabList.SelectedTabPageIndex = I
            For J = (tabCommon.TabPages.Count - 1) To 0 Step -1
                tabCommon.SelectedTabPageIndex = J
            Next
            For J = (tabDetail.TabPages.Count - 1) To 0 Step -1
                tabDetail.SelectedTabPageIndex = J
            Next
        Next
        flpTools.Options.CloseOnOuterClick = True
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F8 moves the focus to the detail grid.
        If e.KeyCode = Keys.F8 Then dgcDetail.SetFocus()
    End Sub

#End Region
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' TransID must be set before IniForm reads it to choose the caption.
        List.MenuID = MenuAllow.MenuID
        List.TransID = List.MenuID.Substring(0, 3)
        GridList()
        GridDetail()
        IniForm()
        FindBarLoad()
        DataBind()
        ' The record key box stays on the form with no width; its TextChanged event still drives
        ' detail reloads.
        txtMRowID.Width = 0
        ' ClickBef is attached to save-before, edit-before and delete-before. The action bar stops
        ' the save, and the edit and delete handlers below exit, when it has tagged the sender "Deny".
        AddHandler JS_ActionBar1.ClickSaveBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickEditBef, AddressOf ClickBef
        AddHandler JS_ActionBar1.ClickDelBef, AddressOf ClickBef
        ' Adds a Copy entry under the Add button; its Tag "Copy" is what JS_ActionBar1_MenuClick
        ' matches on.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

    End Sub
    ''' <summary>
    ''' Reloads details when the record changes, but only while browsing with the document tab open;
    ''' while adding or editing, unsaved rows are not replaced.
    ''' </summary>
    Private Sub txtMRowID_TextChanged(sender As Object, e As EventArgs) Handles txtMRowID.TextChanged
        If iStatus > 1 Then Return
        If tabList.SelectedTabPage IsNot pageDoc Then Return
        DetailLoad(False)
    End Sub
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPage.Name
            Case pageList.Name
                ' The list filter works only while browsing; in add or edit mode it is off so the
                ' record being worked on stays visible.
                dgvList.ActiveFilterEnabled = iStatus <= 1
            Case pageDoc.Name
                dgvList.ActiveFilterEnabled = False
                If iStatus > 1 Then Return
                DetailLoad(False)
        End Select
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A new data source resets the mode: 1 if any records loaded, 0 if none.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        tabList.SelectedTabPage = pageDoc
    End Sub
    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub
    Private Sub CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        Select Case e.Button.Properties.Tag
            Case "Task"
                ' Tasks open only in browse mode, when txtMRowID holds a saved record key.
                If iStatus <> 1 Then Return
                Dim _Task As New AP.AP_clsTasks
                With _Task
                    .MenuID = MenuAllow.MenuID
                    .MRowID = txtMRowID.Text
                    .EntryID = txtMRowID.Text
                End With
                AP.Func.AP_ShowTaskPanel(_Task)
        End Select
    End Sub
#Region " Action Bar "
    ''' <summary>
    ''' Shared handler for save, edit and delete before-events; DateDiff counts days from LockedDate
    ''' to the work date, so the same day gives 0 and is denied, and the next day gives 1 and is
    ''' allowed.
    ''' </summary>
    Private Sub ClickBef(sender As Object, e As EventArgs)
        If DateDiff(DateInterval.Day, Setup.LockedDate, cldWorkDate.DateTime) <= 0 Then
            JS_ActionBar1.MsgSet = "Dữ liệu đã bị khóa đến ngày: " & Setup.LockedDate.ToShortDateString
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        ' The new record is added with iStatus already 2, so DetailLoad and the text-change
        ' handler see the add mode.
        iStatus = 2
        List.ListAdd()
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickDelBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDelBef
        ' Before edit or delete, details are reloaded only when the document tab is open, so the
        ' action works on the rows stored for that record.
        If tabList.SelectedTabPage IsNot pageDoc Then Return
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then Exit Sub
        If List.ListDel() = True Then
            ' The deleted record is removed at the position the action bar held before the action,
            ' then the list is committed so the removal is not kept as a pending change.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' The position is clamped to the list: with 5 records and position 4 deleted, 4 >= 4,
            ' so it moves to the last record at position 3.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
            ' With no records left, no position change reaches txtMRowID, so the details are
            ' cleared here.
            If iStatus = 0 Then DetailLoad(False)
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEditBef(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEditBef
        If tabList.SelectedTabPage IsNot pageDoc Then Return
        DetailLoad(False)
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        If sender.Tag.Equals("Deny") Then Exit Sub
        ' A record locked by ClickBef keeps iStatus at 1; otherwise the mode switches to editing.
        List.ListEdit()
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint


        ' A new session ID groups the selected records for this print only, and DataDel clears
        ' that session before rows are added.
        List.SessionID = Libs.JS_Funs.JS_NewID
        With New AP.CZ_clsSelectedList
            .SessionID = List.SessionID
            .MenuID = MenuAllow.MenuID
            .DataDel()
            ' With no checked rows only the current record is printed; otherwise each checked
            ' row's MRowID is added.
            If dgvList.CheckSelection.SelectedRows.Count <= 0 Then
                .MRowID = txtMRowID.Text
                .EntryID = txtMRowID.Text
                .DataAdd()
            Else
                For Each row In dgvList.CheckSelection.SelectedRows
                    .MRowID = row("MRowID")
                    .EntryID = row("MRowID")
                    .DataAdd()
                Next
            End If
            If .DataSave Then List.ListPrint()

        End With

    End Sub
    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef

    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' The full check runs first; details are saved before the header, and a failed detail save
        ' stops before the header is written.
        If BefSave(0) = False Then Return
        With List
            .SessionID = Libs.JS_Funs.JS_NewID
            If .DetailSave = False Then Return

            If .ListSave = True Then
                ' After a successful save the form returns to browse mode and reloads the stored
                ' detail rows.
                iStatus = 1

                .ListEdit()
                DetailLoad(False)
            End If
        End With

    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            ' Undoing an add drops the new record. Status goes to 1 if records remain and to 0 if
            ' none do; the count still holds the new record.
            Case 2
                If List.ListCount > 1 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Undoing an edit rejects every pending change in the list table, which restores
                ' the header values as they were.
                List.ListData.RejectChanges()
                List.ListEdit()
        End Select
        ' If the position did not change, no TextChanged event reloads the details, so they are
        ' reloaded here; otherwise setting the position rebinds txtMRowID and its handler reloads
        ' them.
        If List.ListBind.Position = JS_ActionBar1.PositionOld Then
            DetailLoad(False)
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        Libs.JS_Common.JS_ErrorPro.Clear()
        flpTools.HidePopup()

        ' CanClose controls whether the list grid, find bar and detail sorting can be used, so
        ' they follow the current mode.
        dgcList.Enabled = CanClose
        JS_FindBar1.Enabled = CanClose
        With dgbDetail
            ' Detail rows can be edited only while adding or editing; browse and empty modes keep
            ' them read-only.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose
            ' Filters and sorting are cleared on every mode change, so the detail grid shows all
            ' rows in their stored order.
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        Select Case iStatus
            Case 1

            Case 2
                ' Adding and editing both switch to the document tab and put the focus on the
                ' department box.
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
            Case 3
                tabList.SelectedTabPage = pageDoc
                slkDepartID.Focus()
        End Select

    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy" : Copy()
        End Select
    End Sub
    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then Copy()
    End Sub
    Private Sub Copy()
        ' Copy needs the Add action to be allowed and at least one record to copy from; iStatus is
        ' set to 2 before ListCopy so handlers see the add mode.
        If JS_ActionBar1.AddEnable = False Then Return
        If iStatus <= 0 Then Return

        tabList.SelectedTabPage = pageDoc
        iStatus = 2

        List.ListCopy()
        For Each row In List.DetailData.Rows
            With row
                ' Each copied detail row gets a blank RowID, so the save treats it as a row of the
                ' new record.
                .Item("RowID") = ""
                .EndEdit()
            End With
        Next

    End Sub
#End Region

    Private Sub CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles tabDetail.CustomHeaderButtonClick
        ' The tools popup attaches to the detail page currently selected and toggles open or
        ' closed on each header button click.
        flpTools.OwnerControl = tabDetail.SelectedTabPage
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True
        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()
            ' Import is offered only while adding or editing.
            btnExcel.Enabled = iStatus > 1
        End If

    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' The header must be valid before detail rows are imported.
        If BefSave(1) = False Then Return
        ' The popup is kept open while the import dialog has focus; outside-click closing is
        ' restored at the end on every path.
        flpTools.Options.CloseOnOuterClick = False
        With New Libs.AP_ImportExcel
            .Excel = "YPL.xlsx"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Any error during the import jumps to closing the wait form and its message is
                ' shown. The flyout then stays open and the grid is not rebound.
                On Error GoTo ExitLine2
                Libs.JS_Funs.JS_WaitFormShow()
                List.DetailExcel()
                dgcDetail.DataSource = List.DetailData
                flpTools.HidePopup()
ExitLine2:
                ' Err.Number is 0 when no error was raised, which leaves errText empty and skips
                ' the message.
                Dim errText As String = IIf(Err.Number <> 0, Err.Description, "")
                Libs.JS_Funs.JS_WaitFormClose()
                If errText <> "" Then JS_ActionBar1.MsgSet = errText
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

End Class
