' Fills the user and automatic-entry pickers from stored procedures, filtered by the Where text,
' and binds the results to them. Each class works with either a JS_Combo or a JS_ComboX and uses
' ComboX when it is set. Each also hooks its own DataLoad to the control's DataRefresh event, so a
' refresh reruns the query. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text
Imports Welvotro.SVR
Imports Welvotro.AP
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports Welvotro.Libs
Public Class AD_cmbUserList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String = "ADU"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' One of Combo or ComboX must be assigned before calling; with both Nothing, the Combo branch
    ''' dereferences Nothing and throws.
    ''' </summary>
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
            ' Removing before adding keeps exactly one subscription, because each refresh calls
            ' DataLoad again and would otherwise add a further handler.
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
''' Automatic-entry picker. It follows the same Combo/ComboX rule and the same single-handler
''' pattern as the user list.
''' </summary>
Public Class AP_cmbAuto
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Unlike the user list, this assigns no MenuID, and because DataLoad is Overridable, the
    ''' handler added below targets the most derived override.
    ''' </summary>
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
