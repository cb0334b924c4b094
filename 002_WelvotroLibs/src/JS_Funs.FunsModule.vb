' Shared helpers for a WinForms and DevExpress client: text, number and date formatting; period
' and date lock checks and lookups run through the shared JS_Common.JS_SVR command object; finding
' and activating open forms; validating and locking editor controls through JS_Common.JS_ErrorPro;
' dialogs, wait forms and notifications; and file and byte conversions. Every database helper
' follows the same order: set the command type and text, clear parameters, add parameters, then
' call ReturnDataTable. Option Compare Text makes = and Select Case comparisons case-insensitive,
' but the many .Equals calls here still compare exactly, case included.
Option Compare Text
Imports Welvotro.SVR
Imports System.Drawing.Printing
Imports DevExpress.XtraBars.Alerter
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports DevExpress.XtraSplashScreen

Public Module JS_Funs
    ''' <summary>
    ''' When start plus length runs past the end, it returns the tail from idxStart instead of
    ''' throwing. For example, "ABCDE" with start 2 and length 10 gives "CDE".
    ''' </summary>
    Public Function JS_Substring(ByVal text As String, ByVal idxStart As Integer, ByVal idxLen As Integer) As String
        If text.Length < idxLen + idxStart Then
            If idxStart = 0 Then Return text
            Return text.Substring(idxStart, text.Length - idxStart)
        Else : Return text.Substring(idxStart, idxLen)
        End If
    End Function
    Public Function JS_Round(ByVal _Number As Decimal, ByVal _Digit As Byte) As Decimal
        ' Decimal Math.Round rounds halves to even by default, so for under five digits a small
        ' nudge pushes exact halves upward. For example, 2.5 at 0 digits becomes 2.50001 and gives
        ' 3, not 2. For negative values the nudge also moves toward positive, so -2.5 gives -2.
        If _Digit < 5 Then _Number += 0.00001
        Return Math.Round(_Number, _Digit)
    End Function
    ''' <summary>
    ''' Returns the first day of the month, with the time part dropped.
    ''' </summary>
    Public Function JS_Date1(ByVal _Date As Date) As Date
        Return New Date(_Date.Year, _Date.Month, 1)
    End Function
    Public Function JS_Date2(ByVal _Date As Date) As Date
        Dim dDate As Date = JS_Date1(_Date)
        ' Last day of the month: the first of the month plus one month minus one day. For a
        ' February in a leap year this yields the 29th.
        Return DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dDate))
    End Function
    ''' <summary>
    ''' IsTrue in the result means the date is locked for this user and menu. Msg1 and Msg2 then
    ''' carry the allowed range; with no rows or an unlocked row, IsTrue stays False.
    ''' </summary>
    Public Function JS_DateLocked(ByVal _FR As JS_ParaFR) As JS_MsgResult
        Dim oRet As New JS_MsgResult With {.IsTrue = False}
        Dim dt As New DataTable : Dim _SVR As JS_SqlSvr = JS_Common.JS_SVR
        _SVR.SqlCmdType = CommandType.StoredProcedure
        _SVR.SqlText = "AD_spDateLocked_Get1"
        _SVR.SqlParaClear()
        _SVR.SqlParaAdd("@UserID", JS_Common.JS_LoginID)
        _SVR.SqlParaAdd("@TransID", _FR.MenuID)
        _SVR.SqlParaAdd("@iRange", _FR.iFilter)
        _SVR.SqlParaAdd("@Date", _FR.Date1)
        dt = _SVR.ReturnDataTable : _SVR = Nothing
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            If CBool(dt.Rows(0).Item("IsLocked")) Then
                With oRet
                    .Msg1 = "Khoảng thời gian làm việc: {0} <-> {1}" : .Msg2 = "Working time must in range: {0} <-> {1}"
                    ' The message is rebuilt with String.Format over Msg, filled with the row's
                    ' Date1 and Date2 as short dates.
                    .Msg1 = String.Format(.Msg, FormatDateTime(CDate(dt.Rows(0).Item("Date1")), DateFormat.ShortDate), FormatDateTime(CDate(dt.Rows(0).Item("Date2")), DateFormat.ShortDate))
                    .Msg2 = .Msg : .IsTrue = True
                End With
            End If
        End If
        Return oRet
    End Function
    ''' <summary>
    ''' Same lock check keyed by period rather than date, returning only the flag. When a control is
    ''' passed, its error icon shows the allowed period range.
    ''' </summary>
    Public Function JS_PeriodLocked(ByVal iRange As Byte, ByVal sPeriodID As String, Optional ByVal cbPeriod As Object = Nothing) As Boolean
        Dim oRet As New JS_MsgResult With {.IsTrue = False}
        Dim dt As New DataTable : Dim _SVR As JS_SqlSvr = JS_Common.JS_SVR
        _SVR.SqlCmdType = CommandType.StoredProcedure
        _SVR.SqlText = "AD_spDateLocked_Get2"
        _SVR.SqlParaClear()
        _SVR.SqlParaAdd("@PeriodID", sPeriodID)
        _SVR.SqlParaAdd("@iRange", iRange)
        dt = _SVR.ReturnDataTable : _SVR = Nothing
        If dt.Rows.Count > 0 Then
            If CBool(dt.Rows(0).Item("IsLocked")) Then
                With oRet
                    .Msg1 = "Khoảng thời gian làm việc: {0} <-> {1}" : .Msg2 = "Working time must in range: {0} <-> {1}"
                    .Msg1 = String.Format(.Msg, dt.Rows(0).Item("PeriodID1"), dt.Rows(0).Item("PeriodID2"))
                    .Msg2 = .Msg : .IsTrue = True
                End With
                ' Only a locked period sets an error; an unlocked period leaves the control's
                ' existing error as it is.
                If Not cbPeriod Is Nothing Then JS_Common.JS_ErrorPro.SetError(cbPeriod, oRet.Msg)
            End If
        End If
        Return oRet.IsTrue
    End Function
    ''' <summary>
    ''' Looks up the period whose Date1..Date2 range contains the date. When none matches, it builds
    ''' a year/month code with a zero-padded month, so March gives "yyyy/03".
    ''' </summary>
    Public Function JS_GetPeriodID(ByVal _Date As Date) As String
        Dim dt As New DataTable : Dim _SVR As JS_SqlSvr = JS_Common.JS_SVR
        _SVR.SqlCmdType = CommandType.Text
        _SVR.SqlText = "SELECT PeriodID FROM AD_tblPeriodList WHERE (@Date BETWEEN Date1 AND Date2)"
        _SVR.SqlParaClear()
        _SVR.SqlParaAdd("@Date", _Date)
        dt = _SVR.ReturnDataTable : _SVR = Nothing
        If dt.Rows.Count > 0 Then Return CStr(dt.Rows(0).Item("PeriodID"))
        Return _Date.Year.ToString & "/" & IIf(_Date.Month < 10, "0" + _Date.Month.ToString, _Date.Month.ToString)
    End Function
    Public Function JS_MoneyByWord(ByVal _Number As Decimal, ByVal _LangID As String, ByVal _OrglID As String) As String
        ' Only the exact, case-sensitive "EG" goes to JS_InWords. Every other language ID goes to
        ' JS_DocSoVN with the organisation ID.
        If _LangID.Equals("EG") = True Then Return JS_InWords.MoneyByWord(_Number, _LangID, _OrglID)
        Dim sWord As New JS_DocSoVN
        With sWord
            .OrglID = _OrglID : .Number = _Number
        End With
        Return sWord.ToWord
    End Function
    ''' <summary>
    ''' Maps a short code to a composite format string with positive, negative-in-parentheses and
    ''' zero sections. For example, "N2" shows 1234.5 as "1,234.50" and -1234.5 as "(1,234.50)".
    ''' </summary>
    Public Function JS_FormatStr(ByVal _CodeID As String) As String
        ' The setup object is created on first use, since the Q, U, O/F and R cases read their
        ' decimal pattern from it.
        If JS_Common.JS_SetupAP Is Nothing Then JS_Common.JS_SetupAP = New AP_clsSetup

        ' Select Case follows Option Compare Text, so "n2" matches "N2".
        Select Case _CodeID
            Case "Q"
                Return "{0:#,##0." + JS_Common.JS_SetupAP.DecStrQ + ";(#,##0." + JS_Common.JS_SetupAP.DecStrQ + ");""}"
            Case "U"
                Return "{0:#,##0." + JS_Common.JS_SetupAP.DecStrU + ";(#,##0." + JS_Common.JS_SetupAP.DecStrU + ");""}"
            Case "B"
                Return "{0:#,##0;(#,##0);""}"
            Case "O", "F"
                Return "{0:#,##0." + JS_Common.JS_SetupAP.DecStrO + ";(#,##0." + JS_Common.JS_SetupAP.DecStrO + ");""}"
            Case "R"
                Return "{0:#,##0." + JS_Common.JS_SetupAP.DecStrR + ";(#,##0." + JS_Common.JS_SetupAP.DecStrR + ");""}"
            Case "N0"
                Return "{0:#,##0;(#,##0);""}"
            Case "N1"
                Return "{0:#,##0.0;(#,##0.0);""}"
            Case "N2"
                Return "{0:#,##0.00;(#,##0.00);""}"
            Case "N3"
                Return "{0:#,##0.000;(#,##0.000);""}"
            Case "N4"
                Return "{0:#,##0.0000;(#,##0.0000);""}"
            Case "N5"
                Return "{0:#,##0.00000;(#,##0.00000);""}"
            Case "N6"
                Return "{0:#,##0.000000;(#,##0.000000);""}"
            Case "N7"
                Return "{0:#,##0.0000000;(#,##0.0000000);""}"
            Case "N8"
                Return "{0:#,##0.00000000;(#,##0.00000000);""}"
            Case "N9"
                Return "{0:#,##0.000000000;(#,##0.000000000);""}"
            Case "N10"
                Return "{0:#,##0.0000000000;(#,##0.0000000000);""}"
            ' An unknown code is returned unchanged, so callers can pass a ready-made format
            ' string through.
            Case Else : Return _CodeID
        End Select
    End Function
    Public Function JS_Num2Text(ByVal _Number As Integer, ByVal _Char As Byte) As String
        ' Left-pads with zeros to _Char digits; 7 with 3 gives "007". A number already that long
        ' or longer is returned as is.
        If _Number.ToString.Length >= _Char Then Return _Number.ToString
        Dim sRet As String = Strings.StrDup(_Char - _Number.ToString.Length, "0")
        Return sRet + _Number.ToString
    End Function
    Public Function JS_IsNull(ByVal _Obj As Object, Optional ByVal _Return As Object = "") As String
        If _Obj Is Nothing OrElse IsDBNull(_Obj) Then Return _Return
        ' "ZZZ" is treated as empty here and in JS_ErrorValidate. Non-string objects fail both
        ' Equals checks and are converted with CStr.
        If _Obj.Equals("") OrElse _Obj.Equals("ZZZ") Then Return _Return
        Return CStr(_Obj)
    End Function
    Public Function JS_IsOpenedForm(ByVal _Name As String) As Boolean
        ' Forms are late-bound as Object, and Name.Equals is case-sensitive. Only the first
        ' matching form is activated.
        For Each _Form As Object In Application.OpenForms
            If _Form.Name.Equals(_Name) Then
                _Form.Activate() : _Form.Focus() : Return True
            End If
        Next
        Return False
    End Function
    Public Function JS_IsOpenedForm(ByVal _Name As String, ByVal _Allow As JS_MenuAllow) As Boolean
        For Each _Form As Object In Application.OpenForms
            If _Form.Name.Equals(_Name) Then
                ' Before activating, an open JS_Form receives the caller's entry ID, or, when that
                ' is blank, the option text, report index and entry ID from ParaFR, so the reused
                ' window picks up the new request.
                If TypeOf (_Form) Is JS_Form AndAlso Not _Allow Is Nothing Then
                    If Not _Allow.EntryID.Equals("") Then
                        _Form.MenuAllow.EntryID = _Allow.EntryID
                    Else
                        _Form.MenuAllow.ParaFR.OptionText = _Allow.ParaFR.OptionText
                        _Form.MenuAllow.ParaFR.iReport = _Allow.ParaFR.iReport
                        _Form.MenuAllow.ParaFR.EntryID = _Allow.ParaFR.EntryID
                        _Form.MenuAllow.EntryID = _Allow.ParaFR.EntryID
                    End If
                End If
                _Form.Activate() : _Form.Focus() : Return True
            End If
        Next
        Return False
    End Function
    Public Function JS_GetOpenedForm(ByVal _Name As String) As Object
        For Each _Form As Object In Application.OpenForms
            If _Form.Name.Equals(_Name) Then
                ' A same-named form that is not a JS_Form is skipped and the search continues.
                If TypeOf (_Form) Is JS_Form Then Return _Form
            End If
        Next
        Return Nothing
    End Function
    Public Function Js_PlainText(ByVal rtf As String) As String
        Dim sRet As String = rtf
        If rtf.Equals("") Then Return sRet
        ' Tabs become ", " and ".;" becomes "; ". Then runs of spaces are collapsed pairwise until
        ' no double space remains, so "a\tb" gives "a, b".
        sRet = Replace(sRet, ChrW(9), ", ", , , CompareMethod.Text)
        sRet = Replace(sRet, ".;", "; ", , , CompareMethod.Text)
        Do Until sRet.IndexOf("  ") < 0 : sRet = Replace(sRet, "  ", " ", , , CompareMethod.Text) : Loop
        Return sRet.ToString
    End Function
    Public Function JS_NewID() As String
        ' Returns 20 characters: a 12-digit timestamp to the second followed by the first 8
        ' uppercase hex digits of a new GUID, so IDs made in different seconds sort by time.
        Dim dDate As String = Now.ToString("yyMMddHHmmss")
        Dim FileTime As String = Replace(System.Guid.NewGuid.ToString.ToUpper, "-", "").Substring(0, 8)
        Return dDate + FileTime
    End Function
    Public Function JS_KeyID() As String
        ' Returns the 32 uppercase hex digits of a new GUID without hyphens.
        Return Replace(System.Guid.NewGuid.ToString.ToUpper, "-", "")
    End Function
    Public Function JS_DateCtr(ByVal dDate As Date) As String
        If Not IsDate(dDate) Then Return ""
        ' Builds a quoted year-month-day literal for SQL text without zero padding; the fifth of
        ' March ends in "-3-5'".
        Dim sRet As String = dDate.Year.ToString
        sRet += "-" & dDate.Month.ToString
        sRet += "-" & dDate.Day.ToString
        sRet = "'" & sRet & "'"
        Return sRet
    End Function
    Public Function JS_Date2Col(ByVal dDate As Date) As String
        ' Produces yyyyMMdd with zero-padded day and month; JS_Col2Date reads it back.
        Dim ngay As String = IIf(dDate.Day < 10, "0" + dDate.Day.ToString, dDate.Day.ToString)
        Dim thang As String = IIf(dDate.Month < 10, "0" + dDate.Month.ToString, dDate.Month.ToString)
        Dim nam As String = dDate.Year.ToString
        Return nam + thang + ngay
    End Function
    Public Function JS_Col2Date(ByVal _Col As String) As Date
        ' Expects at least 8 digits in yyyyMMdd order. A shorter or non-numeric string throws.
        Dim Ngay As Byte = CByte(_Col.Substring(6, 2))
        Dim Thang As Byte = CByte(_Col.Substring(4, 2))
        Dim Nam As Integer = CInt(_Col.Substring(0, 4))
        Return New Date(Nam, Thang, Ngay)
    End Function
    Public Function JS_DayWork(ByVal date1 As Date, ByVal date2 As Date) As Integer
        Dim nDay As Integer : nDay = 0
        Dim Startdate As Date : Startdate = date1
        Do While True
            ' With the default Sunday-first week, weekday 1 is Sunday, so every day except Sunday
            ' is counted. A Monday through the following Sunday gives 6.
            If DatePart(DateInterval.Weekday, Startdate) > 1 Then nDay += 1
            Startdate = DateAdd(DateInterval.Day, 1, Startdate)
            ' The test runs after the first day is counted, so date1 is always counted once, even
            ' when it is later than date2.
            If DateDiff(DateInterval.Day, Startdate, date2) < 0 Then Exit Do
        Loop
        Return nDay
    End Function
    Public Function JS_MsgBox(ByVal _Msg As String, Optional ByVal _DialogResult As MsgBoxStyle = MsgBoxStyle.OkOnly, _
                                Optional ByVal _Image As JS_MsgImage = JS_MsgImage.Warning, Optional ByVal _Button As JS_MsgButton = JS_MsgButton.OKOnly) As DialogResult
        Dim oMsg As New JS_MsgShow
        With oMsg
            .Msg = _Msg : .ButtonStyle = _DialogResult : .ImageShow = _Image : .Button = _Button : .TopMost = True
            ' Owned by the main form when one is set, so the box stays above it.
            If Not JS_Common.JS_MainForm Is Nothing Then Return .ShowDialog(JS_Common.JS_MainForm)
            Return .ShowDialog()
        End With
    End Function
    Public Function JS_InputBox(ByVal _Msg As String, Optional ByVal _Title As String = "", _
                                    Optional ByVal _Value As Decimal = 0) As Decimal
        If _Title.Equals("") Then _Title = "Input box"
        Dim oMsg As New JS_InputShow
        With oMsg
            .Msg = _Msg : .Title = _Title : .Value = _Value : .TopMost = True
            ' The entered value is returned only on OK; any other close returns the original
            ' default.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then Return .Value
            Return _Value
        End With
    End Function
    ''' <summary>
    ''' Returns True when the required value is missing, after showing the error and moving focus
    ''' there. Returns False when the value is present, and the error is cleared. Any other control
    ''' type returns False and leaves its error untouched. Zero in a calc edit and "ZZZ" in a combo
    ''' or search count as missing.
    ''' </summary>
    ''' <summary>JS_ErrorValidate in the form cmb.JS_ErrorValidate(msg) that some screens call.</summary>
    <System.Runtime.CompilerServices.Extension> Public Function JS_ErrorValidate(ByVal ctrl As JS_Combo, Optional ByVal msg As String = "") As Boolean
        ' CObj makes overload resolution pick the Object version; without it the call would bind
        ' back to this same typed overload and recurse.
        Return JS_ErrorValidate(CObj(ctrl), msg)
    End Function
    <System.Runtime.CompilerServices.Extension> Public Function JS_ErrorValidate(ByVal ctrl As JS_TextBox, Optional ByVal msg As String = "") As Boolean
        Return JS_ErrorValidate(CObj(ctrl), msg)
    End Function
    <System.Runtime.CompilerServices.Extension> Public Function JS_ErrorValidate(ByVal ctrl As JS_Search, Optional ByVal msg As String = "") As Boolean
        Return JS_ErrorValidate(CObj(ctrl), msg)
    End Function
    ''' <summary>
    ''' Each branch reduces the control to a text value in sMsg, with an empty or unset value
    ''' meaning missing.
    ''' </summary>
    Public Function JS_ErrorValidate(ByRef ctrl As Object, Optional ByVal msg As String = "") As Boolean
        Dim sMsg As String
        If TypeOf (ctrl) Is JS_Combo OrElse TypeOf (ctrl) Is JS_Search Then
            If ctrl.Text.Equals("") OrElse ctrl.Text.Equals("ZZZ") Then sMsg = "" Else sMsg = ctrl.Text
        ElseIf TypeOf (ctrl) Is JS_CalcEdit Then
            ' A calc edit counts as filled only when its value is non-zero.
            sMsg = IIf(ctrl.value <> 0, ctrl.value.ToString, "")
        ElseIf TypeOf (ctrl) Is JS_TextBox OrElse TypeOf (ctrl) Is TextBox OrElse TypeOf (ctrl) Is DevExpress.XtraEditors.MemoEdit OrElse _
                TypeOf (ctrl) Is DevExpress.XtraEditors.ButtonEdit Then
            sMsg = ctrl.Text
        ElseIf TypeOf (ctrl) Is JS_DateEdit OrElse TypeOf (ctrl) Is JS_TimeEdit Then
            ' Date and time editors count as filled only when their text parses as a date.
            sMsg = IIf(IsDate(ctrl.Text), ctrl.Text, "")
        Else
            ' Unlisted control types leave the function with the default False and no error
            ' change.
            Exit Function
        End If
        ' Under Option Compare Text, comparing with Nothing is also true for an empty string, so
        ' "" counts as missing.
        If sMsg = Nothing Then
            If msg = "" Then JS_Common.JS_ErrorPro.SetError(ctrl, "Dữ liệu này bắt buộc nhập.") Else JS_Common.JS_ErrorPro.SetError(ctrl, msg)
            ctrl.Focus() : Return True
        End If
        JS_Common.JS_ErrorPro.SetError(ctrl, "")
        Return False
    End Function
    Public Sub JS_WaitFormShow()
        ' Both flags make the splash manager reactivate the parent window when the wait form
        ' closes. Call JS_WaitFormClose to dismiss it.
        SplashScreenManager.ActivateParentOnSplashFormClosing = True : SplashScreenManager.ActivateParentOnWaitFormClosing = True
        If JS_Common.JS_MainForm Is Nothing Then SplashScreenManager.ShowDefaultWaitForm() Else SplashScreenManager.ShowDefaultWaitForm(JS_Common.JS_MainForm)
    End Sub
    Public Sub JS_WaitFormClose()
        ' Does nothing when no default splash manager exists, so it is harmless to call without a
        ' prior show.
        If SplashScreenManager.Default Is Nothing Then Exit Sub
        SplashScreenManager.CloseDefaultWaitForm()
    End Sub
    Public Sub JS_ShowAlert(ByVal _Form As Object, ByVal _Msg As String, Optional ByVal _Title As String = "Thông báo . . .")
        Dim oAlert As New AlertControl
        With oAlert
            ' A new alert control is created on each call and its window closes itself after 5000
            ' ms.
            .AutoFormDelay = 5000 : .Show(_Form, _Title, _Msg, My.Resources.warning)
        End With
    End Sub
    Public Sub JS_ToastNotifications(ByVal _Msg As String, Optional ByVal _Title As String = "Thông báo . . .", Optional ByVal _Template As DevExpress.XtraBars.ToastNotifications.ToastNotificationTemplate = DevExpress.XtraBars.ToastNotifications.ToastNotificationTemplate.Text01)
        Dim oToast As New DevExpress.XtraBars.ToastNotifications.ToastNotificationsManager
        Dim oMsg As New DevExpress.XtraBars.ToastNotifications.ToastNotification
        With oMsg
            ' JS_NewID gives each toast its own ID; a new manager is created for every
            ' notification.
            .ID = JS_NewID() : .Header = _Title
            .Body = _Msg : .Duration = DevExpress.XtraBars.ToastNotifications.ToastNotificationDuration.Short
            .Image = My.Resources.warning : .Template = _Template
        End With
        With oToast
            .ApplicationName = "" : .ShowNotification(oMsg)
        End With
    End Sub
    ''' <summary>
    ''' Walks the control tree and enables or disables editors. Grids, action bars and data
    ''' navigators are skipped along with everything inside them.
    ''' </summary>
    Public Sub JS_LockEdit(ByRef grb As Object, ByVal IsLock As Boolean)
        If grb Is Nothing Then Exit Sub
        Dim ctrl As Object
        For Each ctrl In grb.Controls
            If TypeOf (ctrl) Is JS_GridControl Then Continue For
            If TypeOf (ctrl) Is JS_ActionBar Then Continue For
            If TypeOf (ctrl) Is DevExpress.XtraEditors.DataNavigator Then Continue For
            ' Composite editors that report child controls are toggled as one unit. Other controls
            ' with children are treated as containers and walked recursively.
            If ctrl.HasChildren Then
                If TypeOf (ctrl) Is JS_CalcEdit OrElse TypeOf (ctrl) Is JS_DateEdit OrElse TypeOf (ctrl) Is JS_Button _
                    OrElse TypeOf (ctrl) Is JS_Combo OrElse TypeOf (ctrl) Is JS_CheckBox OrElse TypeOf (ctrl) Is JS_RadioGroup _
                    OrElse TypeOf (ctrl) Is JS_MemoText OrElse TypeOf (ctrl) Is JS_TextBox OrElse TypeOf (ctrl) Is JS_TextButton _
                    OrElse TypeOf (ctrl) Is JS_Search OrElse TypeOf (ctrl) Is JS_TimeEdit Then
                    ' Only editors whose IsCanEdit is True are switched, so editors marked not
                    ' editable keep their state whichever way IsLock goes.
                    If ctrl.IsCanEdit = True Then ctrl.Enabled = Not IsLock
                Else : JS_LockEdit(ctrl, IsLock)
                End If
            Else
                If TypeOf (ctrl) Is JS_TextBox OrElse TypeOf (ctrl) Is JS_Combo OrElse TypeOf (ctrl) Is JS_CheckBox _
                        OrElse TypeOf (ctrl) Is JS_RadioGroup OrElse TypeOf (ctrl) Is JS_Button OrElse TypeOf (ctrl) Is JS_CalcEdit _
                        OrElse TypeOf (ctrl) Is JS_MemoText OrElse TypeOf (ctrl) Is JS_TextButton OrElse TypeOf (ctrl) Is JS_Search Then
                    If ctrl.IsCanEdit = True Then ctrl.Enabled = Not IsLock
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills three shared caches in JS_Common: all grid definitions, the current user's column
    ''' settings and the user's band settings for the current language.
    ''' </summary>
    Public Sub JS_GridInfoLoad()
        Dim _SVR1 As JS_SqlSvr = JS_Common.JS_SVR
        ' Parameters are cleared before each query so earlier ones do not ride along on the
        ' command.
        _SVR1.SqlCmdType = CommandType.Text : _SVR1.SqlText = "SELECT * FROM AP_tblGridList" : _SVR1.SqlParaClear()
        JS_Common.JS_dtGridList = _SVR1.ReturnDataTable : _SVR1 = Nothing
        Dim _SVR2 As JS_SqlSvr = JS_Common.JS_SVR
        _SVR2.SqlCmdType = CommandType.StoredProcedure : _SVR2.SqlText = "AP_spGridColu_Load" : _SVR2.SqlParaClear()
        _SVR2.SqlParaAdd("@UserID", JS_Common.JS_LoginID)
        JS_Common.JS_dtGridColu = _SVR2.ReturnDataTable : _SVR2 = Nothing
        Dim _SVR3 As JS_SqlSvr = JS_Common.JS_SVR
        _SVR3.SqlCmdType = CommandType.StoredProcedure : _SVR3.SqlText = "AP_spGridBand_Load" : _SVR3.SqlParaClear()
        _SVR3.SqlParaAdd("@UserID", JS_Common.JS_LoginID) : _SVR3.SqlParaAdd("@LangID", JS_Common.JS_LangID)
        JS_Common.JS_dtGridBand = _SVR3.ReturnDataTable : _SVR3 = Nothing
    End Sub
    Public Sub JS_OpenFile(ByVal _FileName As String)
        Dim oProcess As New Process
        With oProcess
            .StartInfo.WindowStyle = ProcessWindowStyle.Normal : .StartInfo.FileName = _FileName
            Try
                ' Any start failure, such as a missing file, is silently ignored.
                .Start()
            Catch
            End Try
        End With
    End Sub
    Public Function JS_OpenExcel(ByRef _FileName As String) As Object
        ' Late-bound COM automation; this needs Excel installed and throws when it cannot be
        ' created.
        Dim oExcel As Object = CreateObject("Excel.Application")
        With oExcel
            .Workbooks.Open(_FileName)
            ' Selects every cell on the first sheet and resets its font. The application object is
            ' returned without being shown or closed here.
            .Sheets(1).Select() : .Cells.Select()
            With .Selection.Font
                .Name = "Arial" : .Size = 10 : .Strikethrough = False : .Superscript = False : .Subscript = False
                .OutlineFont = False : .Shadow = False : .Underline = -4142
            End With
        End With
        Return oExcel
    End Function
    Public Function JS_File2Byte(ByVal sFileName As String) As Byte()
        ' OpenOrCreate creates a missing file as empty, giving a zero-length array from the -1
        ' upper bound. The whole length is read in a single call.
        Dim fs As New System.IO.FileStream(sFileName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim fsLen As Int64 = fs.Length : Dim buffer(fsLen - 1) As Byte
        fs.Read(buffer, 0, buffer.Length)
        fs.Close()
        Dim ms As New IO.MemoryStream(buffer)
        Return ms.ToArray
    End Function
    Public Function JS_File2Byte(ByVal oImage As Image) As Byte()
        Dim ms As New System.IO.MemoryStream
        Dim arrImage() As Byte = Nothing
        If Not oImage Is Nothing Then
            ' Re-encodes the image as JPEG whatever its source format; a Nothing image returns
            ' Nothing.
            oImage.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            arrImage = ms.ToArray
        End If
        Return arrImage
    End Function
    Public Sub JS_Byte2File(ByVal _FileSource() As Byte, ByVal _FileName As String)
        ' When JS_FolderExists reports false for the path, the file's parent folder is created
        ' before writing.
        If Not JS_FolderExists(_FileName) Then
            Dim oFolder As New System.IO.DirectoryInfo(_FileName)
            My.Computer.FileSystem.CreateDirectory(oFolder.Parent.FullName)
        End If
        ' FileMode.Create overwrites any existing file at this path.
        Dim fs As New System.IO.FileStream(_FileName, System.IO.FileMode.Create)
        fs.Write(_FileSource, 0, Convert.ToInt32(_FileSource.Length))
        fs.Seek(0, System.IO.SeekOrigin.Begin)
        fs.Close()
    End Sub
    Public Function JS_Byte2Stream(ByVal fileAsByte() As Byte) As System.IO.Stream
        If Not fileAsByte Is Nothing Then
            ' The stream wraps the given array, so its length is fixed; a Nothing array returns
            ' Nothing.
            Dim ms As New System.IO.MemoryStream(fileAsByte)
            Return ms
        End If
        Return Nothing
    End Function

End Module
