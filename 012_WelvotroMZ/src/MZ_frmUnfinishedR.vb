' Lists the records of MZ_clsUnfinishedR in a banded grid, with the action bar bound to the same
' data. iStatus tracks the mode. Load, Save and Undo set it to 1, and Edit sets it to 3. Each
' status change switches the grid between read-only and editable, while adding and deleting rows
' stay disabled. In the browse states, the grid's custom button runs an Excel import and then
' reloads the list.
Imports Welvotro.Libs

Public Class MZ_frmUnfinishedR
    Private Property List As New MZ_clsUnfinishedR

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        ' The layout is keyed by MenuAllow.MenuID, so MenuAllow must be set before Load runs.
        Dim tblBand As New JS_BandLayout With {.GridID = MenuAllow.MenuID, .BandGrid = dgbList}
        tblBand.Layout()
    End Sub

    ''' <summary>
    ''' Rebinding after a reload throws away any unsaved grid edits. This is why both Undo and a
    ''' successful Save call this method.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData
    End Sub

#Region "Events Controls"
    Private Sub grbList_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbList.CustomButtonClick
        ' Only states 1 and 2 react. States 3 to 5 deliberately do nothing.
        Select Case iStatus
            Case 1, 2 'Nothing, Browse
                Try
                    Using frm As New AP_ImportExcel
                    With frm
                        ' The workbook name comes from the menu ID. For example, an ID of ABC
                        ' gives ABC.xlsx.
                        .Excel = MenuAllow.MenuID & ".xlsx"
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Try
                                JS_WaitFormShow()

                                List.ListLoad()
                                dgcList.DataSource = List.ListData
                                JS_ActionBar1.DataSource = List.ListData
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            Finally
                                JS_WaitFormClose()
                            End Try
                        End If
                    End With
                    End Using
                Catch ex As Exception
                    JS_WaitFormClose()
                    MessageBox.Show(ex.Message)
                End Try

            Case 3, 4, 5  'Insert , Edit, Delete

        End Select
    End Sub
#End Region


#Region "Events Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        iStatus = 1
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        With List
            ' The form returns to browse only when ListSave succeeds. On failure it stays in edit
            ' mode with the edits kept.
            If .ListSave Then
                DataLoad()
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
        iStatus = 1
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        With dgbList
            ' The grid is editable whenever iStatus is above 1, for example 3 after Edit, and
            ' read-only otherwise. The filter is cleared on every change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With

    End Sub

#End Region
End Class
