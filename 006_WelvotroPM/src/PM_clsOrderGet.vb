' Fetches order search lists and order item rows from stored procedures, with TransID1 choosing
' which procedure runs. Option Compare Text makes those Select Case matches case-insensitive, so
' "po" selects the same procedure as "PO". Every method reconfigures the shared JS_Common.JS_SVR
' and clears its parameters before adding its own. Each item method replaces ItemData with the
' returned table, and ListLoad also rebinds ListBind to its new ListData.
Option Compare Text

Imports Welvotro.Libs

Public Class PM_clsOrderGet
    Public Property SessionID As String = JS_Funs.JS_NewID
    Public Property TransID1 As String
    ''' <summary>
    ''' Sent to the server only when TransID1 is "PC".
    ''' </summary>
    Public Property ObjectID As String = ""

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable
    Private Property TransID2 As String = "PO"

    Public Sub New()

    End Sub

#Region "Order"

    Public Sub ListLoad(where As String)
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure

            Select Case Me.TransID1
                Case "SO" : .SqlText = "SM_spOrder_Find"
                Case "PO" : .SqlText = "PM_spOrder_Find"
                Case "MP" : .SqlText = "MM_spMaster_Find"
                Case "PR" : .SqlText = "PM_spRequest_Find"
                Case "PC" : .SqlText = "PM_spCompare_Find"
            End Select

            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Me.TransID2)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ' The BindingSource object stays the same, and only its DataSource changes to the new
            ' table.
            Me.ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' IsAll reaches the server only in the "MP" case; the other item procedures never receive it.
    ''' </summary>
    Public Sub Item_Get(Optional ByVal IsAll As Boolean = False)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()

            Select Case Me.TransID1
                Case "SO"
                    .SqlText = "PM_spOrderItem_GSO"
                Case "PO"
                    .SqlText = "PM_spOrderItem_GPO"
                Case "MP"
                    .SqlText = "PM_spOrderItem_GMP"
                    ' Type-specific parameters are added before the common @SessionID and @IsLoad
                    ' pair that every case sends.
                    .SqlParaAdd("@IsAll", IsAll)
                Case "PR"
                    .SqlText = "PM_spOrderItem_GPR"
                Case "PC"
                    .SqlText = "PM_spOrderItem_GPC"
                    .SqlParaAdd("@ObjectID", Me.ObjectID)
            End Select

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    Public Sub ItemCSO_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()

            .SqlText = "PM_spOrderItem_CSO"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsCalc", 1)
            ItemData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
