' Loads sex options into a lookup combo through a stored procedure, using Where as the filter, and
' answers the combo's refresh, add, find and menu events. The caller assigns Combo or ComboX and
' then calls DataLoad; ComboX is preferred when both are present. The MenuID captured during
' DataLoad feeds both the find list and the permission check, so it must be set by a load before
' either dialog runs. Each dialog then writes its resulting ID into the active combo.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports Welvotro.AP
Public Class CL_cmbSexList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Becomes True on the first DataLoad so event handlers are wired only once, no matter how
    ''' often data is reloaded.
    ''' </summary>
    Private Property IsCreated As Boolean

    '建構子
    Public Sub New()
        IsCreated = False
    End Sub

    '載入
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        ' Clears parameters left on the shared server object before @Where is added. JS_IsNull
        ' supplies an empty string when Where is unset.
        Call JS_Common.JS_SVR.SqlParaClear()
        JS_Common.JS_SVR.SqlCmdType = CommandType.StoredProcedure
        JS_Common.JS_SVR.SqlText = "CL_spSexList_Find"
        Call JS_Common.JS_SVR.SqlParaAdd("@Where", JS_IsNull(Where, ""))
        dt = JS_Common.JS_SVR.ReturnDataTable()

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "SexID"
                .MenuID = "CLHS"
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
                .ComboID = "SexID"
                .MenuID = "CLHS"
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
        ' Menu names match without regard to case under Option Compare Text; unmatched items are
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
            ' The list form receives the filter without its keyword, so "WHERE Valid=1" becomes "
            ' Valid=1".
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
            ' No permission to run this menu means the add form is skipped.
            If .IsRun = False Then
                Exit Sub
            End If
        End With
        '找資料
        Dim frm As New CL_frmSexList
        With frm
            .MenuAllow = MenuAllow
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Reloading before the assignment puts a newly added row into the data source, so
                ' setting the combo to its ID can find it.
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
