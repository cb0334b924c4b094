' Sends pivot definitions to JS_Common.JS_Svr for Excel, together with a label that spans Date1 to
' Date2. PivotAdd and PivotOpen both do nothing while PivotStr is empty.
Imports SV
Imports Welvotro.Libs
Public Class FR_clsPivot
    Public Property GridID As String = ""
    Public Property MenuID As String = ""
    Public Property IsUseFtp As Boolean = False
    Public Property PivotStr As String = ""
    Public Property PivotTitle As String = ""
    Public Property PivotFile As String = ""
    Public Property Date1 As Date = Today
    Public Property Date2 As Date = Today
    Private Property TimeRange As String = ""
    ''' <summary>
    ''' An empty GridID falls back to MenuID, and that value stays on the object for later calls.
    ''' The dates use the current culture's short date form.
    ''' </summary>
    Public Sub PivotAdd()
        If PivotStr.Equals("") Then Exit Sub
        TimeRange = "Từ ngày: " & Date1.ToShortDateString & " Đến ngày: " & Date2.ToShortDateString
        If GridID.Equals("") Then GridID = MenuID
        JS_Common.JS_Svr.ExcelPivotAdd(PivotStr, PivotTitle, TimeRange, PivotFile, True, GridID)
    End Sub
    ''' <summary>
    ''' Also requires a non-empty file path. GridID and PivotFile are not used here.
    ''' </summary>
    Public Sub PivotOpen(strFile As String)
        If PivotStr.Equals("") Then Exit Sub
        If strFile.Equals("") Then Exit Sub
        TimeRange = "Từ ngày: " & Date1.ToShortDateString & " Đến ngày: " & Date2.ToShortDateString
        JS_Common.JS_Svr.ExcelPivotOpen(strFile, PivotStr, TimeRange)
    End Sub
End Class
