' Binds a combo box to unit-of-measure rows and routes its refresh, add and find events back into
' this object. The constructor fills the shared JS_dtUnit only when it is still Nothing, so the
' first instance pays for the query and later ones reuse the table. Loading and binding are split:
' DataLoad queries CL_spItemUM_Find with Where and hands the result to DataSet. DataSet binds any
' table, sets the private MenuID ("CLIU") and attaches the handlers once. Because DataRefresh is
' wired to DataLoad, a refresh replaces a caller-supplied table with the procedure's result.
Option Compare Text

Imports Welvotro.AD
Imports Welvotro.Libs
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Welvotro.AP

''' <summary>
''' ItemUM.
''' </summary>
Public Class CL_cmbItemUM

#Region " Properties & Variables "

    Public Property Combo As JS_Combo

    Public Property ComboX As JS_ComboX

    Public Property Where As String

    Private Property MenuID As String

    Private Property IsCreated As Boolean = False

#End Region

    ''' <summary>Fills the shared JS_dtUnit that callers read right after New.</summary>
    Public Sub New()
        If JS_dtUnit Is Nothing Then
            With JS_SVR
                .SqlParaClear()
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "CL_spItemUM_Find"
                ' Where cannot be set yet when New runs, even through a With initializer, so this
                ' cache always holds only unlocked units regardless of the instance's filter.
                .SqlParaAdd("@Where", " WHERE (IsLocked=0)")
                JS_dtUnit = .ReturnDataTable
            End With
        End If
    End Sub

    Public Overridable Sub DataLoad()
        Dim dt As New DataTable()

        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemUM_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            dt = .ReturnDataTable
        End With
        ' Binding goes through DataSet, so both paths keep the same ComboID, MenuID and handler
        ' setup.
        DataSet(dt)
    End Sub

    ''' <summary>Binds a table the caller already holds (e.g. a filtered copy of the shared list); refresh reloads through the procedure.</summary>
    Public Sub DataSet(dt As DataTable)

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "UMID"
                .MenuID = "CLIU"
                .DataSource = dt

                MenuID = .MenuID
            End With

            ' Handlers attach on the first bind only, whether that came from DataLoad or a direct
            ' DataSet call.
            If Not IsCreated Then
                IsCreated = True

                ' Refresh always goes back to the procedure, never to the table first passed to
                ' DataSet.
                AddHandler Combo.DataRefresh, AddressOf DataLoad
                AddHandler Combo.DataAdd, AddressOf ShowAdd
                AddHandler Combo.DataFind, AddressOf ShowFind

                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "UMID"
                .MenuID = "CLIU"
                .DataSource = dt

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

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Late-bound Name lookup; a sender without Name fails at run time, and unknown names do
        ' nothing.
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
        Dim objForm As New AP_frmPrintListed

        With objForm
            .Listed.IsMultiSelect = False

            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID

            ' Every WHERE in the text is removed, case-insensitively, leaving the bare condition
            ' as the list's exclusion.
            .Listed.Except = Replace(Where, "WHERE", "")

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With

    End Sub

    Private Sub ShowAdd()
        Dim objAllow As New JS_MenuAllow

        With objAllow
            .MenuID = MenuID
            .UserID = JS_LoginID
            .BranchID = "%"
            .AllowLoad()

            If Not .IsRun Then
                Exit Sub
            End If

            Dim objForm As New CL_frmItemUM

            With objForm
                .MenuAllow = objAllow

                ' IsHasNew triggers a reload through DataLoad, which rebinds from the procedure
                ' even if the combo was first filled by DataSet.
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If .IsHasNew Then
                        DataLoad()
                    End If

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
