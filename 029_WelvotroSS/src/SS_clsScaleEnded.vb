' Holds the fields of one weighed identity record and saves it or prints its report through stored
' procedures. Callers fill the properties, then call Add, which sends them to
' SS_spIdentityList_Add through the shared JS_SVR command object and reads back the IdentityID the
' procedure returns. Print runs SS_prtIdentityList for a given entry and, if that succeeds, either
' shows the report or prints it. Both methods reuse JS_SVR, so each one sets the command type and
' text and clears the parameters before adding its own.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class SS_clsScaleEnded
    Public Property PackageRow As DataRow
    Public Property BranchID As String
    Public Property TransIV As String
    Public Property OrderID As String
    Public Property ObjectID As String
    Public Property EntryID As String
    Public Property StageID As String
    Public Property IsScrap As Boolean
    ' SOPackage_Scrap
    Public Property TransID As String
    Public Property SORowID As String
    Public Property RdRowID As String
    ' 1. Identity_Details
    Public Property IdentityID As String
    Public Property SessionID As String
    Public Property MachineID As String
    Public Property MachineID2 As String
    Public Property Emp1RowID As String
    Public Property Emp2RowID As String
    Public Property Emp3RowID As String
    Public Property Emp4RowID As String
    Public Property ShiftSub As String
    Public Property StoreID As String
    Public Property LocalID As String
    Public Property ViewI3ID As String
    Public Property ItemID As String
    Public Property AbcID As String
    Public Property Quantitative As Decimal
    Public Property KgGross As Decimal
    Public Property KgPack1 As Decimal
    Public Property KgPack2 As Decimal
    Public Property KgNet As Decimal
    Public Property QtyUM1 As Decimal
    Public Property QtyUM2 As Decimal
    Public Property QtyUM3 As Decimal
    Public Property IsPaused As Boolean
    Public Property ContNo As String
    Public Property WorkDate As Date
    Public Property ScanData As DataTable
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' Reset runs before ListBind is created, so a new instance starts with empty text fields, zero
    ''' amounts, IsPaused True and today's WorkDate.
    ''' </summary>
    Public Sub New()
        Reset()
        ListBind = New BindingSource
    End Sub
    ''' <summary>
    ''' PackageRow, TransIV, OrderID, EntryID, StageID, IsScrap, IdentityID and the data tables are
    ''' left untouched here.
    ''' </summary>
    Private Sub Reset()
        TransID = ""
        SORowID = ""
        RdRowID = ""
        ' Details
        ' 1. Identity_Details
        BranchID = ""
        SessionID = ""
        ObjectID = ""
        MachineID = ""
        MachineID2 = ""
        Emp1RowID = ""
        Emp2RowID = ""
        Emp3RowID = ""
        Emp4RowID = ""
        ShiftSub = ""
        StoreID = ""
        LocalID = ""
        ViewI3ID = ""
        ItemID = ""
        AbcID = ""
        Quantitative = 0
        KgGross = 0
        KgPack1 = 0
        KgPack2 = 0
        KgNet = 0
        QtyUM1 = 0
        QtyUM2 = 0
        QtyUM3 = 0
        ContNo = ""
        IsPaused = True
        WorkDate = Today
    End Sub
    Function Add(ByVal iden As String) As Boolean
        ' Both branches store iden unchanged, and iden must not be Nothing because Equals is
        ' called on it. The value goes out as @IdentityID and is then replaced by the one the
        ' procedure returns.
        If iden.Equals("") Then
            IdentityID = ""
        Else
            IdentityID = iden
        End If

        Add = False
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Add"
            ' JS_SVR is also used by Print, so parameters left from an earlier call are removed
            ' before this list is built.
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransIV)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@MachineID", MachineID)
            .SqlParaAdd("@MachineID2", MachineID2)
            .SqlParaAdd("@Emp1RowID", Emp1RowID)
            .SqlParaAdd("@Emp2RowID", Emp2RowID)
            .SqlParaAdd("@Emp3RowID", Emp3RowID)
            .SqlParaAdd("@Emp4RowID", Emp4RowID)
            .SqlParaAdd("@StoreID", StoreID)
            .SqlParaAdd("@LocalID", LocalID)
            .SqlParaAdd("@ViewI3ID", ViewI3ID)
            .SqlParaAdd("@ItemID", ItemID)
            .SqlParaAdd("@AbcID", AbcID)
            ' KgGross is not sent. @Mistakes and @PalletKg below are always 0.
            .SqlParaAdd("@Quantitative", Quantitative)
            .SqlParaAdd("@KgPack1", KgPack1)
            .SqlParaAdd("@KgPack2", KgPack2)
            .SqlParaAdd("@KgNet", KgNet)
            .SqlParaAdd("@QtyUM1", QtyUM1)
            .SqlParaAdd("@QtyUM2", QtyUM2)
            .SqlParaAdd("@QtyUM3", QtyUM3)
            .SqlParaAdd("@Mistakes", 0)
            .SqlParaAdd("@PalletKg", 0)
            .SqlParaAdd("@ContNo", ContNo)
            .SqlParaAdd("@SORowID", SORowID)
            .SqlParaAdd("@RdRowID", RdRowID)
            .SqlParaAdd("@WorkDate", WorkDate)
            .SqlParaAdd("@ShiftSub", ShiftSub)
            .SqlParaAdd("@IdentityID", IdentityID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' The result is True only when a table comes back with at least one row whose
            ' IdentityID is not empty. A missing table, zero rows or an empty ID all give False.
            Dim R As DataTable = .ReturnDataTable
            If Not R Is Nothing Then
                If R.Rows.Count > 0 Then
                    IdentityID = R.Rows(0)("IdentityID")
                    If IdentityID.Equals("") Then
                        Add = False
                    Else : Add = True
                    End If
                Else
                    Add = False
                End If
            Else
                Add = False
            End If
        End With
    End Function
    Sub Print(ByVal paraFR As JS_ParaFR)
        ' Nothing runs when iReport is 0 or no report row is given.
        If paraFR.iReport = 0 Then
            Exit Sub
        End If
        If paraFR.ReportRowID.Equals("") Then
            Exit Sub
        End If

        paraFR.ReportID = "SSB"

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_prtIdentityList"
            .SqlParaClear()
            ' The entry to print comes from paraFR.EntryID, not from this object's IdentityID.
            .SqlParaAdd("@IdentityID", paraFR.EntryID)

            .SqlParaAdd("@iReturn", paraFR.iReturn)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' Output happens only if the procedure succeeds.
            If .ExecNonTrans Then
                ' An iReport of 1 shows the report and 2 prints it with the VN language. Any other
                ' value runs the procedure but produces no output.
                If paraFR.iReport = 1 Then
                    FR_MenuFR.ReportShow(paraFR)
                ElseIf paraFR.iReport = 2 Then
                    Dim R = New FR_clsPrint
                    With R
                        .InfoFR.FRField.MRowID = paraFR.ReportRowID
                        .ParaFR = paraFR
                        .LangID = "VN"
                    End With
                    R.Print(False)
                End If
            End If
        End With
    End Sub
End Class
