' Loads lookup lists through the shared JS_SVR stored-procedure runner and binds each result as
' the DataSource of a JS_Combo or JS_ComboX, setting ComboID to the key column and hiding the
' menu. Each class checks ComboX first, so Combo is used only when ComboX is Nothing and must then
' be set. AP_cmbSystemList reads one table into JS_dtSystem once and filters it in memory per
' FilterID. The other classes query on every DataLoad call, and the branch, period and transaction
' lists hook the combo's DataRefresh event back to DataLoad so the combo can reload itself. Option
' Compare Text makes the Select Case string matches below case-insensitive.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AP_cmbSystemList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property FilterID As String

    'Nạp dữ liệu vào DataResource
    Private Sub SysLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spSystemList_Get"
            .SqlParaClear()
            .SqlParaAdd("@FilterID", "")
            .SqlParaAdd("@LangID", JS_LangID)
            JS_dtSystem = .ReturnDataTable
        End With
    End Sub

    'Lọc dữ liệu
    Public Sub DataLoad()
        ' The cache is filled only while JS_dtSystem is Nothing; once loaded it is not read again
        ' here, so its rows stay in the language that JS_LangID had at the first load.
        If JS_dtSystem Is Nothing Then SysLoad()
        ' Keeps rows whose FilterID column equals this instance's FilterID; Equals is an ordinal,
        ' case-sensitive comparison that Option Compare Text does not affect, unlike the Select
        ' Case below.
        Dim dt As DataTable = JS_Linq2Table((From row In JS_dtSystem Where row.Field(Of String)("FilterID").Equals(FilterID) Select row), JS_dtSystem)
        ' For "iData", CodeID 0 and 2 are passed to JS_DelRow unless JS_SetupAP.IsDual is True;
        ' for "iBook", CodeID 1 is passed; any other FilterID keeps all of its filtered rows.
        Select Case FilterID
            Case "iData"
                If JS_SetupAP.IsDual = False Then
                    JS_DelRow(dt, "CodeID", "0", 4)
                    JS_DelRow(dt, "CodeID", "2", 4)
                End If
            Case "iBook"
                JS_DelRow(dt, "CodeID", "1", 4)
        End Select
        ' MenuID is left blank here, unlike the branch and period lists, which set a menu code.
        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "FilterID"
                .MenuID = ""
                .DataSource = dt
            End With
        Else
            With ComboX
                .IsMenuHide = True
                .ComboID = "FilterID"
                .MenuID = ""
                .DataSource = dt
            End With
        End If
    End Sub

    'Xóa đối tượng khi không cho lập sổ
    Public Sub RowRemove(id As String)
        'xóa đối tượng không còn phù hợp
        Dim dt As DataTable
        If ComboX Is Nothing Then dt = TryCast(Combo.DataSource, DataTable) Else dt = TryCast(ComboX.DataSource, DataTable)
        Dim filter As String = "CodeID='" & id & "'"
        ' Select returns a separate array, so removing its rows inside the loop leaves the array
        ' being enumerated unchanged, whereas removing rows while enumerating dt.Rows itself would
        ' throw.
        Dim dr() As DataRow = dt.Select(filter)
        If dr.Count > 0 Then
            For Each r As DataRow In dr
                dt.Rows.Remove(r)
            Next
        End If
    End Sub
End Class

''' <summary>
''' With IsAllow True (the default) the list comes from AD_spBranchList_Allow for JS_LoginID under
''' MenuID and iMRP; with IsAllow False it comes from AD_spBranchList_Find using the raw Where text.
''' </summary>
Public Class AD_cmbBranchList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property IsAllow As Boolean = True
    Public Property iMRP As Byte = 0
    Public Property Where As String = ""
    Public Property MenuID As String = "ADB"
    ''' <summary>
    ''' Guards the one-time event wiring: without it every DataLoad, including those started by
    ''' DataRefresh itself, would add another handler, and each refresh would then reload once more
    ''' per earlier call.
    ''' </summary>
    Private Property IsCreated As Boolean = False
    'Đọc dữ liệu
    Public Overridable Sub DataLoad()
        Dim dt As DataTable = New DataTable
        If IsAllow Then
            With JS_SVR
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spBranchList_Allow"
                .SqlParaAdd("@UserID", JS_LoginID)
                .SqlParaAdd("@MenuID", MenuID)
                .SqlParaAdd("@iMRP", iMRP)
                dt = .ReturnDataTable
            End With
        Else
            With JS_SVR
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spBranchList_Find"
                .SqlParaAdd("@Where", Where)
                dt = .ReturnDataTable
            End With
        End If
        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "BranchID"
                .MenuID = MenuID
                .DataSource = dt
            End With
            ' Handlers attach to whichever control is in use on the first call, so switching
            ' between Combo and ComboX later leaves them on the first one.
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .IsMenuHide = True
                .ComboID = "BranchID"
                .MenuID = MenuID
                .DataSource = dt
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender.Name is resolved late-bound at run time; a menu item named mnuData, in any letter
    ''' case under Option Compare Text, reloads the list, and other items are ignored.
    ''' </summary>
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
        End Select
    End Sub
End Class

''' <summary>
''' Queried fresh on every DataLoad and bound only to Combo, with no ComboX branch and no
''' DataRefresh hook.
''' </summary>
Public Class AD_cmbModuleList
    Public Property Combo As JS_Combo
    Public Property Where As String
    'Đọc dữ liệu
    Public Overridable Sub DataLoad()
        Dim dt As DataTable = New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spModuleList_Find"

            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With
        With Combo
            .IsMenuHide = True
            .ComboID = "ModuleID"
            .MenuID = ""
            .DataSource = dt
        End With
    End Sub
End Class

''' <summary>
''' iRange (default 0) and iPeriodic (default 1) go to AD_spPeriodList; binding uses MenuID "ADF",
''' and DataRefresh is hooked once through IsCreated.
''' </summary>
Public Class AD_cmbPeriodList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property iRange As Byte = 0
    Public Property iPeriodic As Byte = 1
    Private Property IsCreated As Boolean = False
    'Đọc dữ liệu
    Public Overridable Sub DataLoad()
        Dim dt As DataTable = New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spPeriodList"
            .SqlParaAdd("@iRange", iRange)
            .SqlParaAdd("@iPeriodic", iPeriodic)
            dt = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "PeriodID"
                .MenuID = "ADF"
                .DataSource = dt
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
            End If
        Else
            With ComboX
                .IsMenuHide = True
                .ComboID = "PeriodID"
                .MenuID = "ADF"
                .DataSource = dt
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
            End If
        End If
    End Sub
End Class

''' <summary>
''' Filtered by Where and JS_LangID; unlike the other classes it leaves the combo's MenuID as it
''' already was.
''' </summary>
Public Class AD_cmbTransList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property IsCreated As Boolean = False
    'Đọc dữ liệu
    Public Overridable Sub DataLoad()
        Dim dt As DataTable = New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransList_Find"

            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            .SqlParaAdd("@LangID", JS_LangID)
            dt = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "TransID"
                .DataSource = dt
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
            End If
        Else
            With ComboX
                .IsMenuHide = True
                .ComboID = "TransID"
                .DataSource = dt
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
            End If
        End If
    End Sub
End Class
