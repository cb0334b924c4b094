' Fills an auto lookup combo from a stored procedure filtered by Where and lets it reload on
' demand. It wires only the refresh and menu events, so it offers no add or find dialog. ComboX is
' used when set; otherwise Combo is used.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports Welvotro.AP
Public Class CL_cmbAutoList
    Public Property Combo As JS_Combo
    Public Property ComboX As JS_ComboX
    Public Property Where As String
    Private Property MenuID As String
    Private Property IsCreated As Boolean

    '建構子
    Public Sub New()
        IsCreated = False
    End Sub

    '載入
    Public Overridable Sub DataLoad()
        Dim dt As New DataTable

        ' Clears parameters left on the shared server object before @Where is added.
        Call JS_Common.JS_SVR.SqlParaClear()
        JS_Common.JS_SVR.SqlCmdType = CommandType.StoredProcedure
        JS_Common.JS_SVR.SqlText = "CL_spAuto_Find"
        Call JS_Common.JS_SVR.SqlParaAdd("@Where", JS_IsNull(Where, ""))
        dt = JS_Common.JS_SVR.ReturnDataTable()

        If ComboX Is Nothing Then
            With Combo
                .ComboID = "AutoID"
                .MenuID = "CLW1"
                .DataSource = dt
                MenuID = .MenuID

                ' Handlers are attached only on the first load; later DataLoad calls just replace
                ' the data source.
                If IsCreated = False Then
                    IsCreated = True
                    AddHandler Combo.DataRefresh, AddressOf DataLoad
                    AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        Else
            With ComboX
                .ComboID = "AutoID"
                .MenuID = "CLW1"
                .DataSource = dt
                MenuID = .MenuID

                If IsCreated = False Then
                    IsCreated = True
                    AddHandler ComboX.DataRefresh, AddressOf DataLoad
                    AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
                End If
            End With
        End If
    End Sub

    '按鈕事件 
    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        ' Only mnuData is handled, and it is matched without regard to case under Option Compare
        ' Text. Any other menu item does nothing.
        Select Case sender.Name
            Case "mnuData" : Call DataLoad()
        End Select
    End Sub

End Class
