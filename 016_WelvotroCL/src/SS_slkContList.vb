' Fills a container-number lookup, bound to either a JS_Search or a JS_SearchX, with rows from
' SS_spContList_Find filtered by Where, and wires the refresh, find and menu events back to
' itself. Search takes priority, and SearchX is used only when Search is Nothing. The find dialog
' writes the chosen entry back into whichever control is in use. Option Compare Text makes the
' menu-name Select Case below case-insensitive.
Option Compare Text

Imports Welvotro.Libs

Public Class SS_slkContList
    Public Property Search As JS_Search
    Public Property SearchX As JS_SearchX
    Public Property Where As String = ""
    Private Property GridID As String = "LK.SSCN"
    Private Property MenuID As String = "SSCN"
    Private Property IsCreated As Boolean = False

    Public Overridable Sub DataLoad()
        '1. Khai bao
        Dim dtb As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spContList_Find"
            .SqlParaAdd("@Where", Where)

            '3. Ket qua truy van
            dtb = .ReturnDataTable
        End With

        '4. Lay du lieu
        If Search IsNot Nothing Then
            With Search
                .GridID = GridID
                .MenuID = MenuID

                .Properties.DisplayMember = "ContNo"
                .Properties.ValueMember = "ContNo"
                .DataSource = dtb

                'Neu lan dau tien thi tao moi su kien
                If IsCreated = False Then
                    IsCreated = True
                    AddHandler Search.DataRefresh, AddressOf DataLoad
                    AddHandler Search.DataFind, AddressOf ShowFind
                    AddHandler Search.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        Else
            With SearchX
                .GridID = GridID
                .MenuID = MenuID

                .DisplayMember = "ContNo"
                .ValueMember = "ContNo"
                .DataSource = dtb

                'Neu lan dau tien thi tao moi su kien
                If IsCreated = False Then
                    IsCreated = True
                    AddHandler SearchX.DataRefresh, AddressOf DataLoad
                    AddHandler SearchX.DataFind, AddressOf ShowFind
                    AddHandler SearchX.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        End If
    End Sub
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Name is read late-bound from sender; mnuAdd does nothing.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                Return
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        Dim frm As New AP.AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' The list dialog gets the filter without its keyword; for example, " WHERE (A=1)"
            ' becomes "  (A=1)".
            .Listed.Except = Replace(Where, "WHERE", "")

            If frm.ShowDialog() = DialogResult.OK Then
                If Search IsNot Nothing Then
                    Search.Text = .EntryID
                Else
                    SearchX.EditValue = .EntryID
                End If
            End If
        End With
        ' The dialog is disposed whatever its result.
        frm.Dispose()
    End Sub
End Class
