' Sets up a request-document form: it builds the list grid, the default search filter, the lookup
' combos and the control bindings, and it checks a record before saving. DataFind loads List with
' a WHERE clause. It then points both the grid and the action bar at List.ListBind, which is also
' the source of every edit control bound in DataBind. BefSave first copies the control values into
' List through ListWrite and only then validates them. It may assign a new document number through
' SetAutoID.
Imports Welvotro.AD
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs

Partial Public Class CB_frmRequire
    Inherits Libs.JS_Form


#Region "Member Variables"

    ''' <summary>
    ''' Holds the loaded records; its ListBind is the single data source shared by the grid, the
    ''' action bar and the edit controls.
    ''' </summary>
    Private Property List As New CB_clsRequire
    Private Property iColor As New AP_iColor
    Private Property Calc As New CB_Calc

#End Region


    ''' <summary>
    ''' Applies the saved "DP" grid layout and turns on multi-cell selection. It also auto-hides the
    ''' search dock panel so the grid gets the space.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        Dim _MyGrid As New JS_GridLayout
        With _MyGrid
            .GridID = "DP"
            .GridView = dgvList
            .GridLayout()
        End With

        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .IsCustomSelection = True
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Builds the default filter from List.Trans.iLoad: 1 gives today's documents, 2 gives the
    ''' current period, and any other value gives documents with iClosed=0.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _Day As New JS_Find
        With _Day
            Select Case List.Trans.iLoad
                Case 1 ' Ngày
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate

                Case 2 ' Tháng
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID

                Case Else
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0

            End Select
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(_Day)
            ' Limits results to this menu's transaction. Doubling single quotes keeps the SQL
            ' literal intact, so a value O'K becomes 'O''K'.
            .Except = "(R.TransID='" & Replace(MenuAllow.MenuID, "'", "''") & "')"

            ' Non-admins cannot see rows where A.iSPC>1 unless they created the row themselves.
            If JS_IsAdmin = False Then
                .Except += " AND (NOT ((A.iSPC>1) AND (R.CreatorID<>'" & Replace(JS_LoginID, "'", "''") & "')))"
            End If

            .IsLockNoneFind = True
            .FindLoad("DP")
            .Find()
        End With

    End Sub

    ''' <summary>
    ''' Opens one document named in MenuAllow.EntryID. It does nothing when EntryID is empty or
    ''' iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()

        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim _newFind As New JS_Find
        With _newFind
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            ' Clears the defaults first so the date or period filter from FindBarLoad cannot hide
            ' the requested document.
            .FindDefaultClear()
            .FindDefaultAdd(_newFind)
            .FindLoad("DP")
            .Find()
        End With

        ' Resets EntryID so the jump to this document happens only once.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Fills each lookup combo with unlocked entries only. The system lists are filtered by
    ''' FilterID instead.
    ''' </summary>
    Private Sub ComboLoad()
        Dim _Branch As New AD_cmbBranchList
        With _Branch
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _Forg As New CL_cmbForgList
        With _Forg
            .Combo = cmbOrglID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _Object As New CL_cmbObjectList
        With _Object
            .Combo = cmbObjectID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        Dim _iPRTypeID As New CL_cmbPRTypeList
        With _iPRTypeID
            .Combo = cmbPRTypeID
            ' Menu "DP" offers request types with iPRType>1. Every other menu offers types 1 and
            ' 3.
            If MenuAllow.MenuID.Equals("DP") Then
                .Where = " WHERE ((IsLocked=0) AND (iPRType>1))"
            Else
                .Where = " WHERE ((IsLocked=0) AND (iPRType IN (1,3)))"
            End If

            .DataLoad()
        End With

        Dim _Project As New CL_cmbProjectList
        With _Project
            .Combo = cmbProjID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With


        Dim _iApp As New AP_cmbSystemList
        With _iApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        Dim _iClosed As New AP_cmbSystemList
        With _iClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Binds each edit control to the current row of List.ListBind with formatting enabled. Run
    ''' this only once, because WinForms throws if a second binding targets the same control
    ''' property.
    ''' </summary>
    Private Sub DataBind()

        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldRequireDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "RequireDate", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        cmbPRTypeID.DataBindings.Add(New Binding("Text", List.ListBind, "PRTypeID", True))
        cmbProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        cmbObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        txtPayer.DataBindings.Add(New Binding("Text", List.ListBind, "Payer", True))
        txtDocAttach.DataBindings.Add(New Binding("Text", List.ListBind, "DocAttach", True))

        txtBankNo.DataBindings.Add(New Binding("Text", List.ListBind, "BankNo", True))
        txtBankName.DataBindings.Add(New Binding("Text", List.ListBind, "BankName", True))

        nudOrglAmt.DataBindings.Add(New Binding("Value", List.ListBind, "OrglAmt", True))
        nudBaseAmt.DataBindings.Add(New Binding("Value", List.ListBind, "BaseAmt", True))
        cmbOrglID.DataBindings.Add(New Binding("Text", List.ListBind, "OrglID", True))
        nudOrglRate.DataBindings.Add(New Binding("Value", List.ListBind, "OrglRate", True))
        prgProcPer.DataBindings.Add(New Binding("EditValue", List.ListBind, "ProcPer", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))

    End Sub

    ''' <summary>
    ''' Reloads List for the given WHERE clause, rebinds the grid and action bar, and sizes the
    ''' columns to the new data.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Hands the action bar the save status and the key fields of the current record, then calls
    ''' ActionBarGet. This switches the view to the document tab first.
    ''' </summary>
    Private Sub SetActionBar()
        tabList.SelectedTabPage = pageDoc
        With JS_ActionBar1
            .iRange = 3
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
    ''' Asks for the next number for this menu, date, branch and object. The number is written into
    ''' txtDocumentID.
    ''' </summary>
    Private Sub SetAutoID()

        '----- Find Next ID
        Dim _From As New AD_clsTransAuto
        With _From
            .TransID = MenuAllow.MenuID
            .EntryDate = cldDocumentDate.DateTime
            .iData = 1
            .BranchID = cmbBranchID.Text
            .ObjectID = cmbObjectID.Text
            .BankAcnoID = ""
            .GetNextID()
        End With
        txtDocumentID.Text = _From.NextID

        ' BefSave already called ListWrite before the number existed. This second write copies the
        ' new ID into List.
        List.ListWrite()
    End Sub

    ''' <summary>
    ''' Returns False unless every check passes, and every failure jumps to ExitSave, which shows
    ''' the alert. With _Step = 1, only the branch and object are checked. Any other step runs the
    ''' full validation.
    ''' </summary>
    Private Function BefSave(ByVal _Step As Byte) As Boolean
        BefSave = False

        JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        JS_ActionBar1.MsgClear()

        ' Uses Or rather than OrElse so both validations run and each empty control gets its own
        ' error mark.
        If JS_ErrorValidate(cmbBranchID) = True Or
            JS_ErrorValidate(cmbObjectID) = True Then
            GoTo ExitSave
        End If

        '-----STEP
        If _Step = 1 Then
            BefSave = True
            GoTo ExitSave
        End If

        txtMemo2.Focus()

        If JS_ErrorValidate(cmbPRTypeID) = True Or
           JS_ErrorValidate(cmbOrglID) = True Or
           JS_ErrorValidate(nudBaseAmt) = True Or
           JS_ErrorValidate(txtMemo1) = True Then
            GoTo ExitSave
        End If

        ' A document with no detail rows is rejected with a two-language message on the action
        ' bar.
        If dgvDetail.RowCount <= 0 Then
            With JS_Msg
                .Msg1 = "Anh/Chị chưa nhập chi tiết chứng từ."
                .Msg2 = "Please input detail"
            End With

            JS_ActionBar1.Msg = JS_Msg
            GoTo ExitSave
        End If

        If IsCheckDetail() = False Then GoTo ExitSave

        If IsBalance() = False Then GoTo ExitSave

        ' A number is generated only for auto-numbered transactions when iStatus is 2. This
        ' happens after the detail and balance checks, so a failed save does not take a number.
        If List.Trans.IsAuto AndAlso iStatus = 2 Then
            SetAutoID()
        End If

        If JS_ErrorValidate(txtDocumentID) Then GoTo ExitSave

        ' Rejects a document number that already exists and marks the error to the left of the
        ' field.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtDocumentID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtDocumentID, "Số chứng từ bị trùng.")
            GoTo ExitSave
        End If

        BefSave = True

ExitSave:
        If BefSave = False Then Func.AP_ShowAlertPanel("ErrorSave")

    End Function

End Class
