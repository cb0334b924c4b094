' Loads the error list for a lookup combo through the QC_spErrorList_Find stored procedure and
' answers that combo's refresh, add, find and context-menu events. ComboX is used whenever it is
' set; otherwise Combo must be set. DataLoad fills the combo and stores its menu code in MenuID,
' the value the find dialog and the permission check in ShowAdd both depend on, so DataLoad must
' be called first.
Imports Welvotro.AP
Imports Welvotro.Libs
''' <summary>
''' C_0008 Nhóm lỗi
''' </summary>
Public Class QC_cmbErrorList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' False until the first DataLoad attaches the four handlers; keeps repeated reloads from
    ''' subscribing the same methods again.
    ''' </summary>
    Private Property IsCreated As Boolean
    Public Sub New()
        IsCreated = False
    End Sub
    Public Overridable Sub DataLoad()
        Dim tblData As New DataTable
        With JS_Common.JS_SVR
            ' Clears parameters on the shared JS_Common.JS_SVR object so ones from an earlier
            ' command are not sent with this one.
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorList_Find"
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            tblData = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ErrorID"
                .MenuID = "QCE"
                .DataSource = tblData
                ' MenuID is read back from the combo after assignment, so ShowFind and ShowAdd use
                ' "QCE".
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ErrorID"
                .MenuID = "QCE"
                .DataSource = tblData
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataAdd, AddressOf ShowAdd
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                ShowAdd()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    Private Sub ShowFind()
        With New AP_frmPrintListed()
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' The dialog receives Where minus the literal "WHERE", leaving only the condition
            ' text.
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub
    Private Sub ShowAdd()
        Dim objMenuAllow As New JS_MenuAllow()
        With objMenuAllow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' Returns without opening the form when AllowLoad leaves IsRun False for the current
            ' login.
            If .IsRun = False Then Exit Sub
            With New QC_frmErrorList
                .MenuAllow = objMenuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' The list is refreshed only when the form reports IsHasNew; the returned
                    ' EntryID is selected either way.
                    If .IsHasNew Then DataLoad()
                    If ComboX Is Nothing Then
                        Combo.Text = .MenuAllow.EntryID
                    Else
                        ComboX.EditValue = .MenuAllow.EntryID
                    End If
                End If
            End With
        End With
    End Sub
End Class
