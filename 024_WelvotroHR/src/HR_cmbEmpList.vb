' Fills an employee picker, either a JS_Combo or a JS_ComboX, from the HR_spEmpList_Find stored
' procedure and connects the picker back to this class. DataLoad fetches rows filtered by the
' login user, MenuID and Where, then binds them. On its first run it also subscribes to the
' picker's refresh, find and menu events. Those events either call DataLoad again or open a
' single-select search dialog, and the ID chosen there becomes the picker's value.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs
Imports System.Data.SqlClient
Imports System.Linq
Imports Welvotro.AP

Public Class HR_cmbEmpList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX

    Public Property Where As String
    Public Property MenuID As String = "HRE"
    Private Property IsCreated As Boolean = False

#Region "Public Functions"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Set Combo or ComboX before the first call; when ComboX is set it is used and Combo is
    ''' ignored. A Nothing Where is sent as an empty string.
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim dtb As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpList_Find"
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dtb = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "EmpID"
                ' On this path the picker uses the caller-set MenuID, and that value is written
                ' back to MenuID. Later loads then send the same value.
                .MenuID = MenuID
                .DataSource = dtb
                MenuID = .MenuID
            End With
            ' DataLoad runs again on every refresh, so this flag keeps the handlers from being
            ' added twice and each action from firing more than once.
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "EmpID"
                ' On this path too, a caller-set MenuID reaches the picker.
                .MenuID = MenuID
                .DataSource = dtb
            End With
            If IsCreated = False Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad
                AddHandler ComboX.DataFind, AddressOf ShowFind
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If

    End Sub

#End Region

#Region "Private"

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Name is read late-bound, and Option Compare Text makes these matches case-insensitive;
        ' names not listed here do nothing.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                Exit Sub
            Case "mnuFind"
                ShowFind()

        End Select
    End Sub

    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            ' The list, filter and menu IDs are fixed here, so a changed MenuID property does not
            ' reach the search dialog.
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.MenuID = "HRE"
            ' For Where = "WHERE DeptID = 5" this passes " DeptID = 5", the clause without its
            ' keyword.
            .Listed.Except = Replace(Where, "WHERE", "")
            If .ShowDialog = DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub
#End Region

End Class
