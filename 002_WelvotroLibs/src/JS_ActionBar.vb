' Provides a DevExpress user control with Add, Edit, Delete, Undo, Save, Print and Close buttons,
' a data navigator and a message label, which a JS_Form hosts to drive its record workflow. Each
' button click raises an event that the host handles. Edit, Delete, Save and Print first raise a
' matching "Bef" event, where a handler can cancel the action by setting the clicked button's Tag
' to a non-empty string. When IsAllow is set, these clicks also check the date lock and branch
' permissions against Info before raising the main event. On Load the bar attaches to its parent
' JS_Form, and each StatusChanged from the form re-enables the buttons and locks or unlocks
' editors according to the form's iStatus. Option Compare Text makes the Select Case on button
' names in MenuItemAdd case-insensitive, but it does not affect the .Equals calls.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class JS_ActionBar
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Document being acted on. The permission and lock checks read its Trans.TransID, BranchID,
    ''' CreatorID, IsMnger, iApp, iClosed, Inherited and DocumentDate.
    ''' </summary>
    <ToolboxItem(False)>
    <Browsable(False)>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public Property Info As New JS_EntryInfo
    <ToolboxItem(False)>
    <Browsable(False)>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public Property IsLockControl As Boolean = True
    ''' <summary>
    ''' When True, Edit, Delete and Save run the date-lock and branch-permission checks before
    ''' raising their main event. Print then checks the closed flag for the listed transaction
    ''' codes. When False, only a "Bef" handler's veto can stop these actions.
    ''' </summary>
    <ToolboxItem(False)>
    <Browsable(False)>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public Property IsAllow As Boolean = False
    ''' <summary>
    ''' Reused for every check: GetBranchAllow overwrites its keys and reloads it, so its
    ''' IsEdit/IsDel/IsAdd/IsRL/iSPC values always reflect the latest click.
    ''' </summary>
    Private Property BranchAllow As New JS_MenuAllow
    ''' <summary>
    ''' Assigned in Me_Load only when the parent form is a JS_Form, and stays Nothing otherwise. The
    ''' Add, Edit, Delete, Save and Close handlers test for Nothing before reading it.
    ''' </summary>
    Private Property PaForm As JS_Form

    ''' <summary>
    ''' Passes straight through to the navigator, so binding the bar binds naviData, and Position
    ''' follows the navigator's current row.
    ''' </summary>
    <ToolboxItem(False)>
    <Browsable(False)>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public Property DataSource() As Object
        Get
            Return naviData.DataSource
        End Get
        Set(value As Object)
            naviData.DataSource = value
        End Set
    End Property
    <ToolboxItem(False)>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Position() As Integer
        Get
            Return naviData.Position
        End Get
        Set(value As Integer)
            naviData.Position = value
        End Set
    End Property
    ''' <summary>
    ''' Set to Position just before ClickAdd, ClickEdit and ClickDel are raised, so handlers can
    ''' return to the row that was current before the action.
    ''' </summary>
    <ToolboxItem(False)>
    <Browsable(False)>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public Property PositionOld As Integer
    ''' <summary>
    ''' Passed as iFilter to the date-lock query in DateLocked, with a default of 1.
    ''' </summary>
    <ToolboxItem(False)>
    <Browsable(False)>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public Property iRange As Byte = 1
    ''' <summary>iRange's code for all ranges (0), as CL.ADEnum.iRange.iAll.</summary>
    Public NotInheritable Class JS_ActionBarEnum
        Public Enum iRange As Byte
            iAll = 0
        End Enum
    End Class
    Public Property AddEnable() As Boolean
        Get
            Return btnAdd.Enabled
        End Get
        Set(value As Boolean)
            btnAdd.Enabled = value
        End Set
    End Property
    Public Property EditEnable() As Boolean
        Get
            Return btnEdit.Enabled
        End Get
        Set(value As Boolean)
            btnEdit.Enabled = value
        End Set
    End Property
    Public Property DelEnable() As Boolean
        Get
            Return btnDel.Enabled
        End Get
        Set(value As Boolean)
            btnDel.Enabled = value
        End Set
    End Property
    Public Property UndoEnable() As Boolean
        Get
            Return btnUndo.Enabled
        End Get
        Set(value As Boolean)
            btnUndo.Enabled = value
        End Set
    End Property
    Public Property SaveEnable() As Boolean
        Get
            Return btnSave.Enabled
        End Get
        Set(value As Boolean)
            btnSave.Enabled = value
        End Set
    End Property
    Public Property PrintEnable() As Boolean
        Get
            Return btnPrint.Enabled
        End Get
        Set(value As Boolean)
            btnPrint.Enabled = value
        End Set
    End Property
    Public Property CloseEnable() As Boolean
        Get
            Return btnClose.Enabled
        End Get
        Set(value As Boolean)
            btnClose.Enabled = value
        End Set
    End Property
    Public Property NaviEnable() As Boolean
        Get
            Return naviData.Enabled
        End Get
        Set(value As Boolean)
            naviData.Enabled = value
        End Set
    End Property
    Public Property AddVisible() As Boolean
        Get
            Return btnAdd.Visible
        End Get
        Set(value As Boolean)
            btnAdd.Visible = value
        End Set
    End Property
    Public Property EditVisible() As Boolean
        Get
            Return btnEdit.Visible
        End Get
        Set(value As Boolean)
            btnEdit.Visible = value
        End Set
    End Property
    Public Property DelVisible() As Boolean
        Get
            Return btnDel.Visible
        End Get
        Set(value As Boolean)
            btnDel.Visible = value
        End Set
    End Property
    Public Property UndoVisible() As Boolean
        Get
            Return btnUndo.Visible
        End Get
        Set(value As Boolean)
            btnUndo.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Save, Print, Close and the navigator are the only controls summed into the right panel's
    ''' width, so changing their visibility calls ResizeWidth. Add, Edit, Delete and Undo setters do
    ''' not.
    ''' </summary>
    Public Property SaveVisible() As Boolean
        Get
            Return btnSave.Visible
        End Get
        Set(value As Boolean)
            btnSave.Visible = value
            ResizeWidth()
        End Set
    End Property
    Public Property PrintVisible() As Boolean
        Get
            Return btnPrint.Visible
        End Get
        Set(value As Boolean)
            btnPrint.Visible = value
            ResizeWidth()
        End Set
    End Property
    Public Property CloseVisible() As Boolean
        Get
            Return btnClose.Visible
        End Get
        Set(value As Boolean)
            btnClose.Visible = value
            ResizeWidth()
        End Set
    End Property
    Public Property NaviVisible() As Boolean
        Get
            Return naviData.Visible
        End Get
        Set(value As Boolean)
            naviData.Visible = value
            ResizeWidth()
        End Set
    End Property
    Public Property AddText() As String
        Get
            Return btnAdd.Text
        End Get
        Set(value As String)
            btnAdd.Text = value
        End Set
    End Property
    Public Property EditText() As String
        Get
            Return btnEdit.Text
        End Get
        Set(value As String)
            btnEdit.Text = value
        End Set
    End Property
    Public Property DelText() As String
        Get
            Return btnDel.Text
        End Get
        Set(value As String)
            btnDel.Text = value
        End Set
    End Property
    Public Property UndoText() As String
        Get
            Return btnUndo.Text
        End Get
        Set(value As String)
            btnUndo.Text = value
        End Set
    End Property
    Public Property SaveText() As String
        Get
            Return btnSave.Text
        End Get
        Set(value As String)
            btnSave.Text = value
        End Set
    End Property
    Public Property PrintText() As String
        Get
            Return btnPrint.Text
        End Get
        Set(value As String)
            btnPrint.Text = value
        End Set
    End Property
    Public Property CloseText() As String
        Get
            Return btnClose.Text
        End Get
        Set(value As String)
            btnClose.Text = value
        End Set
    End Property
    ''' <summary>
    ''' When False, Msg and MsgSet still update the label but skip the pop-up alert.
    ''' </summary>
    Public Property IsShowAlert() As Boolean = True
    ''' <summary>
    ''' Shows Msg2 only when JS_LangID is "EG" and Msg2 is neither null nor empty; otherwise it
    ''' shows Msg1. For example, with "EG" and an empty Msg2 the Msg1 text is shown. An empty result
    ''' leaves the label blank and raises no alert.
    ''' </summary>
    Public WriteOnly Property Msg() As JS_MsgResult
        Set(value As JS_MsgResult)
            If JS_LangID.Equals("EG") AndAlso Not JS_IsNull(value.Msg2, "").Equals("") Then
                lblMsg.Text = value.Msg2
            Else
                lblMsg.Text = value.Msg1
            End If
            If lblMsg.Text.Equals("") Then Exit Property
            If IsShowAlert Then JS_ShowAlert(PaForm, lblMsg.Text, "Thông báo . . .")
        End Set
    End Property
    ''' <summary>
    ''' Same display and alert rule as Msg, but takes the text as given, with no language choice.
    ''' </summary>
    Public WriteOnly Property MsgSet() As String
        Set(value As String)
            lblMsg.Text = value
            If lblMsg.Text.Equals("") Then Exit Property
            If IsShowAlert Then JS_ShowAlert(PaForm, lblMsg.Text, "Thông báo . . .")
        End Set
    End Property
    ''' <summary>
    ''' Also called on Load and on every form status change, so a message lasts only until the next
    ''' status transition.
    ''' </summary>
    Public Sub MsgClear()
        lblMsg.Text = ""
    End Sub
#Region "Tooltip"
    Public Property AddToolTip() As String
        Get
            Return btnAdd.ToolTip
        End Get
        Set(value As String)
            btnAdd.ToolTip = value
        End Set
    End Property
    Public Property EditToolTip() As String
        Get
            Return btnEdit.ToolTip
        End Get
        Set(value As String)
            btnEdit.ToolTip = value
        End Set
    End Property
    Public Property DelToolTip() As String
        Get
            Return btnDel.ToolTip
        End Get
        Set(value As String)
            btnDel.ToolTip = value
        End Set
    End Property
    Public Property UndoToolTip() As String
        Get
            Return btnUndo.ToolTip
        End Get
        Set(value As String)
            btnUndo.ToolTip = value
        End Set
    End Property
    Public Property SaveToolTip() As String
        Get
            Return btnSave.ToolTip
        End Get
        Set(value As String)
            btnSave.ToolTip = value
        End Set
    End Property
    Public Property PrintToolTip() As String
        Get
            Return btnPrint.ToolTip
        End Get
        Set(value As String)
            btnPrint.ToolTip = value
        End Set
    End Property
#End Region
#Region "Image"
    Public Property AddImage() As Image
        Get
            Return btnAdd.Image
        End Get
        Set(value As Image)
            btnAdd.Image = value
        End Set
    End Property
    Public Property EditImage() As Image
        Get
            Return btnEdit.Image
        End Get
        Set(value As Image)
            btnEdit.Image = value
        End Set
    End Property
    Public Property DelImage() As Image
        Get
            Return btnDel.Image
        End Get
        Set(value As Image)
            btnDel.Image = value
        End Set
    End Property
    Public Property UndoImage() As Image
        Get
            Return btnUndo.Image
        End Get
        Set(value As Image)
            btnUndo.Image = value
        End Set
    End Property
    Public Property SaveImage() As Image
        Get
            Return btnSave.Image
        End Get
        Set(value As Image)
            btnSave.Image = value
        End Set
    End Property
    Public Property PrintImage() As Image
        Get
            Return btnPrint.Image
        End Get
        Set(value As Image)
            btnPrint.Image = value
        End Set
    End Property
    Public Property CloseImage() As Image
        Get
            Return btnClose.Image
        End Get
        Set(value As Image)
            btnClose.Image = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Keys the permission lookup by the document's transaction ID, the current login and the
    ''' document's branch. AllowGet then fills the flags that the Edit, Delete and Save handlers
    ''' read right after this call.
    ''' </summary>
    Private Sub GetBranchAllow()
        With BranchAllow
            .MenuID = Info.Trans.TransID
            .UserID = JS_LoginID
            .BranchID = Info.BranchID
            .AllowGet()
        End With
    End Sub
    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Reloads Info. The click checks read Info's fields, so it must hold the current document's
    ''' data when a button is pressed.
    ''' </summary>
    Public Sub ActionBarGet()
        Info.DataGet()
    End Sub
    ''' <summary>
    ''' Each "Bef" event fires before any built-in check. A handler cancels by setting the sender
    ''' button's Tag to any non-empty string, and the click then ends silently.
    ''' </summary>
    Public Event ClickEditBef As OnClickEditBef
    Public Event ClickDelBef As OnClickDelBef
    Public Event ClickSaveBef As OnClickSaveBef
    Public Event ClickPrintBef As OnClickPrintBef
    Public Event MenuClickBef As OnMenuClickBef
    Public Event ClickAdd As OnClickAdd
    Public Event ClickEdit As OnClickEdit
    Public Event ClickDel As OnClickDel
    Public Event ClickUndo As OnClickUndo
    Public Event ClickSave As OnClickSave
    Public Event ClickPrint As OnClickPrint
    Public Event ClickClose As OnClickClose
    Public Event PositionChanged As OnPositionChanged
    Public Event StatusChanged As OnStatusChanged
    Public Event MenuClick As OnMenuClick
    Public Event ControlShortcut As OnControlShortcut

    ''' <summary>
    ''' Add has no veto or permission check. The button is disabled while ClickAdd runs to block a
    ''' second click. Its earlier state is restored only when there is no form or the form's status
    ''' is 0 or 1. If the handler moved the form into editing, ButtonLocked has already set the
    ''' buttons and that state is kept.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        PositionOld = Position
        Dim _Enable As Boolean = btnAdd.Enabled
        btnAdd.Enabled = False
        RaiseEvent ClickAdd(btnAdd, e)
        If PaForm Is Nothing OrElse PaForm.iStatus <= 1 Then btnAdd.Enabled = _Enable
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows its message, sets Tag to "Deny" and
    ''' stops. The order is: Bef veto, date lock, branch edit right, owner rule, approval, closed,
    ''' then inheritance.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        btnEdit.Tag = ""
        RaiseEvent ClickEditBef(btnEdit, e)
        If Not btnEdit.Tag.Equals("") Then Exit Sub
        If IsAllow Then
            ' DateLocked shows its own message through Msg, so this exit adds no text of its own.
            If DateLocked() Then Exit Sub
            GetBranchAllow()
            If Not BranchAllow.IsEdit Then
                With JS_Msg
                    .Msg1 = "Anh/Chị không có Quyền SỬA dữ liệu của Đơn vị: " & Info.BranchID
                    .Msg2 = "You can not modified document of Branch: " & Info.BranchID
                End With
                Msg = JS_Msg
                btnEdit.Tag = "Deny"
                Exit Sub
            End If
            ' iSPC selects the owner rule. A value of 1 requires Info.IsMnger. A value of 2 or 3
            ' requires the current login to be the document's creator. Any other value applies no
            ' owner check.
            Select Case BranchAllow.iSPC
                Case 1
                    If Not Info.IsMnger Then
                        With JS_Msg
                            .Msg1 = "Anh/Chị không có Quyền SỬA dữ liệu của Người nhập: " & Info.CreatorID
                            .Msg2 = "You can not modified document of User: " & Info.CreatorID
                        End With
                        Msg = JS_Msg
                        btnEdit.Tag = "Deny"
                        Exit Sub
                    End If
                Case 2, 3
                    If Not Info.CreatorID.Equals(JS_LoginID) Then
                        With JS_Msg
                            .Msg1 = "Anh/Chị không có Quyền SỬA dữ liệu của Người nhập: " & Info.CreatorID
                            .Msg2 = "You can not modified document of User: " & Info.CreatorID
                        End With
                        Msg = JS_Msg
                        btnEdit.Tag = "Deny"
                        Exit Sub
                    End If
            End Select
            ' A document with iApp above 1 is treated as approved and can be edited only if the
            ' branch permission has IsRL.
            If Info.iApp > 1 AndAlso Not BranchAllow.IsRL Then
                With JS_Msg
                    .Msg1 = "Chứng từ Đã (đang) DUYỆT. Anh/Chị không thể SỬA được"
                    .Msg2 = "This document has Approved. You can not modified."
                End With
                Msg = JS_Msg
                btnEdit.Tag = "Deny"
                Exit Sub
            End If

            If Info.iClosed > 0 Then
                With JS_Msg
                    .Msg1 = "Chứng từ đã bị Đóng. Anh/Chị không thể SỬA được"
                    .Msg2 = "This document has Closed. You can not modified."
                    Msg = JS_Msg
                    btnEdit.Tag = "Deny"
                    Exit Sub
                End With
            End If
            ' The inheritance limit depends on the transaction type. When iInherit > 0, any
            ' Inherited of 1 or more blocks the edit; otherwise only 2 or more blocks it. For
            ' example, Inherited = 1 blocks in the first case and passes in the second.
            If Info.Trans.iInherit > 0 Then
                If Not Info.Inherited < 1 Then
                    With JS_Msg
                        .Msg1 = "Chứng từ đã có chứng từ thừa hưởng. Anh/Chị không thể SỬA được"
                        .Msg2 = "This document has inherited. You can not modified."
                        Msg = JS_Msg
                        btnEdit.Tag = "Deny"
                        Exit Sub
                    End With
                End If
            Else
                If Not Info.Inherited <= 1 Then
                    With JS_Msg
                        .Msg1 = "Chứng từ đã có chứng từ thừa hưởng. Anh/Chị không thể SỬA được"
                        .Msg2 = "This document has inherited. You can not modified."
                        Msg = JS_Msg
                        btnEdit.Tag = "Deny"
                        Exit Sub
                    End With
                End If
            End If
        End If
        If Not btnEdit.Tag.Equals("") Then Exit Sub
        PositionOld = Position
        Dim _Enable As Boolean = btnEdit.Enabled
        btnEdit.Enabled = False
        RaiseEvent ClickEdit(btnEdit, e)
        ' The earlier Enabled state comes back only when the form is absent or still in status 1.
        ' A status change from the handler has already been applied by ButtonLocked.
        If PaForm Is Nothing OrElse PaForm.iStatus = 1 Then btnEdit.Enabled = _Enable
    End Sub
    ''' <summary>
    ''' Follows the Edit sequence, except that any Inherited above 0 blocks regardless of the
    ''' transaction type, the inheritance check comes before the closed check, and a Yes/No
    ''' confirmation is asked last.
    ''' </summary>
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        btnDel.Tag = ""
        RaiseEvent ClickDelBef(btnDel, e)
        If Not btnDel.Tag.Equals("") Then Exit Sub
        If IsAllow Then
            If DateLocked() Then Exit Sub
            GetBranchAllow()
            If Not BranchAllow.IsDel Then
                With JS_Msg
                    .Msg1 = "Anh/Chị không có Quyền XÓA dữ liệu của Đơn vị: " & Info.BranchID
                    .Msg2 = "You can not delete document of Branch: " & Info.BranchID
                End With
                Msg = JS_Msg
                btnDel.Tag = "Deny"
                Exit Sub
            End If
            Select Case BranchAllow.iSPC
                Case 1
                    If Not Info.IsMnger Then
                        With JS_Msg
                            .Msg1 = "Anh/Chị không có Quyền XÓA dữ liệu của Người dùng này: " & Info.CreatorID
                            .Msg2 = "You can not delete document of User: " & Info.CreatorID
                        End With
                        Msg = JS_Msg
                        btnDel.Tag = "Deny"
                        Exit Sub
                    End If
                Case 2, 3
                    If Not Info.CreatorID.Equals(JS_LoginID) Then
                        With JS_Msg
                            .Msg1 = "Anh/Chị không có Quyền XÓA dữ liệu của Người dùng này: " & Info.CreatorID
                            .Msg2 = "You can not delete document of User: " & Info.CreatorID
                        End With
                        Msg = JS_Msg
                        btnDel.Tag = "Deny"
                        Exit Sub
                    End If
            End Select
            If Info.iApp > 1 AndAlso Not BranchAllow.IsRL Then
                With JS_Msg
                    .Msg1 = "Chứng từ này Đã (đang) Duyệt. Anh/Chị không thể XÓA được."
                    .Msg2 = "This document has Approved. You can not delete."
                    Msg = JS_Msg
                    btnDel.Tag = "Deny"
                    Exit Sub
                End With
            End If
            If Info.Inherited > 0 Then
                With JS_Msg
                    .Msg1 = "Chứng từ này đã được thừa hưởng. Anh/Chị không thể XÓA được."
                    .Msg2 = "This document has inherited. You can not delete."
                    Msg = JS_Msg
                    btnDel.Tag = "Deny"
                    Exit Sub
                End With
            End If
            If Info.iClosed > 0 Then
                With JS_Msg
                    .Msg1 = "Chứng từ này đã Đóng. Anh/Chị không thể XÓA được."
                    .Msg2 = "This document has closed. You can not delete."
                    Msg = JS_Msg
                    btnDel.Tag = "Deny"
                    Exit Sub
                End With
            End If
        End If
        If Not btnDel.Tag.Equals("") Then Exit Sub
        With JS_Msg
            .Msg1 = "Anh/Chị có chắc chắn muốn xóa dữ liệu đang chọn không?"
            .Msg2 = "Are you sure Delete this document?"
        End With
        ' Answering No abandons the delete before PositionOld is saved or ClickDel is raised.
        If JS_MsgBox(JS_Msg.Msg, MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Both) = DialogResult.No Then
            Exit Sub
        End If
        PositionOld = Position
        Dim _Enable As Boolean = btnDel.Enabled
        btnDel.Enabled = False
        RaiseEvent ClickDel(btnDel, e)
        If PaForm Is Nothing OrElse PaForm.iStatus = 1 Then btnDel.Enabled = _Enable
    End Sub
    ''' <summary>
    ''' Clears the JS_ErrorPro list before asking, so that list is emptied even when the user
    ''' answers No.
    ''' </summary>
    Private Sub btnUndo_Click(sender As Object, e As EventArgs) Handles btnUndo.Click
        JS_ErrorPro.Clear()
        With JS_Msg
            .Msg1 = "Anh/Chị có chắc chắn muốn HỦY BỎ dữ liệu đang làm không?"
            .Msg2 = "Are you sure Cancel the job not yet saved?"
        End With
        If JS_MsgBox(JS_Msg.Msg, MsgBoxStyle.YesNo, JS_MsgImage.Question, JS_MsgButton.Both) = DialogResult.No Then
            Exit Sub
        End If
        Try
            RaiseEvent ClickUndo(btnUndo, e)
            ' If the handler left the form in an editing status, the bar drops it back itself.
            ' Position 0 or above, any shown row, gives status 1. An empty source gives
            ' status 0.
            If PaForm.iStatus > 1 Then
                ' If resetting the status throws, the error is shown, and the form is closed when
                ' Undo is still enabled, so the user is not left in a half-reset state.
                Try
                    If naviData.Position >= 0 Then
                        PaForm.iStatus = 1
                    Else
                        PaForm.iStatus = 0
                    End If
                Catch ex As Exception
                    JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.CancelOnly)
                    If btnUndo.Enabled Then
                        PaForm.Close()
                    End If
                End Try
            End If
        Catch ex As Exception
            btnClose.Enabled = True
            JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.CancelOnly)
        End Try
        ' Close stays reachable whenever Undo is still enabled or the form is still editing after
        ' the handlers ran.
        If btnUndo.Enabled OrElse (PaForm IsNot Nothing AndAlso PaForm.iStatus > 1) Then btnClose.Enabled = True
    End Sub
    ''' <summary>
    ''' On Error GoTo L1 sends any runtime error to L1, which shows Err.Description. Vetoes, denials
    ''' and normal completion reach L1 as well, so the button's state is restored in one place.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo L1
        Dim IsEnable As Boolean = btnSave.Enabled
        btnSave.Tag = ""
        ' Moving focus to the button takes it from the editor that had it, which runs that
        ' editor's validation before the save handlers read values.
        btnSave.Focus()
        btnSave.Enabled = False
        RaiseEvent ClickSaveBef(btnSave, e)
        If Not btnSave.Tag.Equals("") Then GoTo L1
        If IsAllow Then
            If DateLocked() Then GoTo L1
            GetBranchAllow()
            ' Only new records, status 2, are checked against the branch Add right. A status of 3
            ' passes on to ClickSave with no branch check.
            If PaForm.iStatus = 2 AndAlso Not BranchAllow.IsAdd Then
                With JS_Msg
                    .Msg1 = "Anh/Chị không có Quyền THÊM dữ liệu cho Đơn vị: " & Info.BranchID
                    .Msg2 = "You can not Add document for Branch: " & Info.BranchID
                End With
                Msg = JS_Msg
                btnSave.Tag = "Deny"
                btnSave.Enabled = IsEnable
                GoTo L1
            End If
        End If
        If Not btnSave.Tag.Equals("") Then GoTo L1
        btnSave.Enabled = False
        RaiseEvent ClickSave(btnSave, e)
' The earlier Enabled state is restored only when there is no form or the form is still editing
' (status above 1), meaning the save was vetoed, denied or failed, so the user can retry. After a
' successful save that lowers the status, ButtonLocked controls the button.
L1:
        If Err.Number <> 0 Then JS_MsgBox(Err.Description, MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.CancelOnly)
        If PaForm Is Nothing OrElse PaForm.iStatus > 1 Then
            btnSave.Enabled = IsEnable
        End If
    End Sub
    ''' <summary>
    ''' The closed-document check applies only when IsAllow is set and the transaction code is in
    ''' the list. Unlike the other buttons, Print is always re-enabled after ClickPrint, whatever
    ''' the form's status.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        btnPrint.Tag = ""
        RaiseEvent ClickPrintBef(btnPrint, e)
        If Not btnPrint.Tag.Equals("") Then Exit Sub
        If IsAllow AndAlso {"PO", "PR", "PC", "SO", "SQ", "SM", "MO", "OO", "MR", "OR", "MP", "IR", "IS"}.Contains(Info.Trans.TransID) Then
            If Info.iClosed > 0 Then
                With JS_Msg
                    .Msg1 = "Chứng từ đã bị Đóng. Anh/Chị không thể In được"
                    .Msg2 = "This document has Closed. You can not print."
                    Msg = JS_Msg
                    btnPrint.Tag = "Deny"
                    Exit Sub
                End With
            End If
        End If
        btnPrint.Enabled = False
        RaiseEvent ClickPrint(btnPrint, e)
        btnPrint.Enabled = True
    End Sub
    ''' <summary>
    ''' ClickClose runs first, even when there is no form. For a modal form, setting DialogResult is
    ''' what closes it under WinForms, so only a modeless form needs an explicit Close.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        RaiseEvent ClickClose(btnClose, e)
        If PaForm Is Nothing Then Exit Sub
        PaForm.CanClose = True
        PaForm.DialogResult = DialogResult.No
        If PaForm.Modal Then
            PaForm.CanClose = True
        Else
            PaForm.Close()
        End If
    End Sub
    Private Sub naviData_PositionChanged(sender As Object, e As EventArgs) Handles naviData.PositionChanged
        RaiseEvent PositionChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Menu items on Add and Edit use the same Tag veto through MenuClickBef, but they run no
    ''' permission checks. The sender passed on is the menu item, not the button.
    ''' </summary>
    Private Sub btnAdd_MenuItemClick(sender As Object, e As EventArgs) Handles btnAdd.MenuItemClick
        btnAdd.Tag = ""
        RaiseEvent MenuClickBef(sender, e)
        If Not btnAdd.Tag.Equals("") Then Exit Sub
        RaiseEvent MenuClick(sender, e)
    End Sub
    Private Sub btnEdit_MenuItemClick(sender As Object, e As EventArgs) Handles btnEdit.MenuItemClick
        btnEdit.Tag = ""
        RaiseEvent MenuClickBef(sender, e)
        If Not btnEdit.Tag.Equals("") Then Exit Sub
        RaiseEvent MenuClick(sender, e)
    End Sub
    Private Sub btnPrint_MenuItemClick(sender As Object, e As EventArgs) Handles btnPrint.MenuItemClick
        btnPrint.Tag = ""
        RaiseEvent MenuClickBef(sender, e)
        If Not btnPrint.Tag.Equals("") Then Exit Sub
        ' Unlike the Print button, the menu path blocks closed documents for every transaction
        ' code whenever IsAllow is set.
        If IsAllow AndAlso Info.iClosed > 0 Then
            With JS_Msg
                .Msg1 = "Chứng từ đã bị Đóng. Anh/Chị không thể In được"
                .Msg2 = "This document has Closed. You can not print."
                Msg = JS_Msg
                btnPrint.Tag = "Deny"
                Exit Sub
            End With
        End If
        btnPrint.Enabled = False
        RaiseEvent MenuClick(sender, e)
        btnPrint.Enabled = True
    End Sub
    ''' <summary>
    ''' Skips everything in design mode. For a JS_Form parent, it subscribes to the form's
    ''' StatusChanged, KeyDown and Activated, so status changes, shortcuts and re-activation reach
    ''' the bar.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If btnAdd.IsDesignMode Then Exit Sub
        MsgClear()
        ResizeWidth()
        Dim _parentForm As Object = ParentForm
        If _parentForm Is Nothing Then Exit Sub
        If Not (TypeOf _parentForm Is JS_Form) Then Exit Sub
        PaForm = _parentForm
        AddHandler PaForm.StatusChanged, AddressOf FormStatusChanged
        AddHandler PaForm.KeyDown, AddressOf Me_KeyDown
        AddHandler PaForm.Activated, AddressOf Me_Activated
    End Sub
    ''' <summary>
    ''' Updates the buttons before re-raising, so StatusChanged handlers already see the new enabled
    ''' state, with the bar itself as sender.
    ''' </summary>
    Private Sub FormStatusChanged(Sender As Object, e As EventArgs)
        ButtonLocked()
        RaiseEvent StatusChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Maps the form's iStatus to button states. Status 0 allows only Add (if the form permits) and
    ''' Close. Status 1 is browsing, with Add, Edit, Delete and Print following the form's
    ''' MenuAllow. Statuses 2 and 3 are editing, with only Undo and Save. Any other value leaves
    ''' only Close. These are the form-level MenuAllow flags, not the per-branch BranchAllow.
    ''' </summary>
    Private Sub ButtonLocked()
        If btnAdd.IsDesignMode Then Exit Sub
        MsgClear()

        With PaForm
            Select Case .iStatus
                Case 0
                    btnAdd.Enabled = .MenuAllow.IsAdd
                    btnEdit.Enabled = False
                    btnUndo.Enabled = False
                    btnDel.Enabled = False
                    btnSave.Enabled = False
                    btnPrint.Enabled = False
                    btnClose.Enabled = True
                    naviData.Enabled = False
                Case 1
                    btnAdd.Enabled = .MenuAllow.IsAdd
                    btnEdit.Enabled = .MenuAllow.IsEdit
                    btnUndo.Enabled = False
                    btnDel.Enabled = .MenuAllow.IsDel
                    btnSave.Enabled = False
                    btnPrint.Enabled = .MenuAllow.IsPrt
                    btnClose.Enabled = True
                    naviData.Enabled = True
                Case 2, 3
                    btnAdd.Enabled = False
                    btnEdit.Enabled = False
                    btnUndo.Enabled = True
                    btnDel.Enabled = False
                    btnSave.Enabled = True
                    btnPrint.Enabled = False
                    btnClose.Enabled = False
                    naviData.Enabled = False
                Case Else
                    btnAdd.Enabled = False
                    btnEdit.Enabled = False
                    btnUndo.Enabled = False
                    btnDel.Enabled = False
                    btnSave.Enabled = False
                    btnPrint.Enabled = False
                    btnClose.Enabled = True
                    naviData.Enabled = False
            End Select

            ' Editors are unlocked only while editing (status 2 or above) and locked in every
            ' other status.
            If PaForm.iStatus >= 2 Then
                JS_LockEdit(PaForm, False)
            Else
                JS_LockEdit(PaForm, True)
            End If
        End With
    End Sub
    ''' <summary>
    ''' _Button is matched case-insensitively because of Option Compare Text. A name other than the
    ''' three listed adds nothing, though Refresh still runs.
    ''' </summary>
    Public Sub MenuItemAdd(_Button As String, _Name As String, _Text As String, _Tag As String, Optional _Image As Image = Nothing)
        Select Case _Button
            Case "btnAdd"
                btnAdd.MenuItemAdd(_Name, _Text, _Tag, _Image, False)
            Case "btnEdit"
                btnEdit.MenuItemAdd(_Name, _Text, _Tag, _Image, False)
            Case "btnPrint"
                btnPrint.MenuItemAdd(_Name, _Text, _Tag, _Image, False)
        End Select
        Refresh()
    End Sub
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        ResizeWidth()
    End Sub
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs)
        If e.Control Then
            Select Case e.KeyCode
                Case Windows.Forms.Keys.T
                    If btnAdd.Enabled AndAlso btnAdd.Visible Then btnAdd_Click(btnAdd, New System.EventArgs)
                Case Windows.Forms.Keys.E
                    If btnEdit.Enabled AndAlso btnEdit.Visible Then btnEdit_Click(btnEdit, New System.EventArgs)
                Case Windows.Forms.Keys.B
                    If btnDel.Enabled AndAlso btnDel.Visible Then btnDel_Click(btnDel, New System.EventArgs)
                Case Windows.Forms.Keys.K
                    If btnUndo.Enabled AndAlso btnUndo.Visible Then btnUndo_Click(btnUndo, New System.EventArgs)
                Case Windows.Forms.Keys.S, Windows.Forms.Keys.L
                    If btnSave.Enabled AndAlso btnSave.Visible Then btnSave_Click(btnSave, New System.EventArgs)
                Case Windows.Forms.Keys.I
                    If btnPrint.Enabled AndAlso btnPrint.Visible Then btnPrint_Click(btnPrint, New System.EventArgs)
                ' Any other Ctrl key is passed to ControlShortcut only while the sender, the form
                ' whose KeyDown this handles, is enabled and visible. Enabled and Visible are read
                ' late-bound on the Object sender.
                Case Else
                    If Not sender.Enabled Then Exit Sub
                    If Not sender.Visible Then Exit Sub
                    RaiseEvent ControlShortcut(sender, e)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Queries the lock for the document's transaction ID, date and iRange. A locked result is
    ''' shown through Msg, so the caller only needs to exit when this returns True.
    ''' </summary>
    Private Function DateLocked() As Boolean
        Dim Fr As New JS_ParaFR
        With Fr
            .MenuID = Info.Trans.TransID
            .iFilter = iRange
            .Date1 = Info.DocumentDate
        End With
        Dim MsgTmp As JS_MsgResult = JS_DateLocked(Fr)
        If MsgTmp.IsTrue Then Msg = MsgTmp
        Return MsgTmp.IsTrue
    End Function
    ''' <summary>
    ''' Height is fixed from the Add button. For example, a height of 24 with btnAdd.Top 2 and
    ''' FlowLayoutPanelR.Top 3 gives 24 + (2 + 3) * 2 = 34. The value does not depend on the current
    ''' Height, so a repeated SizeChanged sets the same height again.
    ''' </summary>
    Private Sub Me_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Height = btnAdd.Height + (btnAdd.Top + FlowLayoutPanelR.Top) * 2
        naviData.Height = btnAdd.Height
        ResizeWidth()
    End Sub
    ''' <summary>
    ''' Sums a base of 20 plus each visible right-side control's width plus 5. For example, with
    ''' Save and Close visible at 80 each and Print and the navigator hidden, the width is 20 + 85 +
    ''' 85 = 190.
    ''' </summary>
    Public Sub ResizeWidth()
        Dim PanelWidth As Integer = 20
        If btnSave.Visible Then PanelWidth = PanelWidth + btnSave.Width + 5
        If btnPrint.Visible Then PanelWidth = PanelWidth + btnPrint.Width + 5
        If btnClose.Visible Then PanelWidth = PanelWidth + btnClose.Width + 5
        If naviData.Visible Then PanelWidth = PanelWidth + naviData.Width + 5
        FlowLayoutPanelR.Width = PanelWidth
    End Sub
    ''' <summary>
    ''' Every event signature takes (sender, EventArgs) except OnControlShortcut, which carries
    ''' KeyEventArgs so handlers can read the pressed key.
    ''' </summary>
    Public Delegate Sub OnClickAdd(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickClose(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickDel(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickDelBef(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickEdit(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickEditBef(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickPrintBef(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickSave(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickSaveBef(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnClickUndo(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnControlShortcut(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Delegate Sub OnMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnMenuClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
End Class
