' Loads orders from other modules and their item rows so that goods can be issued or received
' against them. TransID1 names the source order type and picks both the find and the item
' procedure. TransID2 is the issue or receive code, and TransIV narrows the PO and MO/OO choices.
' Select Case follows Option Compare Text, but the String.Equals checks below stay case-sensitive.
Option Compare Text
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports System.Data.SqlClient
Imports Welvotro.Libs

Imports Welvotro.Libs.JS_FunSql

''' <summary> Create Issue/Receive Goods from other module </summary>
Public Class IM_clsRequireGet
    Property SessionID As String
    Property TransID1 As String
    Property TransID2 As String
    Property TransIV As String
    Property ListData As New DataTable
    Property ListBind As New BindingSource
    Property ItemData As New DataTable
    Property ProductData As New DataTable
    ''' <summary> Create new object with SessionID </summary>
    Sub New()
        SessionID = JS_NewID()
    End Sub
    Sub ListLoad(where As String)
        With JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            Select Case TransID1
                Case "EO"
                    .SqlText = "EM_spOrder_Find"
                Case "SO"
                    .SqlText = "SM_spOrder_Find"
                Case "PO"
                    .SqlText = "PM_spOrder_Find"
                Case "MO", "OO"
                    .SqlText = "MM_spOrder_Find"
            End Select
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary> Create New and Read Require item </summary>
    Sub Item_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            Select Case TransID1
                Case "EO"
                    .SqlText = "IM_spRequireItem_SEO"
                Case "SO"
                    ' Equals needs TransID2 to be set, because calling it on Nothing throws. SO
                    ' with TransID2 IS runs SSI; any other code, such as IR, runs RST.
                    If TransID2.Equals("IS") Then
                        .SqlText = "IM_spRequireItem_SSI"
                    Else
                        .SqlText = "IM_spRequireItem_RST"
                    End If

                Case "PO"
                    ' TransIV IT comes first: PO with TransIV IT runs OSS whatever TransID2 holds.
                    ' Otherwise TransID2 IR runs RPI and any other value runs SPT.
                    If TransIV.Equals("IT") Then
                        .SqlText = "IM_spRequireItem_OSS"
                    Else
                        If TransID2.Equals("IR") Then
                            .SqlText = "IM_spRequireItem_RPI"
                        Else
                            .SqlText = "IM_spRequireItem_SPT"
                        End If
                    End If

                Case "MO", "OO"
                    ' The ME/OE, MI/OI and MF/OF pairs also send @TransRQ with TransID1, so one
                    ' procedure serves both MO and OO. OT sends no @TransRQ, and a TransIV not
                    ' listed here sets no procedure.
                    Select Case TransIV
                        Case "ME", "OE"
                            .SqlText = "IM_spRequireItem_SME"
                            .SqlParaAdd("@TransRQ", TransID1)
                        Case "MI", "OI"
                            .SqlText = "IM_spRequireItem_RMI"
                            .SqlParaAdd("@TransRQ", TransID1)
                        Case "MF", "OF"
                            .SqlText = "IM_spRequireItem_RMF"
                            .SqlParaAdd("@TransRQ", TransID1)
                        Case "OT"
                            .SqlText = "IM_spRequireItem_SOT"
                    End Select
            End Select
            ' These three parameters are added after any branch-specific ones, in every case.
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID2)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Fills ProductData from a manufacturing order procedure keyed by SessionID and TransID1, and
    ''' leaves ItemData unchanged.
    ''' </summary>
    Sub Product_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spOrderM_CM1"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransRQ", TransID1)
            ProductData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Writes into ItemData, the same table Item_Get fills, so whichever of the two runs last
    ''' decides which rows it holds.
    ''' </summary>
    Sub Material_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "MM_spOrderM_CM2"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransIV", TransIV)
            .SqlParaAdd("@MRowID", "")
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
End Class
