' Builds and saves a period-end closing journal entry, with transaction "GJ" and SysID "KC". On
' load, the form reads the GJ transaction settings into List.Trans and fills the combos, including
' two account combos under 911 and 421. It then loads header rows, binds the header controls to
' List.ListBind and prepares a header row through ClosingNew. Add checks only the header with
' BefSave(1), asks List.Closing to compute detail rows into List.DetailData and shows them in the
' grid. Save runs the full BefSave(0) and then saves the detail, Dev's record and the header under
' one new SessionID, stopping at the first False. It then posts List.ListPosition through Dev on
' bgrWorker.
Option Compare Text
Imports System.ComponentModel
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class GA_frmClosing
    Inherits JS_Form
    ''' <summary>
    ''' When the opener sets a non-empty PeriodID, Me_Load and ClosingNew preselect this branch,
    ''' period and iData instead of JS_BranchID, JS_PeriodID and 1.
    ''' </summary>
    Public Property BranchID() As String = ""
    Public Property PeriodID() As String = ""
    Public Property iData() As Byte
    ''' <summary>
    ''' Holds the header rows bound to the controls and the DetailData made by Closing; every
    ''' handler reads or writes its current position, and Dev takes its SessionID from it at save
    ''' time.
    ''' </summary>
    Private Property List() As New GA_clsEntry
    Private Property Dev() As New GA_clsEntryDev
    ''' <summary>
    ''' Used by CallPost to re-enter itself on the UI thread through Invoke.
    ''' </summary>
    Public Delegate Sub CallBack()
    ''' <summary>
    ''' Called once from Me_Load, after ListLoad; WinForms refuses a second binding to the same
    ''' control property, so these must not be added again.
    ''' </summary>
    Private Sub DataBind()
        cmbPeriodID.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
    End Sub
    Private Sub ComboLoad()
        Dim BranchList As New AD_cmbBranchList
        With BranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' Only unlocked branches allowed for this menu are listed.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim PeriodList As New AD_cmbPeriodList
        With PeriodList
            .Combo = cmbPeriodID
            .iRange = IIf(JS_IsWelvotro, 0, 1)
            .iPeriodic = 1
            .DataLoad()
        End With
        Dim iDataList As New AP_cmbSystemList
        With iDataList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
        Call AcctLoad(cmb911, "911")
        Call AcctLoad(cmb421, "421")
    End Sub
    ''' <summary>The accounts under _Parent; one is preselected only when it stands alone.</summary>
    Private Sub AcctLoad(ByVal cmb As JS_Combo, ByVal _Parent As String)
        ' Its New fills JS_dtAcct, which the query below reads.
        Dim list As New CL_cmbAccountList
        ' Keeps every account whose code begins with the parent code, so for "911" both "911" and
        ' "9111" are kept.
        Dim rows As EnumerableRowCollection(Of DataRow) = From row In JS_dtAcct
                Where row.Field(Of String)("AccountID").StartsWith(_Parent)
                Select row
        With list
            .Combo = cmb
            .DataSet(JS_Data.JS_Linq2Table(rows, JS_dtAcct))
        End With
        If cmb.ItemCount = 1 Then cmb.ItemIndex = 0
    End Sub
    ''' <summary>
    ''' With True (the AutoID button), fetches the next GJ number for the date, iData and branch,
    ''' writes it into txtDocumentID and calls ListWrite. With False (BefSave on an auto-numbered
    ''' save), calls GetFixedID and hands the code object to List.Code, leaving the text box alone.
    ''' </summary>
    Private Sub SetAutoID(ByVal isGetID As Boolean)
        Dim Code As New AD_clsTransCode
        With Code
            .TransID = "GJ"
            .EntryDate = cldDocumentDate.DateTime
            ' CByte needs a number from 0 to 255 here; both callers reach this line only after
            ' BefSave has run the cmbiData validation.
            .DataID = CByte(cmbiData.Text)
            .BranchID = cmbBranchID.Text
            .ObjectID = ""
            .BankAcnoID = ""
            If isGetID = True Then
                .GetNextID()
                txtDocumentID.Text = Code.NextID
                List.ListWrite()
            Else
                .GetFixedID()
                List.Code = Code
            End If
        End With
    End Sub
    ''' <summary>
    ''' iStep 1 checks only the header and is used by Add and the AutoID button. Any other value
    ''' also commits pending edits, requires detail rows, checks row errors, and checks or assigns
    ''' the document number. Each failure jumps to L0, which leaves Add and Close on and Save off.
    ''' </summary>
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        JS_ErrorPro.Clear()
        JS_ActionBar1.MsgClear()
        Dim isOK As Boolean = False
        ' Or, unlike OrElse, evaluates all six calls, so every control is validated even after an
        ' earlier one fails.
        If JS_ErrorValidate(cmbBranchID) _
            Or JS_ErrorValidate(cmbPeriodID) _
            Or JS_ErrorValidate(txtMemo1) _
            Or JS_ErrorValidate(cmbiData) _
            Or JS_ErrorValidate(cmb911) _
            Or JS_ErrorValidate(cmb421) _
            Then GoTo L0
        ' The chosen period must come strictly after AP_Shared.SetupAD.PeriodID0; an equal period
        ' is rejected too.
        If cmbPeriodID.Text <= AP_Shared.SetupAD.PeriodID0 Then
            JS_ActionBar1.MsgSet = "Kỳ kết chuyển cuối kỳ phải sau Kỳ số dư"
            GoTo L0
        End If
        If iStep = 1 Then GoTo L1
        ' Moving focus off the bound controls lets their typed values reach the rows;
        ' EndCurrentEdit then commits the current header and detail edits before the checks read
        ' them.
        txtMemo2.Focus()
        BindingContext(List.ListData).EndCurrentEdit()
        BindingContext(List.DetailData).EndCurrentEdit()
        If dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With
            JS_ActionBar1.Msg = JS_Msg
            GoTo L0
        End If
        dgvDetail.ErrorReset()
        ' Returns directly rather than through L0, so the action bar is not reset when a detail
        ' row carries errors.
        If IsCheckDetail() = False Then Return isOK
        ' iStatus is 2 from Me_Load. With automatic numbering the number is fixed by
        ' SetAutoID(False); otherwise the typed number must validate and must not already exist
        ' according to ListExists.
        If List.Trans.IsAuto = True AndAlso iStatus = 2 Then
            Call SetAutoID(False)
        Else
            If JS_ErrorValidate(txtDocumentID) Then GoTo L0
            If List.ListExists() Then
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
                GoTo L0
            End If
        End If
' L1 is reached by the header-only path and after every full check passes; every GoTo L0 arrives
' with isOK still False.
L1: isOK = True
L0: If isOK = False Then
            With JS_ActionBar1
                .AddEnable = True
                .SaveEnable = False
                .CloseEnable = True
                .IsShowAlert = False
            End With
        End If
        Return isOK
    End Function
    ''' <summary>
    ''' If rows were loaded, a new row from ListData is filled by copying the current row after
    ''' JS_FixNull. Otherwise ListAdd supplies the row, and the combos get the opener's values or
    ''' the session defaults. Either way the row is then stamped as a GJ closing entry with iClosed
    ''' 0.
    ''' </summary>
    Private Sub ClosingNew()
        JS_ActionBar1.DataSource = List.ListBind
        Dim row1 As DataRow
        If List.ListCount > 0 Then
            Dim row As DataRow = List.ListPosition
            row1 = List.ListData.NewRow
            JS_Data.JS_FixNull(row1)
            JS_Data.JS_CopyRow(row, row1)
        Else
            row1 = List.ListAdd
            If PeriodID.Equals("") = False Then
                cmbBranchID.Text = BranchID
                cmbPeriodID.Text = PeriodID
                cmbiData.Text = iData
            Else
                cmbBranchID.Text = JS_BranchID
                cmbPeriodID.Text = JS_PeriodID
                cmbiData.Text = 1
            End If
        End If
        With row1
            .Item("BranchID") = cmbBranchID.Text
            .Item("PeriodID") = cmbPeriodID.Text
            .Item("iData") = CByte(cmbiData.Text)
            .Item("TransID") = "GJ"
            .Item("iApp") = 3
            .Item("iClosed") = 0
            .Item("SysID") = "KC"
            .EndEdit()
        End With
    End Sub
    Private Sub IniGrid()
        dgcDetail.Dock = DockStyle.Fill
        Dim LayoutA As New JS_GridLayout
        With LayoutA
            .GridID = MenuAllow.MenuID
            .GridView = dgvDetail
            .Layout()
        End With
        With dgvDetail
            ' The grid stays read-only; StatusChanged later also turns AllowAddRows off.
            .OptionsBehavior.ReadOnly = True
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Default
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .OptionsCustomization.AllowSort = False
        End With
    End Sub
    ''' <summary>
    ''' Rows that have errors get a row-level message and clean rows have theirs cleared; the
    ''' table's HasErrors then decides the result, so a single row with an error makes it False.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim isOK As Boolean = True
        List.DetailData.AcceptChanges()
        With List.DetailData
            For i As Integer = 0 To .Rows.Count - 1
                If .Rows(i).HasErrors Then
                    .Rows(i).RowError() = "Dòng này có Ô (Cell) bị báo lỗi"
                Else
                    .Rows(i).ClearErrors()
                End If
            Next
            If .HasErrors Then isOK = False
        End With
        Return isOK
    End Function
    ''' <summary>
    ''' Visits every page of tabList, and inside each every page of tabCommon and tabDetail, from
    ''' last to first, so each page is shown once and index 0 of each ends up selected.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        For i As Integer = tabList.TabPages.Count - 1 To 0 Step -1
            tabList.SelectedTabPageIndex = i
            For j As Integer = tabCommon.TabPages.Count - 1 To 0 Step -1
                tabCommon.SelectedTabPageIndex = j
            Next
            For k As Integer = tabDetail.TabPages.Count - 1 To 0 Step -1
                tabDetail.SelectedTabPageIndex = k
            Next
        Next
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        JS_ActionBar1.Info.Trans.DataGet("GJ")
        List.Trans = JS_ActionBar1.Info.Trans
        Call IniGrid() : Call ComboLoad()
        ' iStatus 2 drives the numbering branch in BefSave and is passed to Dev as iSave.
        iStatus = 2
        List.ListLoad("WHERE (G.MRowID IS NULL)")
        Call DataBind()
        ' ClosingNew runs after DataBind, so the values it sets on the combos flow into the bound
        ' header row.
        Call ClosingNew() : CanClose = True
        With JS_ActionBar1
            .AddEnable = MenuAllow.IsAdd
            .SaveEnable = False
            .CloseEnable = True
            .IsShowAlert = False
        End With
        ' Repeated after ClosingNew because, when rows were loaded, ClosingNew copies the current
        ' row and does not apply the opener's values; setting cmbPeriodID.Text here also fires
        ' cmbPeriodID_TextChanged.
        If PeriodID.Equals("") = False Then
            cmbBranchID.Text = BranchID
            cmbPeriodID.Text = PeriodID
            cmbiData.Text = iData
        End If
        ' The merge option is checked and editable only when JS_SetupAP.IsDepend is True.
        chkIsMerge.Checked = JS_SetupAP.IsDepend
        chkIsMerge.Enabled = JS_SetupAP.IsDepend
    End Sub
    ''' <summary>
    ''' Every period change rewrites the current header row's period, takes the period's Date2
    ''' column as the document date, and rebuilds both memo lines; for period "P", Memo2 becomes
    ''' "Closing, Period: P". EndEdit commits the row before ListRead.
    ''' </summary>
    Private Sub cmbPeriodID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPeriodID.TextChanged
        With List.ListPosition
            .Item("PeriodID") = cmbPeriodID.Text
            .Item("DocumentDate") = cmbPeriodID.GetColumnValue("Date2", Today)
            .Item("Memo1") = "Kết chuyển cuối kỳ, tháng: " & cmbPeriodID.Text
            .Item("Memo2") = "Closing, Period: " & cmbPeriodID.Text
        End With
        List.ListBind.EndEdit()
        List.ListRead()
    End Sub
    Private Sub btnAutoID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoID.Click
        If BefSave(1) = False Then Exit Sub
        Call SetAutoID(True)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickAdd
        If BefSave(1) = False Then Exit Sub
        ' If the calculation fails, the grid and the Save state are left as they were. Add is
        ' re-enabled and the wait form closed either way.
        On Error GoTo L0
        JS_WaitFormShow()
        ' The detail rows are computed from the period, branch, iData, the two chosen accounts and
        ' the merge flag.
        List.Closing(cmbPeriodID.Text, cmbBranchID.Text, cmbiData.Text, cmb911.Text, cmb421.Text, chkIsMerge.Checked)
        dgcDetail.DataSource = List.DetailData
        ' Save is enabled only when the calculation produced at least one row.
        JS_ActionBar1.SaveEnable = IIf(List.DetailData.Rows.Count > 0, True, False)
L0:
        JS_ActionBar1.AddEnable = True
        JS_WaitFormClose()
    End Sub
    ''' <summary>
    ''' The detail, Dev's record and then the header are saved under one new SessionID, and Dev's
    ''' MRowID is that same session. A False at any step exits without touching the grid or the
    ''' action bar.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave(0) = False Then Exit Sub
        With List
            .SessionID = JS_NewID()
            If .DetailSave = False Then Exit Sub
        End With
        With Dev
            .SessionID = List.SessionID
            .TransID = "GJ"
            .MRowID = .SessionID
            .iSave = iStatus
            If .DevSave = False Then Exit Sub
        End With
        With List
            .iSave = 2
            If .ListSave = True Then
                .ListEdit()
                ' Posting goes through bgrWorker and CallPost, which reads List.ListPosition; the
                ' detail rows are cleared right after the worker starts.
                bgrWorker.RunWorkerAsync()
                List.DetailData.Rows.Clear()
                JS_ActionBar1.SaveEnable = False: JS_ActionBar1.AddEnable = True
                JS_ActionBar1.MsgSet = "Thực hiện kết chuyển cuối kỳ thành công."
                cmbBranchID.Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Each status change returns the grid to read-only with no adding, filter or sorting. The
    ''' document number is editable only when numbering is not automatic, and focus goes to it or
    ''' else to the date.
    ''' </summary>
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ErrorPro.Clear()
        With dgvDetail
            .OptionsBehavior.ReadOnly = True
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsView.ShowAutoFilterRow = False
            .OptionsCustomization.AllowSort = False
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
        btnAutoID.Enabled = True : txtDocumentID.Enabled = Not List.Trans.IsAuto
        If txtDocumentID.Enabled = True Then
            txtDocumentID.Focus()
        Else
            cldDocumentDate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' DoWork runs off the UI thread, so CallPost has to marshal back through Invoke.
    ''' </summary>
    Private Sub RunWorkerStart(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgrWorker.DoWork
        Call CallPost()
    End Sub
    ''' <summary>
    ''' Invoke blocks the worker until the UI thread has closed the wait form and posted the current
    ''' header row through Dev; an exception from EntryPost is caught and goes no further.
    ''' </summary>
    Private Sub CallPost()
        If InvokeRequired Then
            Dim i As New CallBack(AddressOf CallPost) : If i Is Nothing Then Exit Sub
            Invoke(i)
        Else
            JS_WaitFormClose()
            Try
                Dev.EntryPost(List.ListPosition)
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
