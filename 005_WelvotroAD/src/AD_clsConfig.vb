' Keeps per-customer settings in an XML file beside the executable, one table row per customer,
' loaded and written through XmlData. Each save method first reloads the file with ListLoad, finds
' the first row whose CustomerID equals the CustomerID property, changes some columns, accepts the
' changes and writes the whole table back, so CustomerID must be set before saving. LastGet fills
' the properties from the most recently saved row. IsUpdate compares the executable's last write
' time with a live date read from the database.
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports System.Data.SqlClient

Public Class AD_clsConfig

    Private Property JS_Xml As New XmlData
    Private Property XmlFile As String
    Public Property CustomerID As String = ""
    Public Property DataName As String
    Public Property AppTitle As String = ""
    Public Property AppCode As String = ""
    Public Property LoginID As String = ""
    Public Property LangID As String = "" 'VN | EG
    Public Property SkinName As String = ""  'Setup skin 
    Public Property IsHideMaxim As Boolean = False

    Public Property CurrentDate As Date = Today
    Public Property PeriodID As String = ""
    Public Property BranchID As String = ""

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub New()
        ' The settings file always sits in the application folder, so each installation keeps its
        ' own list.
        XmlFile = My.Application.Info.DirectoryPath & "\Welvotro.Info.xml"
    End Sub
    Public Sub LastGet()
        ListLoad()
        If ListData Is Nothing Then Return
        If Not ListData.Columns.Contains("AppTitle") Then
            ListData.Columns.Add("AppTitle", Type.GetType("System.String"))
        End If
        If ListData.Rows.Count > 0 Then
            ' ListSave stamps CreatedDate with Now, so the newest row is the customer whose
            ' settings were saved last.
            Dim Result = From rd As DataRow In ListData Order By rd.Field(Of DateTime)("CreatedDate") Descending Select rd
            Dim rRow As DataRow = Result.First
            CustomerID = rRow("CustomerID")
            LoginID = rRow("LoginID")
            AppTitle = JS_IsNull(rRow("AppTitle"), "")
            LangID = JS_IsNull(rRow("LangID"), "")
            SkinName = JS_IsNull(rRow("SkinName"), "")
            ' When the stored value is null, the 0 fallback becomes False when it is assigned to
            ' the Boolean property.
            IsHideMaxim = JS_IsNull(rRow("IsHideMaxim"), 0)
            BranchID = JS_IsNull(rRow("BranchID"), "")

            ' The working date and period are not read from the file; each call restarts them from
            ' today.
            CurrentDate = Today
            PeriodID = Today
            If AppTitle.Equals("") Then
                AppTitle = "Welvotro.ERp - Phần mềm quản lý doanh nghiệp"
            End If
            ' AppCode is cut from the start of the title, using start 0 and length 6, so it still
            ' gets a value when the default title was applied above.
            AppCode = JS_Substring(AppTitle, 0, 6)
        End If
    End Sub
    ''' <summary>
    ''' ListData is replaced on every call, so any rows edited in memory and not yet written to the
    ''' file are discarded. The sort only affects DefaultView; the save loops walk Rows in file
    ''' order.
    ''' </summary>
    Public Sub ListLoad()
        ListData = JS_Xml.Table1XmlSchema(XmlFile)
        ListData.DefaultView.Sort = "CreatedDate DESC"
        ListData.DefaultView.ApplyDefaultSort = True
        ListBind.DataSource = ListData

        ' Files written before the AppTitle column existed gain it here, and JS_FixNull is then
        ' run over the table.
        If Not ListData.Columns.Contains("AppTitle") Then
            ListData.Columns.Add("AppTitle", Type.GetType("System.String"))
            JS_FixNull(ListData)
        End If
    End Sub
    ''' <summary>
    ''' Builds the two choices for a language picker; the codes match the values LangID is expected
    ''' to hold.
    ''' </summary>
    Public Function ListLang() As DataTable
        Dim sTable As New DataTable
        sTable.Columns.Add("LangID")
        sTable.Columns.Add("LangName")

        Dim nRowV As DataRow = sTable.NewRow
        Dim nRowE As DataRow = sTable.NewRow

        With nRowV
            .Item("LangID") = "VN"
            .Item("LangName") = "Tiếng Việt"
        End With
        With nRowE
            .Item("LangID") = "EG"
            .Item("LangName") = "English"
        End With

        sTable.Rows.Add(nRowV)
        sTable.Rows.Add(nRowE)

        Return sTable
    End Function
    Public Function ListDel() As Boolean
        ListLoad()
        If ListData Is Nothing Then Return False
        ListDel = False
        Try
            ' Exit For right after Remove matters, because changing Rows inside For Each would
            ' break the enumerator on its next step.
            For Each rRd As DataRow In ListData.Rows
                If Not rRd("CustomerID").Equals(CustomerID) Then
                    Continue For
                End If
                ListData.Rows.Remove(rRd)
                Exit For
            Next
            ' Accepting changes before writing keeps the written table free of pending edits. True
            ' is returned even when no row matched, and the file is rewritten anyway.
            ListData.AcceptChanges()
            JS_Xml.Table2XmlSchema(ListData, "ConnectList", "Connection", XmlFile)
            ListDel = True
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Updates the matching row, or appends a new row when none matches. Any exception leaves the
    ''' result False.
    ''' </summary>
    Public Function ListSave() As Boolean
        ListLoad()
        If ListData Is Nothing Then Return False
        ListSave = False

        Dim chk As Boolean = False

        Try
            For Each rRd As DataRow In ListData.Rows
                If Not rRd("CustomerID").Equals(CustomerID) Then
                    Continue For
                End If
                With rRd
                    .Item("DataName") = DataName
                    .Item("AppTitle") = AppTitle
                    .Item("LoginID") = LoginID
                    .Item("LangID") = LangID
                    .Item("SkinName") = SkinName
                    ' The existing-row path leaves CurrentDate, PeriodID, BranchID and IsHideMaxim
                    ' untouched; SessionSave and MaximSave write those.
                    .Item("LivePath") = JS_SVR.Svr.LivePath
                    ' Refreshing CreatedDate makes this customer the one LastGet picks next time.
                    .Item("CreatedDate") = Now
                End With
                chk = True
                Exit For
            Next
            If Not chk Then
                Dim newrow As DataRow = ListData.NewRow
                With newrow
                    .Item("CustomerID") = CustomerID
                    ' A new row starts with an empty CNStr and IsHideMaxim off, whatever the
                    ' properties hold.
                    .Item("CNStr") = ""
                    .Item("DataName") = DataName
                    .Item("LoginID") = LoginID
                    .Item("LangID") = LangID
                    .Item("SkinName") = SkinName
                    .Item("AppTitle") = AppTitle

                    .Item("LivePath") = JS_SVR.Svr.LivePath
                    .Item("IsHideMaxim") = False
                    .Item("CurrentDate") = CurrentDate
                    .Item("PeriodID") = PeriodID
                    .Item("BranchID") = BranchID
                    .Item("CreatedDate") = Now
                End With
                ListData.Rows.Add(newrow)
            End If

            ListData.AcceptChanges()

            JS_Xml.Table2XmlSchema(ListData, "ConnectList", "Connection", XmlFile)
            ListSave = True
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Writes only the working date, period and branch, so other settings in the row keep their
    ''' stored values.
    ''' </summary>
    Public Function SessionSave() As Boolean
        ListLoad()
        If ListData Is Nothing Then Return False
        SessionSave = False
        Try
            For Each rRd As DataRow In ListData.Rows
                If Not rRd("CustomerID").Equals(CustomerID) Then
                    Continue For
                End If
                With rRd
                    .Item("CurrentDate") = CurrentDate
                    .Item("PeriodID") = PeriodID
                    .Item("BranchID") = BranchID
                End With
                Exit For
            Next
            ListData.AcceptChanges()

            JS_Xml.Table2XmlSchema(ListData, "ConnectList", "Connection", XmlFile)
            SessionSave = True
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Writes only SkinName; when no row matches, the file is still rewritten and True is returned.
    ''' </summary>
    Public Function SkinSave() As Boolean
        ListLoad()
        If ListData Is Nothing Then Return False
        SkinSave = False
        Try
            For Each rRd As DataRow In ListData.Rows
                If Not rRd("CustomerID").Equals(CustomerID) Then
                    Continue For
                End If
                With rRd
                    .Item("SkinName") = SkinName
                End With
                Exit For
            Next
            ListData.AcceptChanges()

            JS_Xml.Table2XmlSchema(ListData, "ConnectList", "Connection", XmlFile)
            SkinSave = True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Writes only IsHideMaxim for the matching customer.
    ''' </summary>
    Public Function MaximSave() As Boolean
        ListLoad()
        If ListData Is Nothing Then Return False
        MaximSave = False
        Try
            For Each rRd As DataRow In ListData.Rows
                If Not rRd("CustomerID").Equals(CustomerID) Then
                    Continue For
                End If
                With rRd
                    .Item("IsHideMaxim") = IsHideMaxim
                End With
                Exit For
            Next
            ListData.AcceptChanges()

            JS_Xml.Table2XmlSchema(ListData, "ConnectList", "Connection", XmlFile)
            MaximSave = True
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Used only by IsUpdate, to store the live path in the customer's row when an update is
    ''' detected.
    ''' </summary>
    Private Function PathSave(_Path As String) As Boolean
        ListLoad()
        If ListData Is Nothing Then Return False
        PathSave = False
        Try
            For Each rRd As DataRow In ListData.Rows
                If Not rRd("CustomerID").Equals(CustomerID) Then
                    Continue For
                End If
                With rRd
                    .Item("LivePath") = _Path
                End With
                Exit For
            Next
            ListData.AcceptChanges()

            JS_Xml.Table2XmlSchema(ListData, "ConnectList", "Connection", XmlFile)
            PathSave = True
        Catch ex As Exception

        End Try
    End Function

    Public Function IsUpdate() As Boolean
        Dim T As New DataTable
        Dim xDate As Date
        With JS_SVR
            .CustomerID = CustomerID
            .SqlCmdType = CommandType.Text
            ' AP_tblVersion must return at least one row; Rows(0) below is read outside any Try.
            .SqlText = "SELECT LiveDate FROM AP_tblVersion"
            .SqlParaClear()
            T = .ReturnDataTable()
        End With
        xDate = T.Rows(0)(0)
        ' DateDiff gives the shared LiveDate minus the database date in minutes. For example, a
        ' database 10:05 and a shared 10:00 give -5, so the shared value is raised to 10:05. The
        ' shared value is never lowered here.
        If DateDiff(DateInterval.Minute, xDate, JS_SVR.Svr.LiveDate) < 0 Then
            JS_SVR.Svr.LiveDate = xDate
        End If
        IsUpdate = False
        Dim ioFile As New IO.FileInfo(Application.ExecutablePath)
        ' An executable written before LiveDate means a newer build is live, giving True; an equal
        ' or later time gives False.
        Select Case Date.Compare(ioFile.LastWriteTime, JS_SVR.Svr.LiveDate)
            Case Is < 0
                IsUpdate = True
            Case Else
                IsUpdate = False
        End Select
        If IsUpdate Then PathSave(JS_SVR.Svr.LivePath)
        ' The executable's time is recorded whether or not an update was found.
        JS_SVR.Svr.AppDate = ioFile.LastWriteTime
    End Function
End Class
