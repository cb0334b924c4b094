' Lists machine time records for an accounting period chosen in a combo and keeps them in one
' HT_clsMachineTime1 object shared by every handler. Date1 and Date2 are written to that object
' before each load, import, fetch or period delete, and the date-range clause is built from them.
' Records can be searched through the find bar, imported from Excel or fetched through a server
' SQL dialog, and each path ends by reloading the grid through DataFind. Deleting works on the
' grid's checkbox-selected rows and then searches again to refresh.
Imports DevExpress.XtraEditors

Public Class HT_frmMachineTime1Sql
    Inherits libs.JS_Form

#Region " Private Data Members "
    ''' <summary>
    ''' Shadows hides the base form's List member, so every handler here uses this object. Its dates
    ''' and server settings carry from one call to the next.
    ''' </summary>
    Private Shadows Property List As New HT_clsMachineTime1
#End Region

#Region " Private Functions/Procedures "
    ''' <summary>
    ''' Grid layout and the period combo's list are both keyed by the menu ID. Checkbox row
    ''' selection is what the delete handlers read through GetSelectedRows.
    ''' </summary>
    Private Sub IniGrid()
        Dim o As New libs.JS_GridLayout

        With o
            .GridID = MenuAllow.MenuID
            .GridView = Me.dgvList
            .Layout()
        End With

        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
        dgvList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        Dim o1 As New CL.AD_cmbPeriodList

        With o1
            .Combo = cmbPeriodID
            .iRange = 2
            .iPeriodic = 1
            .DataLoad()
        End With

        ' The combo starts on the shared current period, so BefFind passes unless the user clears
        ' it.
        cmbPeriodID.Text = libs.JS_Common.JS_PeriodID
    End Sub

    Private Sub FindBarLoad()
        With JS_FindBar1
            .IsCustomImp = True
            .IsLockNoneFind = False
            .FindLoad(MenuAllow.MenuID)
        End With
    End Sub

    ''' <summary>
    ''' The where text goes to ListLoad unchanged. The grid and the action bar are then bound to the
    ''' same ListBind source.
    ''' </summary>
    Private Sub DataFind(where As String)
        List.ListLoad(where)
        Me.dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' JS_ErrorValidate returns True when the period combo fails validation. Every load, import and
    ''' fetch path needs a valid period.
    ''' </summary>
    Private Function BefFind() As Boolean
        libs.JS_Common.JS_ErrorPro.Clear()

        If libs.JS_Funs.JS_ErrorValidate(cmbPeriodID, "") Then
            Return False
        End If

        Return True
    End Function
#End Region

#Region " Private Event "
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' MenuID is set on List before the grid and find bar load.
        List.MenuID = Me.MenuAllow.MenuID
        IniGrid()
        FindBarLoad()
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' iStatus becomes 1 when the list has rows and 0 when it is empty.
        iStatus = IIf(list.ListCount() > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_BefFindClick(sender As Object, e As EventArgs) Handles JS_FindBar1.BefFindClick
        If Not BefFind() Then Exit Sub

        List.Date1 = cmbPeriodID.GetColumnValue("Date1", Today())
        ' Date2 is moved to 23:00 on the period's last day. The delete path below adds 24 hours
        ' instead.
        List.Date2 = CDate(cmbPeriodID.GetColumnValue("Date2", Today())).AddHours(23)

        ' Before each search, the find bar's Except is set to a WorkDate range clause built from
        ' List's dates, so that clause tracks the current period.
        JS_FindBar1.Except = "(CONVERT(DATE,WorkDate) BETWEEN " & libs.JS_Funs.JS_DateCtr(list.Date1) & " AND " & libs.JS_Funs.JS_DateCtr(list.Date2) & ")"
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        Dim i As Integer
        Dim R As DataRow

        ' Each checked row is deleted by its iRowID. There is no confirmation and no action log,
        ' unlike btnDel, and the search is re-run afterwards.
        For i = 0 To dgvList.GetSelectedRows().Count() - 1
            R = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            List.ListDel(R.Item("iRowID"))
        Next

        JS_FindBar1.Find()
    End Sub

    Private Sub Excel()
        If Not BefFind() Then Exit Sub

        List.Date1 = cmbPeriodID.GetColumnValue("Date1", Today())
        List.Date2 = CDate(cmbPeriodID.GetColumnValue("Date2", Today())).AddHours(23)

        ' When the import fails, the grid is not reloaded.
        If Not List.ListImp() Then Return

        ' This path skips the find bar and passes its own clause, starting with WHERE, to
        ' DataFind.
        Dim oW As String = " WHERE"

        oW &= " (CONVERT(DATE,WorkDate) BETWEEN " & libs.JS_Funs.JS_DateCtr(list.Date1)
        oW &= " AND " & libs.JS_Funs.JS_DateCtr(list.Date2) & ")"

        DataFind(oW)
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Outer-click closing of the tools popup is off while the modal dialog is open and is
        ' turned back on afterwards. btnSQL does the same.
        flpTools.Options.CloseOnOuterClick = False

        Dim [oF] As New libs.AP_ImportExcel

        With [oF]
            ' The Excel file name is the menu ID plus ".xlsx".
            .Excel = MenuAllow.MenuID & ".xlsx"

            If .ShowDialog() = DialogResult.OK Then
                Excel()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnSvr_Click(sender As Object, e As EventArgs) Handles btnSvr.Click
        If Not libs.JS_Common.JS_IsRootUser Then Exit Sub

        Dim o As New HT_frmMachineTimeSvr

        ' The server dialog gets a Clone of the permissions, while btnSQL passes the same
        ' MenuAllow object.
        o.MenuAllow = MenuAllow.Clone
        o.ShowDialog(Me)
    End Sub

    Private Sub btnSQL_Click(sender As Object, e As EventArgs) Handles btnSQL.Click
        If Not BefFind() Then Exit Sub

        flpTools.Options.CloseOnOuterClick = False

        Dim o As New HT_frmMachineTime1Svr()

        With o
            .MenuAllow = MenuAllow
            .Date1 = cmbPeriodID.GetColumnValue("Date1", Today())
            .Date2 = cmbPeriodID.GetColumnValue("Date2", Today())

            If .ShowDialog(Me) = DialogResult.OK Then
                ' Dates come back from the dialog, where the user may have changed them, and not
                ' from the combo.
                list.Date1 = .Date1
                list.Date2 = .Date2

                list.SvrSQL = .SvrSQL
                list.SvrType = .SvrType
                list.SqlQuery = .SqlQuery

                libs.JS_Funs.JS_WaitFormShow()

                If .IsReGet Then
                    ' When IsReGet is set, ListDel(0) runs first. If it fails, GoTo jumps to
                    ' JS_Exit so the wait form still closes.
                    If Not list.ListDel(0) Then
                        GoTo JS_Exit
                    End If
                End If

                If list.ListGet() Then
                    Dim oW As String = " WHERE"

                    oW &= " (CONVERT(DATE,WorkDate) BETWEEN " & libs.JS_Funs.JS_DateCtr(list.Date1)
                    oW &= " AND " & libs.JS_Funs.JS_DateCtr(list.Date2) & ")"

                    DataFind(oW)
                End If
JS_Exit:
                libs.JS_Funs.JS_WaitFormClose()
            End If
        End With

        flpTools.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        ' Both checks stop the handler on an empty grid or when no row is checked.
        If dgvList.RowCount <= 0 Then Exit Sub
        If dgvList.GetSelectedRows().Count() <= 0 Then Exit Sub

        Dim sMsg As New libs.JS_MsgResult

        With sMsg
            .Msg1 = "Anh/Chị có thực sự muốn xóa những dòng chấm công đã chọn không?" & vbCrLf & _
                    "- Nhấn ""Đồng ý"" để xác nhận XÓA." & vbCrLf & _
                    "- Nhấn ""Bỏ qua"" để xác nhận KHÔNG XÓA."
            .Msg2 = "Are you realy want to Delete all selected rows?" & vbCrLf & _
                    "- Click ""OK"" to confirm Delete." & vbCrLf & _
                    "- Click ""Cancel"" to confirm Cancel."
        End With

        If libs.JS_Funs.JS_MsgBox(sMsg.Msg, vbYesNo, libs.JS_MsgImage.mbQuestion, libs.JS_MsgButton.mbDefault) <> DialogResult.Yes Then
            Exit Sub
        End If

        Dim pAction As New libs.JS_ParaFR

        With pAction
            .MenuID = MenuAllow.MenuID
            .CustomText = "Deleted"
            ' The log records the period text as the row ID and is written before any row is
            ' deleted.
            .MRowID = cmbPeriodID.Text
            .OptionText = "Xóa dữ liệu máy chấm công"
        End With

        AP.Func.YY_ActionLogs(pAction)

        If dgvList.GetSelectedRows().Count() <= 0 Then
            list.Date1 = cmbPeriodID.GetColumnValue("Date1", Today())
            list.Date2 = CDate(cmbPeriodID.GetColumnValue("Date2", Today())).AddHours(24)

            list.ListDel(0)
        Else
            Dim i As Integer
            Dim R As DataRow

            For i = 0 To dgvList.GetSelectedRows().Count() - 1
                R = dgvList.GetDataRow(dgvList.GetSelectedRows(i))

                ' The loop stops at the first failed delete. Rows already deleted stay deleted,
                ' and the grid is refreshed by the search below either way.
                If Not list.ListDel(R.Item("iRowID")) Then
                    Exit For
                End If
            Next
        End If

        JS_FindBar1.Find()
    End Sub

    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        flpTools.Options.CloseOnHidingOwner = False
        flpTools.Options.CloseOnOuterClick = True

        If flpTools.IsPopupOpen Then
            flpTools.HidePopup()
        Else
            flpTools.ShowPopup()

            ' Button states are rechecked each time the popup opens: root user, add permission and
            ' delete permission.
            btnSvr.Enabled = libs.JS_Common.JS_IsRootUser
            btnSQL.Enabled = MenuAllow.IsAdd
            btnExcel.Enabled = MenuAllow.IsAdd
            btnDel.Enabled = MenuAllow.IsDel
        End If
    End Sub
#End Region
End Class
