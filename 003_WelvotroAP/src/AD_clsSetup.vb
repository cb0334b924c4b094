' Holds one set of setup values and moves them to and from the database through the shared JS_SVR
' command object. Each method sets the command type and text and clears parameters before adding
' its own, so no call inherits parameters from an earlier one. Data_Get fills the properties from
' one row and then advances the two document counters. Data_Del empties the whole setup table, and
' Data_Save writes back only the period IDs.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class AD_clsSetup
    Public Property BranchID As String
    Public Property CZID As String = "JSK"
    Public Property Data2nd As String
    Public Property PeriodID0 As String = JS_PeriodID
    Public Property PeriodID1 As String = JS_PeriodID
    Public Property PeriodID2 As String = JS_PeriodID
    Public Property PeriodID3 As String = JS_PeriodID
    Public Property PeriodID4 As String = JS_PeriodID
    Public Property PeriodID5 As String = JS_PeriodID
    Public Property PeriodID6 As String = JS_PeriodID
    Public Property IsMultiBranch As Boolean = False
    Public Property InvForm As String = ""
    Public Property InvSeri As String = ""
    ''' <summary>
    ''' Held as a String even though it is initialised from 0. Data_Get replaces it with the next
    ''' counter text.
    ''' </summary>
    Public Property InvNo As String = 0
    Public Property IntForm As String = ""
    Public Property IntSeri As String = ""
    Public Property IntNo As String = 0
    Public Sub Data_Get()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spSetup_Get"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            Dim tbl As DataTable = .ReturnDataTable
            ' When no row comes back, the property defaults stay in place, so CZID remains "JSK"
            ' and each period ID remains JS_PeriodID.
            If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                CZID = tbl.Rows(0).Item("CZID")
                Data2nd = tbl.Rows(0).Item("Data2nd")
                PeriodID0 = tbl.Rows(0).Item("PeriodID0")
                PeriodID1 = tbl.Rows(0).Item("PeriodID1")
                PeriodID2 = tbl.Rows(0).Item("PeriodID2")
                PeriodID3 = tbl.Rows(0).Item("PeriodID3")
                PeriodID4 = tbl.Rows(0).Item("PeriodID4")
                PeriodID5 = tbl.Rows(0).Item("PeriodID5")
                PeriodID6 = tbl.Rows(0).Item("PeriodID6")
                IsMultiBranch = tbl.Rows(0).Item("IsMultiBranch")
                InvForm = tbl.Rows(0).Item("InvForm")
                InvSeri = tbl.Rows(0).Item("InvSeri")
                InvNo = tbl.Rows(0).Item("InvNo")
                IntForm = tbl.Rows(0).Item("IntForm")
                IntSeri = tbl.Rows(0).Item("IntSeri")
                IntNo = tbl.Rows(0).Item("IntNo")
            End If
            ' Runs whether or not a row was found, turning the stored last number into the next
            ' one. For example, InvNo "41" plus 1 sends 42 to JS_Num2Text with 7. Without a row,
            ' each further call raises the value left by the previous call.
            InvNo = JS_Num2Text(InvNo + 1, 7)
            IntNo = JS_Num2Text(IntNo + 1, 7)
        End With
    End Sub
    Public Function Data_Del() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Clears every row in the table, whatever BranchID holds.
            .SqlText = "TRUNCATE TABLE AD_tblSetup"
            .SqlParaClear()
            Return .ExecNonTrans
        End With
    End Function
    Public Function Data_Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spSetup_Save"
            .SqlParaClear()
            ' Only the seven period IDs and the login ID reach the procedure. The counters, forms
            ' and series are not sent.
            .SqlParaAdd("@PeriodID0", PeriodID0)
            .SqlParaAdd("@PeriodID1", PeriodID1)
            .SqlParaAdd("@PeriodID2", PeriodID2)
            .SqlParaAdd("@PeriodID3", PeriodID3)
            .SqlParaAdd("@PeriodID4", PeriodID4)
            .SqlParaAdd("@PeriodID5", PeriodID5)
            .SqlParaAdd("@PeriodID6", PeriodID6)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
End Class
