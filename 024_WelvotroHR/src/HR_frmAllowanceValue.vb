' Shows and edits the value rows of one allowance for one work item, with all data held by the
' HR_clsAllowanceValue in Val. Callers set Val's AllowanceID and the name and ID properties before
' showing the form, because Me_Load copies them into the header boxes, then lays out the grid and
' loads the list. The action bar's buttons and the shared iStatus decide whether the grid is
' read-only. Saving checks the rows first, then runs delete, save 1 and save 2 in that order, and
' reloads.
Option Compare Text
Imports Welvotro.Libs


Public Class HR_frmAllowanceValue
    Inherits JS_Form

#Region "Khai báo, Properties"
    Public Property Val() As New HR_clsAllowanceValue
    Public Property AllowanceName As String
    Public Property CalcID As String
    Public Property WorkID As String
    Public Property WorkName As String
#End Region

#Region "Ini"
    Private Sub IniGrid()
        With New JS_GridLayout
            .GridID = "HRAV"
            .GridView = dgvList
            .Layout()
        End With
    End Sub
#End Region

#Region "Load Data"
    Private Sub DataLoad()
        Val.ListLoad()
        dgcList.DataSource = Val.ListBind
        JS_ActionBar1.DataSource = Val.ListBind
        ' Editing is offered only in the view states (iStatus 0 or 1) and only when the menu
        ' permits editing; in edit state (3) it is off.
        JS_ActionBar1.EditEnable = iStatus <= 1 AndAlso MenuAllow.IsEdit
    End Sub
#End Region

#Region "IsCheck"
    Private Function IsCheckDetail() As Boolean
        IsCheckDetail = True

        dgvList.ErrorReset()
        Val.ListData.AcceptChanges()
        For Each Row As DataRow In Val.ListData.Rows
            With Row
                .ClearErrors()
                ' Only rows with a non-zero Amount are checked: formula 2 needs WorkValue and
                ' formula 3 needs CalcValue, and the missing column is shown so its error can be
                ' seen.
                If .Item("Amount") <> 0 Then
                    'MIN
                    If .Item("iFormula") = 2 AndAlso .Item("WorkValue") = 0 Then
                        Row.SetColumnError("WorkValue", "Ô (Cell) này bắt buộc nhập.")
                        dgvList.Columns("WorkValue").Visible = True
                    End If
                    'Ngoài giờ
                    If .Item("iFormula") = 3 AndAlso .Item("CalcValue") = 0 Then
                        Row.SetColumnError("CalcValue", "Ô (Cell) này bắt buộc nhập.")
                        dgvList.Columns("CalcValue").Visible = True
                    End If
                End If

                If .HasErrors = True Then
                    .RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If

            End With
        Next

        ' The result is False if any row got a column error in the loop.
        If Val.ListData.HasErrors = True Then
            IsCheckDetail = False
        End If
    End Function

#End Region

#Region "Form Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtAllowanceID.Text = Val.AllowanceID
        txtAllowanceName.Text = AllowanceName
        txtValueID.Text = WorkID
        txtValueName.Text = WorkName

        IniGrid()
        DataLoad()
        JS_ActionBar1.ResizeWidth()
    End Sub
#End Region

#Region "dgvList Events"
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' With rows the state is 1 and with an empty list it is 0.
        iStatus = IIf(Val.ListCount() > 0, 1, 0)
    End Sub

#End Region

#Region "ActionBar Click"
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Val.ListDel = True Then
            DataLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        ' A blank row is added only when the list is empty, so editing an empty list starts with
        ' one row.
        If Val.ListCount() > 0 Then
            Return
        End If
        Val.ListAdd()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If IsCheckDetail() = False Then Return

        With Val
            .ListBind.EndEdit()

            ' Each step stops the save on False, leaving the grid unreloaded so the user's edits
            ' stay on screen.
            If .ListDel() = False Then Return
            If .ListSave1() = False Then Return
            If .ListSave2() = False Then Return

            DataLoad()
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub


    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgvList
            ' The grid can be edited only when iStatus is above 1.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsView.ShowAutoFilterRow = True
            .OptionsCustomization.AllowSort = CanClose

            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False

            .ActiveFilter.Clear()
            .ClearSorting()

        End With
    End Sub

#End Region


End Class
