' Shows margin factor rows in a banded grid, lets the user edit them and saves them. On load the
' grid is laid out, then List loads its table, which is bound to both the grid and the action bar.
' Edit, Save and Undo clicks on the action bar either set iStatus or reload the data.
' StatusChanged turns iStatus into the grid's read-only state. Save validates every row first and
' reloads only when ListSave reports success.
Option Compare Text

Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Public Class IM_frmMargin
    Private Property List As New IM_clsMargin

    'XU LY LUOI
    Private Sub IniGrid()
        'Bo tri giao dien luoi
        dgcList.Dock = DockStyle.Fill
        Dim ojclLayout As New JS_BandLayout
        With ojclLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbList
            .Layout()
        End With
    End Sub

    'Load du lieu
    Private Sub DataLoad()
        'Load du lieu
        Call List.ListLoad()

        'Do nguon du lieu
        dgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData
    End Sub

    Private Function IsCheckItem() As Boolean
        'Kiem tra tinh hon le cua cac truong
        IsCheckItem = True

        'Reset loi
        dgbList.ErrorReset()
        ' Commits pending edits as the rows' current state before validation, so the checks read
        ' the values the user typed.
        List.ListData.AcceptChanges()

        With List.ListData
            Dim i As Integer
            For i = 0 To (.Rows.Count - 1)
                .Rows(i).ClearErrors()

                ' Negative values are rejected except exactly -1: with -2 the cell is flagged,
                ' while -1 and 0 both pass.
                If (.Rows(i)("Factor2") < 0) _
                    AndAlso (.Rows(i)("Factor2") <> -1) Then
                    .Rows(i).SetColumnError("Factor2", "Giá trị Ô (Cell) này không đúng.")
                End If

                If (.Rows(i)("Factor3") < 0) _
                    AndAlso (.Rows(i)("Factor3") <> -1) Then
                    .Rows(i).SetColumnError("Factor3", "Giá trị Ô (Cell) này không đúng.")
                End If

                If (.Rows(i)("FactorQ") < 0) _
                    AndAlso (.Rows(i)("FactorQ") <> -1) Then
                    .Rows(i).SetColumnError("FactorQ", "Giá trị Ô (Cell) này không đúng.")
                End If

                'Rows in error.
                If .Rows(i).HasErrors Then .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            Next i

            ' DataTable.HasErrors is true if any row carries an error, so one bad cell blocks the
            ' whole save.
            If .HasErrors Then IsCheckItem = False
        End With
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call IniGrid()

        ' doc du lieu
        Call DataLoad()
    End Sub

    ''' <summary>
    ''' Status becomes 1 when the table has rows and 0 when it is empty, and both keep the grid
    ''' read-only.
    ''' </summary>
    Private Sub dgvList_DataSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgbList.DataSourceChanged
        'KIEM TRA NUT DANG THAO TAC
        iStatus = IIf(List.ListData.Rows.Count > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' 3 is above 1, so StatusChanged will unlock the grid for editing.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        'Kiem tra nhung truong bat buoc
        If Not IsCheckItem() Then Exit Sub

        ' If ListSave fails, no reload happens and the user's edits stay in the grid.
        With List
            'LUU DU LIEU
            If .ListSave Then
                'load du lieu
                Call DataLoad()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards unsaved edits by reloading the table from List.
        Call DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        'Phuong thao thao tac
        With dgbList
            'Cho phep sua nghiep vu
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False

            'Xoa du lieu boi loc
            .ActiveFilter.Clear()
        End With
    End Sub

End Class
