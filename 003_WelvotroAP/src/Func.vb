' Helpers shared by the application's screens. They save grid selections as a print list keyed by
' a session ID, and open dialogs and panels over the main window. They also fetch address, signer
' and bank rows through selection forms, call server procedures, write audit and action logs, and
' handle small text and ID tasks. The server helpers reuse the global JS_SVR command object and
' clear its parameters before adding their own, so each call replaces the previous command's
' settings. Option Compare Text makes the Select Case on message keys below case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraEditors.Controls

Imports System.Windows.Forms
Imports Welvotro.CB
Imports Welvotro.CL
Imports Welvotro.CS
Imports Welvotro.DM
Imports Welvotro.FR
Imports Welvotro.GA
Imports Welvotro.IM
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Module Func
    ''' <summary>The names other screens give the form states of JS_Status.</summary>
    Public Class AP_Enum
        ''' <summary>
        ''' Each member takes the value of its JS_Status counterpart, so casting between the two
        ''' enums keeps the same state.
        ''' </summary>
        Public Enum StatusHeader
            None = JS_Status.None
            View = JS_Status.View
            Add = JS_Status.Add
            Edit = JS_Status.Edit
        End Enum
    End Class

#Region "Danh sách in"
    ''' <summary>
    ''' Saves the IDs of the rows to print under one session ID in CZ_clsSelectedList and returns
    ''' that ID, or "" when saving fails. With at most one row selected and a non-empty mRowID,
    ''' mRowID itself becomes the session ID and the only entry. Otherwise a new ID from JS_NewID
    ''' groups every selected row's mCol value.
    ''' </summary>
    Public Function ListPrt(menuID As String, grView As JS_GridView, mRowID As String, Optional mCol As String = "MRowID") As String
        JS_WaitFormShow()
        Dim selectedList As New CZ_clsSelectedList
        With selectedList
            .MenuID = menuID
            ' With custom selection, the rows ticked through CheckSelection count, not the view's
            ' own highlighted rows.
            If grView.IsCustomSelection Then
                ' Example: one ticked row and mRowID "A1" give session "A1" with the single entry
                ' "A1". Zero ticked rows with a non-empty mRowID take this branch too. An empty
                ' mRowID always falls through to a new session built from the ticked rows, which
                ' may be none.
                If grView.CheckSelection.SelectedCount <= 1 AndAlso Not mRowID.Equals("") Then
                    .MRowID = mRowID
                    .SessionID = mRowID
                    .DataDel()
                    .DataAdd()
                Else
                    .SessionID = JS_NewID()
                    .DataDel()
                    ' CStr needs a non-null value in the mCol column (default "MRowID"); a DBNull
                    ' there raises an exception.
                    For Each row As DataRow In grView.CheckSelection.SelectedRows
                        .MRowID = CStr(row(mCol))
                        .DataAdd()
                    Next
                End If
            Else
                If grView.GetSelectedRows.Count <= 1 AndAlso Not mRowID.Equals("") Then
                    .MRowID = mRowID
                    .SessionID = mRowID
                    .DataDel()
                    .DataAdd()
                Else
                    .SessionID = JS_NewID()
                    .DataDel()
                    ' GetSelectedRows yields row handles, and GetDataRow turns each into its
                    ' DataRow before the ID column is read.
                    For i As Integer = 0 To grView.GetSelectedRows.Count - 1
                        Dim row As DataRow = grView.GetDataRow(grView.GetSelectedRows(i))
                        .MRowID = CStr(row(mCol))
                        .DataAdd()
                    Next
                End If
            End If
            ' The session ID reaches the caller only after DataSave succeeds, so the print step
            ' never gets an unsaved list.
            If .DataSave() Then
                Return selectedList.SessionID
            Else
                Return ""
            End If
        End With
    End Function
    ''' <summary>
    ''' Same selection rules for a banded grid. Unlike the view overload, this one shows no wait
    ''' form.
    ''' </summary>
    Public Function ListPrt(menuID As String, grBand As JS_GridBand, mRowID As String, Optional mCol As String = "MRowID") As String
        Dim selectedList As New CZ_clsSelectedList
        With selectedList
            .MenuID = menuID
            If grBand.IsCustomSelection Then
                If grBand.CheckSelection.SelectedCount <= 1 AndAlso Not mRowID.Equals("") Then
                    .MRowID = mRowID
                    .SessionID = mRowID
                    .DataDel()
                    .DataAdd()
                Else
                    .SessionID = JS_NewID()
                    .DataDel()
                    For Each row As DataRow In grBand.CheckSelection.SelectedRows
                        .MRowID = CStr(row(mCol))
                        .DataAdd()
                    Next
                End If
            Else
                If grBand.GetSelectedRows.Count <= 1 AndAlso Not mRowID.Equals("") Then
                    .MRowID = mRowID
                    .SessionID = mRowID
                    .DataDel()
                    .DataAdd()
                Else
                    .SessionID = JS_NewID()
                    .DataDel()
                    For i As Integer = 0 To grBand.GetSelectedRows.Count - 1
                        Dim row As DataRow = grBand.GetDataRow(grBand.GetSelectedRows(i))
                        .MRowID = CStr(row(mCol))
                        .DataAdd()
                    Next
                End If
            End If
            If .DataSave() Then
                Return selectedList.SessionID
            Else
                Return ""
            End If
        End With
    End Function
#End Region

#Region "ShowForm Funciton"

    ''' <summary>
    ''' Shows the confirmation dialog modally and topmost over the main window and returns its
    ''' result. The Using block disposes the form once it closes.
    ''' </summary>
    Public Function AP_ConfirmAlert() As DialogResult
        Using frm As New AP_frmConfirmAlert With {.TopMost = True}
            Return frm.ShowDialog(JS_MainForm)
        End Using
    End Function

    ''' <summary>
    ''' The call goes late-bound through CObj, so ShowTask is resolved on the main window at run
    ''' time. Nothing happens when there is no main window.
    ''' </summary>
    Public Sub AP_ShowTaskPanel(task As AP_clsTasks)
        If JS_MainForm Is Nothing Then Exit Sub
        If JS_MainForm IsNot Nothing Then CObj(JS_MainForm).ShowTask(task)
    End Sub

    Public Sub AP_ShowEntryPanel(para As JS_ParaFR, dockObj As Object)
        If JS_MainForm Is Nothing Then Exit Sub
        If JS_MainForm IsNot Nothing Then CObj(JS_MainForm).ShowEntry(para, dockObj)
    End Sub

    Public Sub AP_ShowEntryMsg(para As JS_ParaFR, dockObj As Object)
        If JS_MainForm Is Nothing Then Exit Sub
        If JS_MainForm IsNot Nothing Then CObj(JS_MainForm).ShowMsg(para, dockObj)
    End Sub

    ''' <summary>
    ''' Shows msg on the main window's message area and returns the text shown. The keys "ErrorSave"
    ''' and "ErrorPrt" become fixed Vietnamese messages: a save error, and a request to choose what
    ''' to print rather than all. Any other text passes unchanged. Without a main window, nothing is
    ''' shown and msg comes back as given.
    ''' </summary>
    Public Function AP_ShowAlertPanel(msg As String) As String
        If JS_MainForm Is Nothing Then Return msg
        If JS_MainForm IsNot Nothing Then
            ' Under Option Compare Text these cases match regardless of letter case, so
            ' "errorsave" is translated too.
            Select Case msg
                Case "ErrorSave"
                    msg = "Dữ liệu lưu gặp lỗi. Anh/Chị vui lòng kiểm tra lại."
                Case "ErrorPrt"
                    msg = "Dữ liệu nặng, Anh/Chị hãy chọn thứ cần in, đừng in tất cả."
            End Select
            CObj(JS_MainForm).SetMsg = msg
        End If
        Return msg
    End Function

    ''' <summary>The main window's status line shows msg (the same as AP_ShowAlertPanel).</summary>
    Public Sub AP_ShowStatusText(msg As String)
        AP_ShowAlertPanel(msg)
    End Sub

    ''' <summary>
    ''' Opens the item balance dialog modally over the main window for the given session and
    ''' transaction IDs.
    ''' </summary>
    Public Sub AP_ShowItemBal(sessionID As String, transID As String)
        With New AP_frmItemInstant
            .SessionID = sessionID
            .TransID = transID
            .ShowDialog(JS_MainForm)
        End With
    End Sub
    ''' <summary>
    ''' Lists the rows of _dt in the "IMPER" grid layout. The message says some catalog codes used
    ''' are not yet in the software's data and asks the user to check the list below.
    ''' </summary>
    Public Sub AP_ShowImportErr(_dt As DataTable)
        With New AP_frmShowData
            .GridID = "IMPER"
            .Msg = "Một số mã danh mục sử dụng chưa có trong dữ liệu phần mềm."
            .Msg += vbCrLf & "Anh/Chị vui lòng kiểm tra lỗi theo danh sách bên dưới."
            .Data = _dt
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Changes one column of one row through AP_spEntry_Upd, stamped with the logged-in user. The
    ''' text, decimal and date values are always all sent. Returns whatever ExecNonTrans reports.
    ''' </summary>
    Public Function AP_EntryUpd(mRowID As String, tblName As String, colName As String, valText As String, valDec As Decimal, valDate As Date) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spEntry_Upd"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", mRowID)
            .SqlParaAdd("@TblName", tblName)
            .SqlParaAdd("@ColName", colName)
            .SqlParaAdd("@ValText", valText)
            .SqlParaAdd("@ValDec", valDec)
            .SqlParaAdd("@ValDate", valDate)
            .SqlParaAdd("@UserID", JS_LoginID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Returns the entry ID the weighing-map form leaves in MenuAllow.ParaFR when it closes with
    ''' OK, otherwise Nothing rather than "".
    ''' </summary>
    Public Function AP_Weigh(allow As JS_MenuAllow) As String
        With New SS.SS_frmWeighingMap
            .MenuAllow = allow
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return .MenuAllow.ParaFR.EntryID
            Else
                Return Nothing
            End If
        End With
    End Function
#End Region

#Region "Addrress + Phone"
    ''' <summary>
    ''' Opens the address list under menu "ADBA" using the caller's permissions object. Returns the
    ''' chosen row on OK and Nothing otherwise; the form is disposed either way.
    ''' </summary>
    Public Function AP_DevAddr(_Allow As JS_MenuAllow, _IsSelect As Boolean) As DataRow
        Dim mRow As DataRow = Nothing
        Dim frm As New CL_frmDevAddr
        With frm
            .MenuAllow = _Allow
            .MenuAllow.MenuID = "ADBA"
            .IsSelect = _IsSelect
            If .ShowDialog() = DialogResult.OK Then mRow = .SelectedRow
        End With
        frm.Dispose()
        Return mRow
    End Function
    ''' <summary>
    ''' Permissions are loaded by AllowGet under menu "CLO" for the current user and branch before
    ''' MenuID is switched to "CLOA" on the form. The load therefore reflects "CLO". Returns the
    ''' chosen address row on OK, else Nothing.
    ''' </summary>
    Public Function AP_ObjAddr(_ObjectID As String, _ObjectName As String, _IsSelect As Boolean) As DataRow
        Dim mRow As DataRow = Nothing

        Dim AllowObject As New JS_MenuAllow
        Dim frm As CL_frmObjectAddr
        With AllowObject
            .MenuID = "CLO"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With
        frm = New CL_frmObjectAddr
        With frm
            .ObjectID = _ObjectID
            .ObjectText = _ObjectName
            .MenuAllow = AllowObject
            .MenuAllow.MenuID = "CLOA"
            .IsSelect = _IsSelect
            If .ShowDialog() = DialogResult.OK Then mRow = .SelectedRow
        End With
        frm.Dispose()

        Return mRow
    End Function
    ''' <summary>
    ''' Same flow as AP_ObjAddr, but the form runs as "CLOS" and returns the chosen signer row.
    ''' </summary>
    Public Function AP_ObjSigner(_ObjectID As String, _ObjectName As String, _IsSelect As Boolean) As DataRow
        Dim mRow As DataRow = Nothing

        Dim AllowObject As New JS_MenuAllow
        Dim frm As CL_frmObjectSigner
        With AllowObject
            .MenuID = "CLO"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With
        frm = New CL_frmObjectSigner
        With frm
            .ObjectID = _ObjectID
            .ObjectText = _ObjectName
            .MenuAllow = AllowObject
            .MenuAllow.MenuID = "CLOS"
            .IsSelect = _IsSelect
            If .ShowDialog() = DialogResult.OK Then mRow = .SelectedRow
        End With
        frm.Dispose()

        Return mRow
    End Function
    ''' <summary>
    ''' Same flow as AP_ObjAddr with menu "CLOB". The object is passed through the form's List,
    ''' whose address, code and phone are reset to "" first.
    ''' </summary>
    Public Function AP_ObjBank(_ObjectID As String, _ObjectName As String, _IsSelect As Boolean) As DataRow
        Dim mRow As DataRow = Nothing

        Dim AllowObject As New JS_MenuAllow
        Dim frm As CL_frmObjectBank
        With AllowObject
            .MenuID = "CLO"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With
        frm = New CL_frmObjectBank
        With frm
            .List.ObjectID = _ObjectID
            .List.ObjectText = _ObjectName
            .List.ObjectAddr = ""
            .List.ObjectCode = ""
            .List.ObjectTel = ""
            .MenuAllow = AllowObject
            .MenuAllow.MenuID = "CLOB"
            .IsSelect = _IsSelect
            If .ShowDialog() = DialogResult.OK Then mRow = .SelectedRow
        End With
        frm.Dispose()

        Return mRow
    End Function

#End Region

#Region "Dev Utils"
    ''' <summary>
    ''' Fetches data-error rows for a session, transaction, branch and date from CZ_spDataError_Get.
    ''' signalID defaults to "" and iSave to 0.
    ''' </summary>
    Public Function AP_DataErr(sessionID As String, transID As String, branchID As String, entryDate As Date, Optional signalID As String = "", Optional iSave As Byte = 0) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CZ_spDataError_Get"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", sessionID)
            .SqlParaAdd("@TransID", transID)
            .SqlParaAdd("@BranchID", branchID)
            .SqlParaAdd("@EntryDate", entryDate)
            .SqlParaAdd("@SignalID", signalID)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ReturnDataTable()
        End With

    End Function
#End Region

#Region "Genaral"
    ''' <summary>
    ''' Returns True, after warning the user, when AD_spUserExec_Get reports a row for this menu.
    ''' The warning names the value in the second column of the first row. Callers treat True as
    ''' "someone else is running this process". The shared JS_Msg.Msg1 text is overwritten as a side
    ''' effect.
    ''' </summary>
    Public Function AP_spExec(menuID As String) As Boolean
        Dim tbl As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserExec_Get"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", menuID)
            .SqlParaAdd("@UserID", JS_LoginID)
            tbl = .ReturnDataTable()
        End With

        If tbl.Rows.Count > 0 Then
            JS_Common.JS_Msg.Msg1 = "Đang có User chạy lệnh xử lý: {0}"
            JS_MsgBox(String.Format(JS_Common.JS_Msg.Msg1, tbl.Rows(0)(1)), MsgBoxStyle.Exclamation, JS_MsgImage.Warning, JS_MsgButton.OK)

            Return True
        End If

        Return False

    End Function

    ''' <summary>Writes one line of the audit log (AP_clsAuditLog) for the logged-in user.</summary>
    Public Sub AP_AuditLog(menuID As String, actionID As String, mRowID As String, entryID As String, entryValue As Decimal)
        AP_AuditLog(menuID, actionID, mRowID, entryID, "", entryValue)
    End Sub
    Public Sub AP_AuditLog(menuID As String, actionID As String, mRowID As String, entryID As String, notes As String, entryValue As Decimal)
        ' The audit entry is built by an object initializer and saved at once; DataSave's result
        ' is not checked.
        With New AP_clsAuditLog With {.MenuID = menuID, .ActionID = actionID, .MRowID = mRowID, .EntryID = entryID, .Notes = notes, .EntryValue = entryValue}
            .DataSave()
        End With
    End Sub

    ''' <summary>
    ''' Maps the form parameters onto the action log: CustomText becomes Action, SessionID becomes
    ''' LogsID and OptionText becomes Notes before the record is saved.
    ''' </summary>
    Public Sub YY_ActionLogs(para As JS_ParaFR)
        With New YY_clsAction
            .MenuID = para.MenuID
            .Action = para.CustomText
            .LogsID = para.SessionID
            .MRowID = para.MRowID
            .EntryID = para.EntryID
            .Notes = para.OptionText
            .DataSave()
        End With
    End Sub
    ''' <summary>
    ''' Tidies text by plain replacement: tabs become ", ", ".;" becomes "; ", and runs of spaces
    ''' shrink to one. Example: "a&lt;tab&gt;b.;  c" becomes "a, b;   c", and the loop collapses it
    ''' to "a, b; c".
    ''' </summary>
    Public Function AP_PlainText(rtf As String) As String
        Dim plain As String = rtf
        If rtf.Equals("") Then Return plain

        plain = Replace(plain, vbTab, ", ")
        plain = Replace(plain, ".;", "; ")

        ' A single Replace pass would only halve long runs of spaces, so the loop repeats until no
        ' double space remains.
        Do While plain.IndexOf("  ") >= 0
            plain = Replace(plain, "  ", " ")
        Loop

        Return plain.ToString()
    End Function
    ''' <summary>
    ''' Reads the current time from the database server with SYSDATETIME, so screens share the
    ''' server's clock. It falls back to the local clock only if no row comes back.
    ''' </summary>
    Public Function AP_SvrDate() As Date
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT SYSDATETIME() AS NowDate"
            .SqlParaClear()
            Dim tbl As DataTable = .ReturnDataTable()
            If tbl.Rows.Count > 0 Then
                Return CDate(tbl.Rows(0)(0))
            Else
                Return Now.ToLocalTime
            End If
        End With

    End Function

    ''' <summary>
    ''' Takes the disabled-control color from the active DevExpress skin, so it follows whichever
    ''' skin is in use.
    ''' </summary>
    Public Function AP_GetColorDisable() As Drawing.Color
        Return DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel).Colors(DevExpress.Skins.CommonColors.DisabledControl)

    End Function

#End Region

#Region "ID processing"
    ''' <summary>
    ''' Removes the trailing run of digits from an ID and keeps the prefix. Examples: "INV0045"
    ''' gives "INV", "ABC" stays "ABC", and the all-digit "2024" gives "". Empty input is returned
    ''' as is.
    ''' </summary>
    Public Function AP_GetFixedID(last As String) As String
        If last.Equals("") Then Return last

        Dim digits As String = ""
        Dim key As String
        Dim lastLen As Integer = last.Length
        ' The loop bound reaches 0, but the exit at position 1 stops it before Substring could be
        ' called with -1.
        For position As Integer = lastLen To 0 Step -1
            key = last.Substring(position - 1, 1)
            If {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}.Contains(key) Then
                digits = key & digits
                If position = 1 Then Exit For
            Else
                Exit For
            End If
        Next

        If digits.Length > 0 Then
            Return last.Substring(0, last.Length - digits.Length)
        Else
            Return last
        End If
    End Function
#End Region
End Module
