' Wraps a JS_Combo or JS_ComboX with a list loaded from the server. DataLoad runs a stored
' procedure, fills whichever control is in use (ComboX when set, otherwise Combo), and sets its
' ComboID and MenuID. On its first call DataLoad also subscribes the class to the control's
' events, guarded by IsCreated so that repeated reloads add no duplicate handlers. HR_cmbAllowance
' reloads on refresh requests. HR_cmbFoods and HI_cmbWards answer find requests with a
' single-choice list form whose pick is written back to the control. Option Compare Text makes the
' comparisons of menu item names case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class HR_cmbAllowance
#Region "Property"
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String = "HRA"
    Private Property IsCreated As Boolean = False
#End Region
    Public Overridable Sub DataLoad()
        Dim dt2 As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowance_Find"
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' A Nothing Where is sent as an empty string, along with the login user and the fixed
            ' MenuID HRA.
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            dt2 = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "AllowanceID"
                .MenuID = MenuID
                .DataSource = dt2
            End With
            ' Handlers are attached once, and only to the control in use at the first call; a
            ' control assigned afterward is left unwired.
            If IsCreated = False Then
                IsCreated = True
                ' A DataRefresh from the combo runs DataLoad again, which reassigns the data
                ' source without adding handlers.
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "AllowanceID"
                .MenuID = MenuID
                .DataSource = dt2
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' sender.Name is resolved by late binding, so the sender must expose a Name member; mnuAdd
        ' is matched but does nothing.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
        End Select
    End Sub
End Class
Public Class HR_cmbFoods
#Region "Property"
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False
#End Region
    Public Overridable Sub DataLoad()
        Dim dt2 As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spFoodsList_Find"
            .SqlParaAdd("@Where", JS_Funs.JS_IsNull(Where, ""))
            dt2 = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "FoodsID"
                .MenuID = "HRFL"
                .DataSource = dt2
                ' MenuID is read back from the control after being set, and ShowFind relies on it,
                ' so DataLoad has to run before any find.
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                ' ShowFind takes no parameters; VB's relaxed delegate conversion lets it handle
                ' DataFind all the same.
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "FoodsID"
                .MenuID = "HRFL"
                .DataSource = dt2
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case sender.Name
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    ''' <summary>
    ''' Opens a single-select list whose list, filter and menu IDs all equal MenuID, with no
    ''' exclusions; only an OK result writes the chosen EntryID into Combo.Text or ComboX.EditValue.
    ''' </summary>
    Private Sub ShowFind()
        Dim frm As New AP.AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = ""
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub
End Class

Public Class HI_cmbWards
#Region "Property"
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False

#End Region
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            ' HI_spWards is called without parameters, so the list does not depend on Where.
            .SqlText = "HI_spWards"
            dt = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "WardsID"
                .MenuID = "HIW"
                .DataSource = dt
                ' As in HR_cmbFoods, the MenuID HIW is kept for ShowFind.
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "WardsID"
                .MenuID = "HIW"
                .DataSource = dt
                MenuID = .MenuID
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case sender.Name
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    ''' <summary>
    ''' Same flow as in HR_cmbFoods, using the HIW MenuID set by DataLoad.
    ''' </summary>
    Private Sub ShowFind()
        Dim frm As New AP.AP_frmPrintList
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = ""
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub
End Class
