' Binds an academic lookup combo to the rows returned by a stored procedure, filtered by Where,
' and routes the combo's refresh, add, find and menu events back into this class. The caller sets
' Combo or ComboX (ComboX wins when both are set) and then calls DataLoad. DataLoad must run first
' because it records the MenuID that ShowFind and ShowAdd read later. Each dialog ends by writing
' the chosen or newly added ID into whichever combo is in use.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports Welvotro.AP
Public Class CL_cmbAcademic
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Makes sure handlers are attached only once, so repeated DataLoad calls, including those
    ''' raised by the combo's own refresh event, never wire the same event twice.
    ''' </summary>
    Private Property IsCreated As Boolean

    '建構子
    Public Sub New()
        IsCreated = False
    End Sub

    '載入
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        ' The server object is shared, so parameters left by earlier calls are cleared before
        ' @Where is added. When Where is unset, JS_IsNull supplies an empty string in its place.
        Call JS_Common.JS_SVR.SqlParaClear()
        JS_Common.JS_SVR.SqlCmdType = CommandType.StoredProcedure
        JS_Common.JS_SVR.SqlText = "CL_spAcademic_Find"
        Call JS_Common.JS_SVR.SqlParaAdd("@Where", JS_IsNull(Where, ""))
        dt = JS_Common.JS_SVR.ReturnDataTable()

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "AcademicID"
                .MenuID = "CLHA"
                .DataSource = dt
                MenuID = .MenuID

                If IsCreated = False Then
                    IsCreated = True
                    AddHandler Combo.DataRefresh, AddressOf DataLoad
                    AddHandler Combo.DataAdd, AddressOf ShowAdd
                    AddHandler Combo.DataFind, AddressOf ShowFind
                    AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        Else
            With ComboX
                .ComboID = "AcademicID"
                .MenuID = "CLHA"
                .DataSource = dt
                MenuID = .MenuID

                If IsCreated = False Then
                    IsCreated = True
                    AddHandler ComboX.DataRefresh, AddressOf DataLoad
                    AddHandler ComboX.DataAdd, AddressOf ShowAdd
                    AddHandler ComboX.DataFind, AddressOf ShowFind
                    AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        End If
    End Sub

    '按鈕事件 
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Under Option Compare Text these name matches ignore case. Any other menu item is
        ' ignored.
        Select Case sender.Name
            Case "mnuData" : Call DataLoad()
            Case "mnuAdd" : ShowAdd()
            Case "mnuFind" : ShowFind()
        End Select
    End Sub

    '找料 
    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' The list form expects the filter without its keyword. For example, a Where of "WHERE
            ' Active=1" becomes " Active=1".
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub

    '新增 
    Private Sub ShowAdd()
        Dim MenuAllow As New JS_MenuAllow
        With MenuAllow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            .AllowLoad()
            ' If the user lacks run permission for this menu, the add form is never opened.
            If .IsRun = False Then
                Exit Sub
            End If
        End With
        '找資料
        Dim frm As New CL_frmAcademic
        With frm
            .MenuAllow = MenuAllow
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The reload comes first so the new row is already in the data source when the
                ' combo is set to its ID.
                If .IsHasNew Then DataLoad()
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
                End If
            End If
        End With
    End Sub
End Class
