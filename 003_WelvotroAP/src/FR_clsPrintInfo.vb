' Fills the print header fields for one branch from AD_spBranchList_Find. Set BranchID, then call
' DataGet. The first matching row overwrites every property, and when nothing matches all text
' fields become empty, LogoWidth 0 and Logo Nothing, so values from an earlier lookup never
' linger.
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class FR_clsPrintInfo

#Region "Properties"
    Public Property BranchID As String
    Public Property BranchName1 As String
    Public Property BranchAddr1 As String
    Public Property BranchName2 As String
    Public Property BranchAddr2 As String
    Public Property Tel As String
    Public Property Fax As String
    Public Property Email As String
    Public Property Web As String
    Public Property TaxCode As String
    Public Property InsurCode As String
    Public Property Chief As String
    Public Property Cashier As String
    Public Property Director As String
    Public Property Title As String
    Public Property CodeID As String

    Public Property PrintLine1 As String
    Public Property PrintLine2 As String
    Public Property PrintLine3 As String
    ''' <summary>
    ''' Image bytes as stored in the branch row; Nothing when the row has no logo or no branch
    ''' matched.
    ''' </summary>
    Public Property Logo As Byte()
    Public Property LogoWidth As Decimal
#End Region

    Public Sub DataGet()
        Dim cWhere As String

        ' The procedure takes a ready-made WHERE clause, so single quotes in BranchID are doubled
        ' to keep the literal intact; for example A'1 becomes WHERE (BranchID='A''1').
        cWhere = " WHERE (BranchID='" & Replace(BranchID, "'", "''") & "')"
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spBranchList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", cWhere)
            dt = .ReturnDataTable

        End With
        ' Only the first row is read even if several match.
        If dt.Rows.Count > 0 Then
            BranchID = dt.Rows(0)("BranchID")
            BranchName1 = dt.Rows(0)("BranchName1")
            BranchAddr1 = dt.Rows(0)("BranchAddr1")
            BranchName2 = dt.Rows(0)("BranchName2")
            BranchAddr2 = dt.Rows(0)("BranchAddr2")
            Tel = dt.Rows(0)("Tel")
            Fax = dt.Rows(0)("Fax")
            Email = dt.Rows(0)("Email")
            Web = dt.Rows(0)("Web")
            TaxCode = dt.Rows(0)("TaxCode")
            InsurCode = dt.Rows(0)("InsurCode")
            Chief = dt.Rows(0)("Chief")
            Cashier = dt.Rows(0)("Cashier")
            Director = dt.Rows(0)("Director")
            Title = dt.Rows(0)("Title")
            CodeID = dt.Rows(0)("CodeID")
            PrintLine1 = dt.Rows(0)("PrintLine1")
            PrintLine2 = dt.Rows(0)("PrintLine2")
            PrintLine3 = dt.Rows(0)("PrintLine3")
            LogoWidth = dt.Rows(0)("LogoWidth")
            ' Logo is the only column checked for NULL; other columns are assigned directly, so a
            ' NULL in them cannot convert to String or Decimal.
            If Not dt.Rows(0)("Logo") Is DBNull.Value Then
                Logo = dt.Rows(0)("Logo")
            Else
                Logo = Nothing
            End If
        Else
            ' BranchID is cleared too, so after a miss the object no longer names the branch that
            ' was searched for.
            BranchID = ""
            BranchName1 = ""
            BranchAddr1 = ""
            BranchName2 = ""
            BranchAddr2 = ""
            Tel = ""
            Fax = ""
            Email = ""
            Web = ""
            TaxCode = ""
            InsurCode = ""
            Chief = ""
            Cashier = ""
            Director = ""
            Title = ""
            CodeID = ""

            PrintLine1 = ""
            PrintLine2 = ""
            PrintLine3 = ""
            LogoWidth = 0
            Logo = Nothing
        End If
    End Sub
End Class
