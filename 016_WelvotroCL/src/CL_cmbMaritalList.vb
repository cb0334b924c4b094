' Loads marital status options into a lookup combo from a stored procedure, using Where as the
' filter. It also answers the combo's refresh, add, find and menu events. One of Combo or ComboX
' must be assigned before DataLoad; ComboX takes priority when both are set. DataLoad also stores
' the MenuID that the find list and the permission check depend on, so those dialogs work only
' after a load.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports Welvotro.AP
Public Class CL_cmbMaritalList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    ''' <summary>
    ''' Set on the first DataLoad so event handlers are never attached more than once.
    ''' </summary>
    Private Property IsCreated As Boolean

    '建構子
    Public Sub New()
        IsCreated = False
    End Sub

    '載入
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        ' Because the server object is shared, earlier parameters are cleared first. An unset
        ' Where reaches the procedure as an empty string through JS_IsNull.
        Call JS_Common.JS_SVR.SqlParaClear()
        JS_Common.JS_SVR.SqlCmdType = CommandType.StoredProcedure
        JS_Common.JS_SVR.SqlText = "CL_spMaritalList_Find"
        Call JS_Common.JS_SVR.SqlParaAdd("@Where", JS_IsNull(Where, ""))
        dt = JS_Common.JS_SVR.ReturnDataTable()

        ' Combo is touched only when ComboX is Nothing, so exactly one branch configures and wires
        ' a control.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "MaritalID"
                .MenuID = "CLHM"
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
                .ComboID = "MaritalID"
                .MenuID = "CLHM"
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
        ' Names are compared case-insensitively because of Option Compare Text.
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
            ' Strips the keyword before passing the filter on, so "WHERE Code<>'X'" becomes "
            ' Code<>'X'".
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
            ' Stops before the form opens when the permission load reports no run right.
            If .IsRun = False Then
                Exit Sub
            End If
        End With
        '找資料
        Dim frm As New CL_frmMaritalList
        With frm
            .MenuAllow = MenuAllow
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Reloads before assigning the ID so a freshly added entry exists in the list when
                ' it is selected.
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
