' Populates a standards lookup combo from the QC_spStandard_Find stored procedure and handles its
' refresh, add, find and menu events. Callers set Combo or ComboX, and Where if the list should be
' filtered, then call DataLoad. ComboX is preferred when it is set. DataLoad records the combo's
' menu code in MenuID and attaches handlers on its first run; ShowFind and ShowAdd rely on that
' MenuID, so they work only after DataLoad.
Imports Welvotro.AP
Imports Welvotro.Libs
''' <summary>
''' C_0006 Tiêu chuẩn
''' </summary>
Public Class QC_cmbStandard
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Keeps handler registration to a single time even though DataRefresh re-enters DataLoad.
    ''' </summary>
    Private Property IsCreated As Boolean
    Public Sub New()
        IsCreated = False
    End Sub
    Public Overridable Sub DataLoad()
        Dim tblData As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spStandard_Find"
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            tblData = .ReturnDataTable
        End With

        ' Chooses ComboX when it is set; with neither set, accessing Combo throws
        ' NullReferenceException.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "StandardID"
                .MenuID = "QCS"
                .DataSource = tblData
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
                .ComboID = "StandardID"
                .MenuID = "QCS"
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
            ' The list dialog gets the caller's condition with the case-sensitive keyword "WHERE"
            ' stripped out.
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
            ' "%" is passed as BranchID to the permission lookup.
            .BranchID = "%"
            .AllowLoad()
            ' A user whose permission leaves IsRun False never sees the entry form.
            If .IsRun = False Then Exit Sub
            With New QC_frmStandard
                .MenuAllow = objMenuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' Reloading before the assignment lets the combo find the new EntryID among
                    ' its rows.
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
