' Fills a shift picker, a JS_Combo or a JS_ComboX, from the HT_spShiftList_Find stored procedure,
' filtered only by Where. DataLoad binds the rows and stamps the picker with a fixed menu ID, then
' keeps the value the picker reports back. It subscribes to the picker's refresh, find and menu
' events only once. ShowFind reuses that stored menu ID for its search dialog and writes the
' chosen ID back to the picker.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs
Imports Welvotro.AP
Imports System.Windows.Forms

Public Class HT_cmbShiftList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX

    Public Property Where As String
    ''' <summary>
    ''' Set only by DataLoad from the picker's MenuID, so ShowFind depends on DataLoad having run
    ''' first.
    ''' </summary>
    Private Property MenuID As String
    Private Property IsCreated As Boolean = False

#Region "Public Functions"

    Public Sub New()

    End Sub

    Public Overridable Sub DataLoad()
        Dim dtb As New DataTable
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spShiftList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dtb = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ShiftID"
                .MenuID = "HT41"
                .DataSource = dtb
                MenuID = .MenuID
            End With
            ' Prevents duplicate handlers, since refresh events call DataLoad again.
            If IsCreated = False Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataFind, AddressOf ShowFind
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ShiftID"
                .MenuID = "HT41"
                .DataSource = dtb
                MenuID = .MenuID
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
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            ' mnuAdd leaves without any action, the same as any name not listed.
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
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            .Listed.Except = Replace(Where, "WHERE", "")
            ' Cancelling the dialog leaves the picker's current value unchanged.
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
