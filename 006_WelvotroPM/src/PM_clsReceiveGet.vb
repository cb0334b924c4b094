' Fetches receive search lists and receive item rows. TransID1 chooses the stored procedure, and
' TransID2 is the transaction ID sent to the server. Option Compare Text makes those case matches
' case-insensitive. Both methods configure the shared JS_Common.JS_SVR, and each replaces ListData
' or ItemData with the returned table.
Option Compare Text

Imports Welvotro.Libs

Public Class PM_clsReceiveGet
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String
    ''' <summary>
    ''' The caller sets this. ListLoad always sends it, and Item_Get sends it only for "PO".
    ''' </summary>
    Public Property TransID2 As String
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable


    Public Sub New()

    End Sub

#Region "Receive"

    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure

            Select Case Me.TransID1
                Case "PO" : .SqlText = "PM_spOrder_Find"
                Case "PI" : .SqlText = "PM_spReceive_Find"
                ' "IS" and "IR" share one search procedure, so only TransID2 distinguishes their
                ' results.
                Case "IS", "IR" : .SqlText = "IM_spRequire_Find"
            End Select

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Me.TransID2)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ' Rebinding the existing BindingSource lets already-bound controls pick up the new
            ' rows.
            Me.ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()

            Select Case Me.TransID1
                Case "PO"
                    .SqlText = "PM_spReceiveItem_GPO"
                    ' Only the "PO" procedure gets @TransID; the other cases send just @SessionID
                    ' and @IsLoad.
                    .SqlParaAdd("@TransID", Me.TransID2)
                Case "PI"
                    .SqlText = "PM_spReceiveItem_GPI"
                Case "IR"
                    .SqlText = "PM_spReceiveItem_GIR"
                Case "IS"
                    .SqlText = "PM_spReceiveItem_GIS"
            End Select

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
