' Backs a band-grid editor for daily capacity rows held by a YP_clsCapacity list, chosen by menu
' entry. On load the grid layout and its lookup editors are built first, then columns are hidden
' according to the menu's TransID, then data is loaded and bound to both the grid and the action
' bar. The shared iStatus value drives editing: a data source change sets it to 1, Edit sets it to
' 3, and values above 1 make the grid writable and allow Excel import. Saving validates every row,
' then runs ListDel and ListSave in that order and reloads on success.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.CL

Public Class YP_frmCapacity
    Inherits Libs.JS_Form
    Private Property List As New YP_clsCapacity

    ''' <summary>
    ''' Runs before IniForm, because IniForm hides columns that this layout creates.
    ''' </summary>
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        Dim JS_Band As New JS_BandLayout With {
                .GridID = "YPC",
                .BandGrid = dgbList
                }
        JS_Band.Layout()
        JS_Band = Nothing
        With dgbList
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = True
        End With
        Dim obj As New CL_slkObjectList
        With obj
            .SearchX = TryCast(dgbList.Columns("DepartID").ColumnEdit, Libs.JS_SearchX)
            ' The department search editor only offers JS_dtObject rows whose IsDepartment flag is
            ' true.
            .DataSet(JS_Linq2Table((From row In JS_dtObject Where row.Field(Of Boolean)("IsDepartment") Select row), JS_dtObject))
        End With
        With New CL_cmbItemUM() With {
            .ComboX = TryCast(dgbList.Columns("UMID1").ColumnEdit(), Libs.JS_ComboX)
        }
            ' Each unit combo gets its own copy of the unit table, so the two editors do not share
            ' one table instance.
            .DataSet(JS_dtUnit.Copy)
        End With

        With New CL_cmbItemUM() With {
            .ComboX = TryCast(dgbList.Columns("UMID2").ColumnEdit(), Libs.JS_ComboX)
        }
            .DataSet(JS_dtUnit.Copy)
        End With
    End Sub
    Private Sub IniForm()
        ' A MenuID outside these three cases leaves TransID unchanged, so the column rules below
        ' may not apply.
        Select Case MenuAllow.MenuID
            Case "YPCC1"
                List.TransID = "YPC1"
            Case "YPCC2"
                List.TransID = "YPC2"
            Case "YPZC"
                List.TransID = "YPZ"
        End Select

        ' YPC1 and YPC2 hide the department and workforce columns, while YPZ keeps all of them
        ' visible.
        Select Case List.TransID
            Case "YPC1", "YPC2"
                With dgbList
                    .Columns("DepartID").Visible = False
                    .Columns("WorkDay").Visible = False
                    .Columns("WorkEmp").Visible = False
                End With
            Case "YPZ"

        End Select
    End Sub
    Private Sub DataLoad()
        List.ListLoad()
        ' The grid and the action bar are bound to the same ListBind, so both follow the same
        ' current row.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Returns False when any row has a column error, and each flagged row also gets a row-level
    ''' message. Example: UMID1 = UMID2 = "kg" with DailyQty1 = 5 and DailyQty2 = 4 flags DailyQty2.
    ''' </summary>
    Private Function IsCheckItem() As Boolean
        Dim _Value As Boolean = True
        dgbList.ErrorReset()
        With List
            .ListData.AcceptChanges()
            For Each rowError As DataRow In .ListData.Rows
                With rowError
                    ' Clears errors left by the previous check, so only the current values are
                    ' judged.
                    .ClearErrors()
                    If .Item("DailyQty1") < 0 Then .SetColumnError("DailyQty1", "Giá trị Ô (Cell) này không đúng.")
                    ' A positive quantity needs a unit, while a quantity of zero is accepted
                    ' without one.
                    If .Item("DailyQty1") > 0 Then
                        If .Item("UMID1").Equals("") Then .SetColumnError("UMID1", "Ô (Cell) bắt buộc nhập.")
                    End If
                    If .Item("UMID1").Equals(.Item("UMID2")) Then
                        If .Item("DailyQty1") <> .Item("DailyQty2") Then .SetColumnError("DailyQty2", "Giá trị không hợp lý (Cùng đvt, cùng số lượng).")
                    End If
                    If .HasErrors Then .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End With
            Next
            If .ListData.HasErrors Then
                _Value = False
            End If
        End With
        Return _Value
    End Function
#Region " Form "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        IniForm()
        DataLoad()
    End Sub
#End Region
#Region " Lisst "
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgbList.DataSourceChanged
        ' Any rebinding puts the form back into status 1, which is read-only under StatusChanged.
        iStatus = 1
    End Sub
    Private Sub grbList_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick

        Select Case iStatus
            ' Import is allowed only in a writable status. After ListExcel, only the grid is
            ' rebound and the action bar is not.
            Case Is > 1
                With New AP_ImportExcel With {
                    .Excel = "YPC.xlsx"
                }
                    If .ShowDialog = DialogResult.OK Then
                        JS_WaitFormShow()
                        List.ListExcel()
                        dgcList.DataSource = List.ListBind
                        JS_WaitFormClose()
                    End If
                End With
        End Select
    End Sub
#End Region
#Region " Action Bar "
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3

    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not IsCheckItem() Then Return
        With List
            ' Deletions must succeed before the save runs. If either step fails, the form keeps
            ' the unsaved edits on screen.
            If Not .ListDel() Then Return
            If .ListSave() Then
                DataLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        With List
            If .ListDel() Then
                DataLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards edits by reloading from the list, which also resets iStatus through
        ' DataSourceChanged.
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgbList
            ' Statuses 0 and 1 are read-only. Adding and deleting rows stays off in every status.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region

End Class
