Option Compare Text
Imports Welvotro.SVR
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports Welvotro.Libs
''' <summary>
''' Fills a branch picker. With IsAllow set, it lists the branches the login user may open under
''' MenuID and iMRP. Otherwise it lists branches that match Where.
''' </summary>
Public Class AD_cmbBranchList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property IsAllow As Boolean = True
    Public Property iMRP As Byte = 0
    Public Property Where As String = ""
    Public Property MenuID As String = "ADB"
    Private Property IsCreated As Boolean = False

    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim BranchData As New DataTable
        If IsAllow = True Then
            With JS_Common.JS_SVR
                ' The same JS_Common.JS_SVR object serves every loader here, so parameters left
                ' over from the previous command are cleared first.
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spBranchList_Allow"
                .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
                .SqlParaAdd("@MenuID", MenuID)
                .SqlParaAdd("@iMRP", iMRP)
                BranchData = .ReturnDataTable()
            End With
        Else
            With JS_Common.JS_SVR
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AD_spBranchList_Find"
                .SqlParaAdd("@Where", JS_IsNull(Where, ""))
                BranchData = .ReturnDataTable()
            End With
        End If

        ' ComboX wins when both are set. When ComboX is Nothing, Combo must be set, or the first
        ' property assignment throws.
        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "BranchID"
                .MenuID = MenuID
                .DataSource = BranchData
            End With
            ' DataLoad runs again on every refresh. Without this flag, each run would add another
            ' handler, and one refresh would then reload several times. The flag is per instance,
            ' so a Combo assigned after the first load gets no handlers.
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
                .DataSource = BranchData
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Option Compare Text makes this match case-insensitive. Name is late-bound, so a sender
        ' without a Name member throws at run time. Items other than mnuData are ignored.
        Select Case sender.Name
            Case "mnuData" : DataLoad()
        End Select
    End Sub
End Class

''' <summary>
''' Module picker with a blank MenuID and no refresh handler. Combo must be set.
''' </summary>
Public Class AD_cmbModuleList
    Public Property Combo As JS_Combo
    Public Property Where As String

    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim BranchData As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spModuleList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            BranchData = .ReturnDataTable()
        End With

        With Combo
            .IsMenuHide = True
            .ComboID = "ModuleID"
            .MenuID = ""
            .DataSource = BranchData
        End With

    End Sub
End Class

Public Class AD_cmbUserList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String = "ADU"
    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim UserData As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            UserData = .ReturnDataTable()
        End With

        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "UserID"
                .MenuID = MenuID
                .DataSource = UserData
            End With
            ' Removing first keeps exactly one subscription however often DataLoad runs.
            ' RemoveHandler does nothing when no handler is attached.
            RemoveHandler Combo.DataRefresh, AddressOf DataLoad
            AddHandler Combo.DataRefresh, AddressOf DataLoad
        Else
            With ComboX
                .IsMenuHide = True
                .ComboID = "UserID"
                .MenuID = MenuID
                .DataSource = UserData
            End With
            RemoveHandler ComboX.DataRefresh, AddressOf DataLoad
            AddHandler ComboX.DataRefresh, AddressOf DataLoad
        End If
    End Sub
End Class
''' <summary>
''' Period picker. iRange and iPeriodic go to the procedure unchanged, and the menu is always ADF.
''' </summary>
Public Class AD_cmbPeriodList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property iRange As Byte = 0
    Public Property iPeriodic As Byte = 1
    Private Property IsCreated As Boolean = False
    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim PeriodData As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spPeriodList"
            .SqlParaAdd("@iRange", iRange)
            .SqlParaAdd("@iPeriodic", iPeriodic)
            PeriodData = .ReturnDataTable()
        End With

        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "PeriodID"
                .MenuID = "ADF"
                .DataSource = PeriodData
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
                .DataSource = PeriodData
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
            End If
        End If
    End Sub
End Class

''' <summary>
''' MenuID is not assigned here, so the combo keeps whatever value it already had.
''' </summary>
Public Class AD_cmbTransList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim tblData As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            tblData = .ReturnDataTable()
        End With

        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "TransID"
                .DataSource = tblData
            End With
            ' Remove-then-add keeps a single refresh handler across repeated loads.
            RemoveHandler Combo.DataRefresh, AddressOf DataLoad
            AddHandler Combo.DataRefresh, AddressOf DataLoad
        Else
            With ComboX
                .IsMenuHide = True
                .ComboID = "TransID"
                .DataSource = tblData
            End With
            RemoveHandler ComboX.DataRefresh, AddressOf DataLoad
            AddHandler ComboX.DataRefresh, AddressOf DataLoad
        End If
    End Sub
End Class

''' <summary>
''' Automatic-entry picker. It follows the same Combo/ComboX rule and the same single-handler
''' pattern as the transaction list.
''' </summary>
Public Class AP_cmbAuto
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim tblData As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spAuto_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            tblData = .ReturnDataTable()
        End With

        If ComboX Is Nothing Then
            With Combo
                .IsMenuHide = True
                .ComboID = "AutoID"
                .DataSource = tblData
            End With
            RemoveHandler Combo.DataRefresh, AddressOf DataLoad
            AddHandler Combo.DataRefresh, AddressOf DataLoad
        Else
            With ComboX
                .IsMenuHide = True
                .ComboID = "AutoID"
                .DataSource = tblData
            End With
            RemoveHandler ComboX.DataRefresh, AddressOf DataLoad
            AddHandler ComboX.DataRefresh, AddressOf DataLoad
        End If
    End Sub
End Class
