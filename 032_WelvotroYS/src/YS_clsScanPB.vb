' Handles packing by box through four stored procedures that share PackID. PackGet fills ListData
' for PackID, StoreID2 and PONo. BoxLoad fills BoxData for SessionID and PackID. BoxScan sends one
' barcode for the same session and pack, and PackSave stores the pack with Remark. PackGet and
' BoxScan report problems through an ErrorMsg column in a single-row result, and BoxScan leaves
' BoxData untouched, so BoxBind shows a scan's outcome only after BoxLoad runs again.
Imports System.Windows.Forms
Imports Welvotro.Libs

Public Class YS_clsScanPB
    Public Property MenuID As String = ""
    Public Property SessionID As String = ""

    Public Property StoreID2 As String = ""
    Public Property PackID As String = ""

    Public Property PONo As String = ""
    Public Property Remark As String = ""

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Property BoxData As New DataTable
    Public Property BoxBind As New BindingSource

    Public Function PackGet() As String
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScanPB_Get"
            .SqlParaClear()
            .SqlParaAdd("@PackID", PackID)
            .SqlParaAdd("@StoreID2", StoreID2)
            .SqlParaAdd("@PONo", PONo)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
        ' Exactly one row is read as a message row, and its ErrorMsg is returned. Zero or several
        ' rows give "": three rows, for example, return "" and stay listed.
        If ListBind.Count = 1 Then
            Return CStr(ListData.Rows(0).Item("ErrorMsg"))
        End If

        Return ""
    End Function
    Public Function PackSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScanPB_Save"
            .SqlParaClear()
            .SqlParaAdd("@PackID", PackID)
            .SqlParaAdd("@StoreID2", StoreID2)
            .SqlParaAdd("@Remark", Remark)
            .SqlParaAdd("@MenuID", "YST")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function

    Public Sub BoxLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScanPB_Load"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PackID", PackID)
            ' Replacing BoxData and rebinding BoxBind discards the previous box rows and cursor.
            BoxData = .ReturnDataTable
            BoxBind.DataSource = BoxData
        End With
    End Sub
    Public Function BoxScan(ByVal barcode As String) As String
        Dim msg As String = ""
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YS_spScanPB_Scan"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PackID", PackID)
            .SqlParaAdd("@Barcode", barcode)
            Dim tbl As DataTable = .ReturnDataTable
            ' Any count other than one, including zero, leaves msg as "".
            If tbl.Rows.Count = 1 Then
                msg = CStr(tbl.Rows(0)("ErrorMsg"))
            End If
        End With
        Return msg
    End Function

End Class
