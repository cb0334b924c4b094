' Sets up the entry form's list grid, find bar and lookup combos, binds the edit controls to the
' list's current row, and checks a document before it is saved. Search filters from the find bar
' reach DataFind, which reloads List and points both the grid and the action bar at the same
' List.ListBind, so the controls bound in DataBind follow the grid's current row. BefSave first
' copies the controls into List, then runs its checks in a fixed order, ending with auto-numbering
' and a duplicate-number check. Any failure jumps to one exit that shows the save-error alert.
Imports Welvotro.Libs
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL
Imports DevExpress.XtraBars.Docking

Partial Public Class GA_frmEntry
    Inherits JS_Form


#Region "Private Sub/Function"
    ''' <summary>
    ''' Loads the saved grid layout keyed by the menu ID, turns on multi-cell selection and leaves
    ''' the search dock panel auto-hidden.
    ''' </summary>
    Private Sub GridList()

        ''Layout
        dgcList.Dock = DockStyle.Fill
        Dim _Layout As New JS_GridLayout
        With _Layout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .IsCustomSelection = True
        End With

        DockPanel1.Visibility = DockVisibility.AutoHide

    End Sub

    ''' <summary>
    ''' The default filter depends on List.Trans.iLoad: 1 shows documents dated today, and any other
    ''' value matches the current period with Like.
    ''' </summary>
    Private Sub FindBarLoad()

        Dim iFind As New JS_Find

        Select Case List.Trans.iLoad
            Case 1
                With iFind
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case Else
                With iFind
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
        End Select

        With JS_FindBar1

            .DockPanel = DockPanel1
            .FindDefaultAdd(iFind)
            ' Single quotes are doubled so the ID sits safely inside the SQL literal, e.g. O'K
            ' becomes O''K.
            .Except = "(G.TransID='" & Replace(MenuAllow.MenuID, "'", "''") & "')"
            ' Non-admins do not see other users' documents when A.iSPC is above 1; with iSPC 1,
            ' documents are shown whatever their creator.
            If Not (JS_IsAdmin) = True Then .Except += " AND (NOT ((A.iSPC>1) AND (G.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()

        End With

    End Sub
    ''' <summary>
    ''' Runs only while an EntryID is pending and iStatus is at most 1. It replaces the default
    ''' filters with a DocumentID match and searches, then clears EntryID so the jump happens once.
    ''' </summary>
    Private Sub Thrilldown()

        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim iFind As New JS_Find
        With iFind
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(iFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        MenuAllow.EntryID = ""

    End Sub
    ''' <summary>
    ''' The branch combo is limited by the menu's permissions and, like the object combo, lists only
    ''' unlocked rows; the other three combos take system lists picked by FilterID.
    ''' </summary>
    Private Sub ComboLoad()

        Dim _cmbBranchList As New AD_cmbBranchList
        With _cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbObjectList As New CL_cmbObjectList
        With _cmbObjectList
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _cmbiData As New AP_cmbSystemList
        With _cmbiData
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        Dim _cmbiApp As New AP_cmbSystemList
        With _cmbiApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim _cmbiClosed As New AP_cmbSystemList
        With _cmbiClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub

#End Region

#Region "GridList/Find"
    ''' <summary>
    ''' Binds with formatting enabled to List.ListBind. WinForms throws if a second binding is added
    ''' to the same control property, so this must run only once.
    ''' </summary>
    Private Sub DataBind()

        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        txtSysID.DataBindings.Add(New Binding("Text", List.ListBind, "SysID", True))

        chkIsCleared.DataBindings.Add(New Binding("Checked", List.ListBind, "IsCleared", True))

    End Sub
    ''' <summary>
    ''' The grid and action bar share one binding source, so moving the grid row also moves the
    ''' action bar's record. Columns are fitted after the data arrives.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)

        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind

        JS_ActionBar1.DataSource = List.ListBind

        dgvList.BestFitColumns()

    End Sub
#End Region

#Region "Detail"

    ''' <summary>
    ''' Passes the save state and the current row's keys (row ID, branch, date) to the action bar
    ''' before it rebuilds its buttons.
    ''' </summary>
    Private Sub SetActionBar()

        tabList.SelectedTabPage = pageDoc

        With JS_ActionBar1
            .iRange = 1
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtMRowID.Text
            .Info.BranchID = cmbBranchID.Text
            .Info.DocumentDate = cldDocumentDate.DateTime
            .ActionBarGet()
        End With

    End Sub
    ''' <summary>
    ''' The next number depends on the transaction, date, iData, branch and object, with no bank
    ''' account. ListWrite is called again because BefSave had already copied the controls into List
    ''' before the number was set.
    ''' </summary>
    Private Sub SetAutoID()

        Dim iSequence As New AD_clsTransAuto
        With iSequence
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .iData = cmbiData.Text
            .BranchID = cmbBranchID.Text
            .BankAcnoID = ""
            .ObjectID = cmbObjectID.Text
            .GetNextID()
        End With
        With Me
            .txtDocumentID.Text = iSequence.NextID
            .List.ListWrite()
        End With

    End Sub
    ''' <summary>
    ''' With _Step 1 only iData and branch are required; any other step runs the full check chain.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean

        ' Starts as False so that every GoTo CallBack counts as a failure.
        BefSave = False

        JS_ErrorPro.Clear()

        ' The controls are written into List before any check, so the detail and duplicate checks
        ' see the values on screen.
        List.ListWrite()
        List.iSave = iStatus

        If JS_ErrorValidate(cmbiData, "") Or _
            JS_ErrorValidate(cmbBranchID, "") Then
            GoTo CallBack
        ElseIf _Step = 1 Then
            'won't validated
        Else
            txtMemo2.Focus()

            If JS_ErrorValidate(txtMemo1, "") Then GoTo CallBack

            If Not (dgvDetail.RowCount > 0) Then
                With JS_Msg
                    .Msg1 = "Anh/Chị chưa nhập dữ liệu chi tiết."
                    .Msg2 = "Please input detail data"
                End With
                JS_ActionBar1.Msg = JS_Msg
                GoTo CallBack
            End If

            JS_DelRow(List.DetailData, "AccountID", "", 4)

            If Not (IsCheckDetail) Then GoTo CallBack
            If Not (IsBalance()) Then GoTo CallBack
            If Not (IsClear()) Then GoTo CallBack

            ' Numbering comes after the content checks, so a number is taken only for a new
            ' document (iStatus 2) that has already passed them.
            If List.Trans.IsAuto AndAlso iStatus = 2 Then SetAutoID()

            If JS_ErrorValidate(txtDocumentID, "") Then GoTo CallBack

            ' A duplicate DocumentID puts an error icon to the left of the field instead of a
            ' message box.
            If List.ListExists Then
                JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(Me.txtDocumentID, "Số chứng từ bị trùng.")
                GoTo CallBack
            End If

        End If

        BefSave = True

' The single exit for every path; the alert is shown only when the checks did not reach BefSave =
' True.
CallBack:
        If Not (BefSave) Then AP_ShowAlertPanel("ErrorSave")

    End Function
#End Region

#Region "IsCorrect"
    ''' <summary>
    ''' Applies only when the cleared box is ticked. It counts the distinct non-empty AccountID,
    ''' DebtObjID and OrglID values in the details.
    ''' </summary>
    Private Function IsClear() As Boolean

        If Not (chkIsCleared.Checked) Then Return True

        Dim _Detail1 = From row In List.DetailData
                       Let AccountID = row.Field(Of String)("AccountID")
                       Where Not (AccountID.Equals(""))
                       Group row By AccountID Into Count() _
                       Select AccountID, iCount = Count

        Dim _Detail2 = From row In List.DetailData
                       Let DebtObjID = row.Field(Of String)("DebtObjID")
                       Where Not (DebtObjID.Equals(""))
                       Group row By DebtObjID Into Count() _
                       Select DebtObjID, iCount = Count

        Dim _Detail3 = From row In List.DetailData
                       Let OrglID = row.Field(Of String)("OrglID")
                       Where Not (OrglID.Equals(""))
                       Group row By OrglID Into Count() _
                       Select OrglID, iCount = Count

        ' More than one distinct value in any column fails; e.g. accounts 131, 131, 331 give two
        ' groups and are rejected. Columns that are all empty give zero groups and pass.
        If _Detail1.Count > 1 OrElse _
             _Detail2.Count > 1 OrElse _
            _Detail3.Count > 1 Then
            With JS_Msg
                .Msg1 = "Phiếu này không phải phiếu cấn trừ công nợ chứng từ."
                .Msg2 = "This entry are not debt clearing vouchers"
            End With
            JS_ActionBar1.Msg = JS_Msg
            Return False
        End If

        Return True

    End Function
#End Region

End Class
