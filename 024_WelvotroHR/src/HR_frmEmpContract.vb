' A form for viewing and maintaining one employee's contract rows, all held in List and shown
' through List.ListBind. Load sets up the grid and combos, loads the rows, binds the editors, and
' then moves to the caller's Position. The action bar handlers switch iStatus between 0 (no rows),
' 1 (browsing), 2 (adding or copying) and 3 (editing). The date and duration handlers act only
' when iStatus is above 1, so moving between rows while browsing never rewrites stored dates or
' types. Option Compare Text makes string tests such as the "Copy" tag match case-insensitively.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.LookUpEdit
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP

Public Class HR_frmEmpContract
    Public Property List As New HR_clsEmpContract
    ''' <summary>
    ''' Row index applied to List.ListBind once loading and binding are done, so the editors open on
    ''' that row.
    ''' </summary>
    Public Property Position As Integer = -1

    Private Sub IniGrid()
        Dim lay As New JS_GridLayout
        With lay
            .GridID = "HREC"
            .GridView = dgvList
            .Layout()
        End With

        Dim ctr As New AP_cmbSystemList
        With ctr
            .Combo = cmbContractID
            .FilterID = "HRC"
            .DataLoad()
        End With

        Dim sign As New CL_cmbSigner
        With sign
            .Combo = cmbSignID
            .DataLoad()
        End With
    End Sub
    ''' <summary>
    ''' The grid and the action bar share the same ListBind, so navigating in either one changes the
    ''' row the bound editors show.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Each control property can be bound only once, so this must run a single time after DataLoad
    ''' has created ListBind. A second call would throw.
    ''' </summary>
    Private Sub DataBind()
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        cmbContractID.DataBindings.Add(New Binding("Text", List.ListBind, "ContractID", True))
        nudiContractDue.DataBindings.Add(New Binding("Value", List.ListBind, "iContractDue", True))

        txtScale.DataBindings.Add(New Binding("Text", List.ListBind, "Scale", True))
        txtRanks.DataBindings.Add(New Binding("Text", List.ListBind, "Ranks", True))
        txtPayment.DataBindings.Add(New Binding("Text", List.ListBind, "Payment", True))

        cmbSignID.DataBindings.Add(New Binding("Text", List.ListBind, "SignID", True))

        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
    End Sub

    ''' <summary>
    ''' ListWrite runs first, so the validation and duplicate checks see the current editor values
    ''' rather than the last saved ones. Any failure leaves an error marker on the control and stops
    ''' the save.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(cmbContractID, "") Then
            Return False
        End If

        ' DateDiff is Date2 minus Date1 in days. For example, Date1 on the 10th and Date2 on the
        ' 9th gives -1 and is rejected, while equal dates give 0 and pass.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            JS_ErrorPro.SetError(cldDate2, "Từ ngày <= Đến ngày.")
            Return False
        End If
        If List.ListExists() Then
            JS_ErrorPro.SetError(cldDate1, "Hợp đồng bị trùng.")
            Return False
        End If
        txtRemark2.Focus()
        Return True
    End Function

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        JS_ActionBar1.ResizeWidth()
        ' This is set after DataBind so the bound editors show the chosen row.
        List.ListBind.Position = Position

        ' The tag "Copy" is what MenuClick matches.
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

#Region "Events"
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        ' After a reload the form returns to browsing, or to empty when there are no rows.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub cldDate1_DateTimeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate1.DateTimeChanged
        If iStatus > 1 Then
            ' Date2 follows Date1 plus the duration. For example, 1 Jan plus 30 gives 31 Jan.
            cldDate2.DateTime = cldDate1.DateTime.AddDays(nudiContractDue.Value)
        End If
    End Sub

    Private Sub nudiContractDue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudiContractDue.ValueChanged
        If iStatus > 1 Then
            cldDate2.DateTime = cldDate1.DateTime.AddDays(nudiContractDue.Value)

            ' The first matching Case wins. 0 gives Y9, 30 gives Y1, 45 gives Y2, 365 gives Y3 and
            ' 366 gives Y4.
            Select Case nudiContractDue.Value
                Case 0
                    cmbContractID.Text = "Y9"
                Case Is <= 30
                    cmbContractID.Text = "Y1"
                Case Is <= 90
                    cmbContractID.Text = "Y2"
                Case Is <= 365
                    cmbContractID.Text = "Y3"
                Case Is > 365
                    cmbContractID.Text = "Y4"
            End Select

        End If
    End Sub

    Private Sub btnSigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSigner.Click
        Dim SignerAllow As New JS_MenuAllow
        With SignerAllow
            .MenuID = "CLSN"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
        End With
        Dim frm As New CL_frmSigner
        With frm
            .MenuAllow = SignerAllow
            .ShowDialog()
            ' Reloading after the dialog closes makes signers added there selectable.
            cmbSignID.ReLoad()
        End With

    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        nudiContractDue.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If Not List.ListDel() Then
            Return
        End If
        ' The row is removed only after ListDel succeeds. AcceptChanges then stops the removed row
        ' from being treated as a pending change.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount > 0, 1, 0)
        ' This keeps the same index when a row still sits there, and otherwise falls back to the
        ' last row.
        If JS_ActionBar1.PositionOld < List.ListBind.Count Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        Else
            List.ListBind.MoveLast()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        nudiContractDue.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return

        With List
            If .ListSave() Then
                iStatus = 1
            End If

        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The new row is still counted here, so 2 or more means at least one saved row
                ' remains once it is removed.
                If List.ListCount() >= 2 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' This reverts every uncommitted change in ListData, not just the current row.
                List.ListData.RejectChanges()
        End Select

        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is usable only when CanClose is true.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.MenuClick
        Dim obj = Sender.Tag

        Select Case obj
            Case "Copy"
                ' iStatus is set before ListCopy, so date and duration changes made by the copy
                ' are recomputed as if in add mode.
                iStatus = 2
                List.ListCopy()
                txtDocumentID.Focus()
        End Select

    End Sub
#End Region

End Class
