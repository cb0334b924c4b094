' Provides a QC-mode lookup combo filled by the QC_spQCMode_Find stored procedure, with handlers
' for reloading, adding and searching. The caller assigns Combo or ComboX, with ComboX taking
' priority if both are set, plus an optional Where condition, and then calls DataLoad. That call
' fills the combo, saves its menu code in MenuID and attaches the handlers once, after which combo
' events drive the other methods.
Imports Welvotro.AP
Imports Welvotro.Libs
''' <summary>
''' C_0005 Phương thức kiểm tra
''' </summary>
Public Class QC_cmbQCMode
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Ensures AddHandler runs once per instance; a second subscription would fire DataLoad,
    ''' ShowAdd or ShowFind twice per event.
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
            .SqlText = "QC_spQCMode_Find"
            ' The Where text goes to the procedure as the @Where parameter.
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            tblData = .ReturnDataTable
        End With

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "QCModeID"
                .MenuID = "QCC"
                .DataSource = tblData
                ' Copied after setting the combo so the private MenuID always matches the combo's
                ' menu code, "QCC".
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
                .ComboID = "QCModeID"
                .MenuID = "QCC"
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
        ' Dispatches on the clicked menu item's Name; only "mnuData", "mnuAdd" and "mnuFind" have
        ' an effect.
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
            .Listed.Except = Replace(Where, "WHERE", "")
            ' Only OK copies the chosen EntryID into whichever combo is active.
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
            ' Exits early when the permission check for this menu and the current login leaves
            ' IsRun False.
            If .IsRun = False Then Exit Sub
            With New QC_frmQCMode
                .MenuAllow = objMenuAllow
                If .ShowDialog = DialogResult.OK Then
                    ' Refreshes first so a new entry exists in the data source before it is
                    ' selected.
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
