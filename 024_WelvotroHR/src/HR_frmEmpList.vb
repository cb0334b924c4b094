' Drives an employee list screen. It prepares the grid, the lookup combos and the find bar, runs a
' search for the current branch's employees who are not marked as quit, and binds the detail
' controls to the same List.ListBind source that the grid shows. The List property must be set
' before FindBarLoad, DataBind, DataFind, DataAvatar or SetActionBar runs, because each of them
' reads it. Option Compare Text makes the string comparisons here, including the Select Case on
' tab page names, case-insensitive.
Option Compare Text

Imports Welvotro.Libs

Partial Public Class HR_frmEmpList

    ''' <summary>
    ''' Wraps the _List field that holds the loaded employee rows and their binding source.
    ''' </summary>
    Private Property List() As HR_clsEmpList
        Get
            Return _List
        End Get
        Set(ByVal value As HR_clsEmpList)
            _List = value
        End Set
    End Property

    'Load Grid List
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        ' The saved layout is looked up by MenuAllow.MenuID, the same ID that FindBarLoad gives to
        ' List and the find bar and that SetActionBar uses as the TransID.
        Dim grdLayout As JS_GridLayout = New JS_GridLayout
        With grdLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        ' Cell-level multi-selection with custom selection lets the user pick scattered cells
        ' rather than whole rows.
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            .IsCustomSelection = True
        End With
    End Sub

    Private Sub FindBarLoad()
        ' The two default filters together limit the search to BranchID3 equal to the session
        ' branch and IsQuited equal to 0.
        Dim pfind1 As New Libs.JS_Find
        With pfind1
            .DataField = "BranchID3"
            .DataFunc = "="
            .DataValue = JS_Common.JS_BranchID
        End With

        Dim pfind2 As New JS_Find
        With pfind2
            .DataField = "IsQuited"
            .DataFunc = "="
            .DataValue = 0
        End With

        ' List.MenuID is set first because the find bar's saved filters are loaded by List.MenuID
        ' on the next lines.
        List.MenuID = MenuAllow.MenuID
        With JS_FindBar1
            .FindDefaultAdd(pfind1)
            .FindDefaultAdd(pfind2)
            .FindLoad(List.MenuID)
            .IsCustomImp = True
            .Find()
        End With

        ' A search that returns rows auto-hides the dock panel to leave room for the grid. With
        ' zero rows it stays visible.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
    End Sub

    Private Sub ComboLoad()
        Dim cmbProvinceList As New CL.CL_cmbProvinceList
        With cmbProvinceList
            .Combo = cmbBirthPlaceID
            ' Each lookup combo is limited to entries whose IsLocked is 0.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbNationList As New CL.CL_cmbNationList
        With cmbNationList
            .Combo = cmbNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbCaseList As New CL.CL_cmbAcademic
        With cmbCaseList
            .Combo = cmbAcademicID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbSexList As New CL.CL_cmbSexList
        With cmbSexList
            .Combo = cmbSexID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbEthnicList As New CL.CL_cmbEthnicList
        With cmbEthnicList
            .Combo = cmbEthnicID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbReligionList As New CL.CL_cmbReligionList
        With cmbReligionList
            .Combo = cmbReligionID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        Dim cmbMaritalList As New CL.CL_cmbMaritalList
        With cmbMaritalList
            .Combo = cmbMaritalID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Every binding targets List.ListBind, which DataFind also makes the grid's source, so the
    ''' detail controls follow the current grid row. Calling this method a second time would add a
    ''' second binding to the same property and raise an ArgumentException.
    ''' </summary>
    Private Sub DataBind()
        '---Emp Chung---
        txtEmpRowID.DataBindings.Add("Text", List.ListBind, "EmpRowID", True)
        txtEmpID.DataBindings.Add("Text", List.ListBind, "EmpID", True)
        txtEmpName.DataBindings.Add("Text", List.ListBind, "EmpName", True)

        ' The date edits bind their DateTime property rather than Text, so values move as dates,
        ' not as formatted strings.
        cldBirthDay.DataBindings.Add("DateTime", List.ListBind, "BirthDay", True)
        cldEnterDate.DataBindings.Add("DateTime", List.ListBind, "EnterDate", True)
        cldJoinDate.DataBindings.Add("DateTime", List.ListBind, "JoinDate", True)
        cldInsurDate.DataBindings.Add("DateTime", List.ListBind, "InsurDate", True)
        cmbBirthPlaceID.DataBindings.Add("Text", List.ListBind, "BirthPlaceID", True)
        cmbSexID.DataBindings.Add("Text", List.ListBind, "SexID", True)
        cmbAcademicID.DataBindings.Add("Text", List.ListBind, "AcademicID", True)
        cmbMaritalID.DataBindings.Add("Text", List.ListBind, "MaritalID", True)
        cmbReligionID.DataBindings.Add("Text", List.ListBind, "ReligionID", True)
        cmbEthnicID.DataBindings.Add("Text", List.ListBind, "EthnicID", True)
        cmbNationID.DataBindings.Add("Text", List.ListBind, "NationID", True)

        txtPermanentAddr.DataBindings.Add("Text", List.ListBind, "PermanentAddr", True)
        txtTaxCode.DataBindings.Add("Text", List.ListBind, "TaxCode", True)
        txtInsurCode.DataBindings.Add("Text", List.ListBind, "InsurCode", True)
        txtIDCard.DataBindings.Add("Text", List.ListBind, "IDCard", True)
        cldIDDate.DataBindings.Add("DateTime", List.ListBind, "IDDate", True)
        txtIDPlace.DataBindings.Add("Text", List.ListBind, "IDPlace", True)

        txtP_Mobile.DataBindings.Add("Text", List.ListBind, "P_Mobile", True)
        txtP_Email.DataBindings.Add("Text", List.ListBind, "P_Email", True)
        txtP_Facebook.DataBindings.Add("Text", List.ListBind, "P_Facebook", True)
        txtO_Tel.DataBindings.Add("Text", List.ListBind, "O_Tel", True)
        txtO_Email.DataBindings.Add("Text", List.ListBind, "O_Email", True)

        txtHealth.DataBindings.Add("Text", List.ListBind, "Health", True)
        ' The numeric editors bind Value, and the checkboxes further down bind Checked.
        nudHeight.DataBindings.Add("Value", List.ListBind, "Height", True)
        nudWeight.DataBindings.Add("Value", List.ListBind, "Weight", True)
        txtSizeShirt.DataBindings.Add("Text", List.ListBind, "SizeShirt", True)
        txtSizeShoes.DataBindings.Add("Text", List.ListBind, "SizeShoes", True)
        txtSizeTrousers.DataBindings.Add("Text", List.ListBind, "SizeTrousers", True)

        txtIntroducedby.DataBindings.Add("Text", List.ListBind, "Introducedby", True)
        txtRemark.DataBindings.Add("Text", List.ListBind, "Remark", True)

        chkIsLocked.DataBindings.Add("Checked", List.ListBind, "IsLocked", True)
        chkIsQuited.DataBindings.Add("Checked", List.ListBind, "IsQuited", True)
    End Sub

    ''' <summary>
    ''' The where text goes to List.ListLoad. The grid and the action bar are then pointed at the
    ''' same ListBind, so both see the newly loaded rows.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataAvatar()
        ' AvatarGet may return Nothing, in which case the picture is cleared.
        Dim stream As IO.Stream = List.AvatarGet()
        Dim oldImage As Image = picAvatar.Image
        If stream Is Nothing Then
            picAvatar.Image = Nothing
        Else
            ' Image.FromStream needs its stream to stay open for as long as the image is in use,
            ' so a copy is shown and the stream is closed.
            Using stream
                Using img As Image = Image.FromStream(stream)
                    picAvatar.Image = New Bitmap(img)
                End Using
            End Using
        End If
        ' The previous image is disposed only after the picture box holds its replacement, so the
        ' control never shows an image that has already been disposed.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub DetailLoad()
        ' Only the selected tab's data is loaded. A tab name that matches no case does nothing.
        Select Case tabDetail.SelectedTabPage.Name
            Case pageJob.Name
                DataJob()
            Case pageContract.Name
                DataContract()
            Case pageSalary.Name
                DataSalary()

            Case pageBonus.Name
                DataBonus()
            Case pagePunish.Name
                DataPunish()

            Case pageUniform.Name
                DataUniform()

            Case pageAddr.Name
                DataAddr()
            Case pageExp.Name
                DataExp()
            Case pageEdu.Name
                DataEdu()
            Case pageFamily.Name
                DataFamily()

            Case pageQuit.Name
                DataQuit()

            Case pageAcciInsur.Name
                DataAcciInsur()

            Case pageAcciHist.Name
                DataAcciHist()
            Case pageHealth.Name
                DataHealth()

            Case pageMode.Name
                DataMode()

            Case pageBank.Name
                DataBank()
        End Select
    End Sub

    Private Sub SetActionBar()
        ' The current row supplies the branch that is used below.
        Dim drw As DataRow = List.ListPosition()
        With JS_ActionBar1
            .iRange = 2
            .IsAllow = True
            .Info.iSave = iStatus
            .Info.Trans.TransID = MenuAllow.MenuID
            .Info.MRowID = txtEmpRowID.Text
            ' AndAlso makes sure Equals is never reached for a DBNull. A DBNull or an empty
            ' BranchID3 falls back to the session branch JS_Common.JS_BranchID. Any other value is
            ' converted with CStr.
            If Not IsDBNull(drw("BranchID3")) AndAlso Not drw("BranchID3").Equals("") Then
                .Info.BranchID = CStr(drw("BranchID3"))
            Else
                .Info.BranchID = JS_Common.JS_BranchID
            End If
            .Info.DocumentDate = JS_Common.JS_CurrentDate
            ' ActionBarGet runs last, after every Info field, including save status, record ID,
            ' branch and document date, has been filled.
            .ActionBarGet()
        End With
    End Sub

End Class
