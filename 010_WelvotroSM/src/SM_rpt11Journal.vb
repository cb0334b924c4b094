' A report screen that gathers filter choices from its lookup controls, validates them, and copies
' them into ParaFR. Print then runs the stored procedure through RunSP and sends the resulting
' table to a grid, a pivot view or a FastReport print. Me_Load must run first: it wires each
' lookup to its list and attaches the print-bar handlers. ClickBef can veto an action before
' ClickPrint, ClickGrid or ClickPivot call Print with 1, 3 or 2. Double-clicking a grid row opens
' the document behind it.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

''' <summary>
''' Sales journal (SM11). It runs the procedure named after the screen and the pivot reads [z<OutputName>_SM_tmp...2]: SM12, SM13, SM15,
''' SM21, SM22, SM43, SM46, SM57, SM58 and SM81 are this screen under their own name.
''' </summary>
Public Class SM_rpt11Journal
    Inherits JS_Form

#Region " Grid "
    ''' <summary>
    ''' Docks the grid and applies the saved band layout for this menu ID before deciding whether
    ''' columns may be generated from the data.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        '--------
        Dim zLayout As New JS_BandLayout
        With zLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With
        '----Grid -------
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        '-----Object ----
        With optObj
            ' Option values 1 to 3 reach the procedure as @iObject through ParaFR.iReport. Value 1
            ' is selected by default.
            .ItemClear()
            .ItemAdd(1, "Tất cả", "Tất cả khách hàng")
            .ItemAdd(2, "Nội địa", "Chỉ in khách hàng trong nước")
            .ItemAdd(3, "Xuất khẩu", "Chỉ in khách hàng nước ngoài")

            .Value = 1
        End With
    End Sub

    ''' <summary>
    ''' iReturn picks the output: 2 is the grid, 3 is the pivot, and any other value (1 from
    ''' ClickPrint) prints through FastReport. Each lookup's DataSave must succeed in this order,
    ''' and the first failure exits before any parameter is set or the procedure runs.
    ''' </summary>
    Private Sub Print(ByVal iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_AcctListed1.DataSave Then Exit Sub
        If Not AP_ObjListed1.DataSave Then Exit Sub
        If Not AP_Staff1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_ColorListed1.DataSave Then Exit Sub
        If Not AP_SizeListed1.DataSave Then Exit Sub
        If Not AP_Creator1.DataSave Then Exit Sub

        ' Every field set here is read by RunSP as a parameter or passed whole to ReportShow, so
        ' this block must finish before RunSP is called.
        With ParaFR
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID

            'Thoi gian
            .Date1 = AP_PeriodDate1.Date1
            .Date2 = AP_PeriodDate1.Date2
            .PeriodID1 = AP_PeriodDate1.PeriodID1
            .PeriodID2 = AP_PeriodDate1.PeriodID2

            'Filter
            .AccountID = AP_AcctListed1.Text
            .ObjectID = AP_ObjListed1.Text
            .StaffID = AP_Staff1.Text
            .CreatorID = AP_Creator1.Text

            .StoreID = AP_StoreListed1.Text

            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .ColorID = AP_ColorListed1.Text
            .SizeID = AP_SizeListed1.Text

            .IsBranch = AP_Branch1.IsBranch
            ' Only the grid path sends @IsReturn as true. The print and pivot paths both send
            ' false.
            .IsReturn = (iReturn = 2)
            .IsChecked = AP_ObjListed1.ButtonChecked

            .CanPrt = MenuAllow.IsPrt

            .iData = AP_iData1.Value
            .iReport = optObj.Value

            ' The selected-text captions are joined in this fixed order with no separator, for the
            ' report's option line.
            .OptionText = AP_Branch1.TextSelected & AP_ObjListed1.TextSelected & AP_AcctListed1.TextSelected & AP_StoreListed1.TextSelected & AP_ItemGrpListed1.TextSelected & AP_ItemListed1.TextSelected & AP_ColorListed1.TextSelected & AP_SizeListed1.TextSelected & AP_Creator1.TextSelected & AP_Staff1.TextSelected
        End With

        DataFR = New DataTable
        ' On failure RunSP has already shown any error, so the grid, pivot and report are left
        ' untouched.
        If Not RunSP() Then Exit Sub

        Select Case iReturn
            Case 2 'Xem luoi
                dgcGrid.DataSource = DataFR
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DockVisibility.AutoHide

            Case 3 'Xem Pivot
                Dim zPivot As New FR.FR_clsPivot
                With zPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Swaps "_frm" for "_rpt" in the form name. A name without "_frm", such as
                    ' SM_rpt11Journal, passes through unchanged.
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2

                    ' With an output name of X and the form name SM_rpt11Journal, this builds
                    ' SELECT * FROM [zX_SM_tmp11Journal2].
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_" & Replace(Name, "_rpt", "_tmp") & "2]"
                End With
                FR.FR_MenuFR.PivotShow(zPivot)

            Case Else 'In FastReport
                FR.FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Holds the last result table. RunSP overwrites it, and the grid path binds it.
    ''' </summary>
    Private Property DataFR As DataTable = New DataTable

    ''' <summary>
    ''' SessionID is read in Me_Load and RunSP but never assigned in this class, so it must be set
    ''' on ParaFR before the form loads.
    ''' </summary>
    Public Property ParaFR As JS_ParaFR = New JS_ParaFR

    ''' <summary>
    ''' Returns False when the call throws or yields no table. The exception message is shown to
    ''' the user here.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Starts as failure so that both the Nothing result and the Catch path return False.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                ' The procedure name is the form's runtime Name, which is why renamed copies of
                ' this screen each call their own procedure.
                .SqlText = Name

                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)

                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StaffID", ParaFR.StaffID)
                ' DeliverID is always sent as an empty string. This screen has no deliverer
                ' filter.
                .SqlParaAdd("@DeliverID", "")

                .SqlParaAdd("@IvmAcctID", ParaFR.AccountID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)

                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@ColorID", ParaFR.ColorID)
                .SqlParaAdd("@SizeID", ParaFR.SizeID)

                .SqlParaAdd("@iData", ParaFR.iData)
                .SqlParaAdd("@iObject", ParaFR.iReport)

                .SqlParaAdd("@IsDebtObj", ParaFR.IsChecked)
                .SqlParaAdd("@IsBranch", ParaFR.IsBranch)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)

                .SqlParaAdd("@IsAdmin", JS_IsAdmin)
                .SqlParaAdd("@LoginID", JS_LoginID)

                .SqlParaAdd("@MenuID", MenuAllow.MenuID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                ' A Nothing result exits with False and shows no message, unlike an exception.
                DataFR = .ReturnDataTable
            End With
            If DataFR Is Nothing Then Exit Function

            RunSP = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Binds each lookup to the session, this menu, a list ID and a filter ID, and optionally an
    ''' Except row condition. It then loads the period dates and the grid, and attaches the
    ''' print-bar handlers.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_AcctListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLA"
            .Listed.FilterID = "CLA"
            ' Limits the account list to rows with IsParent=0 and iAccount=5.
            .Listed.Except = "((IsParent=0) AND (iAccount=5))"
        End With

        With AP_ObjListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsCustomer=1)"
            .ButtonChecked = False
        End With

        With AP_Staff1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            ' Staff reads list CLOE through the object filter CLO, narrowed to rows with
            ' IsEmployee=1.
            .Listed.ListID = "CLOE"
            .Listed.FilterID = "CLO"
            .Listed.Except = "(IsEmployee=1)"
            .ButtonChecked = False
        End With

        With AP_Creator1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With

        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With

        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With

        With AP_ColorListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"

            ' Color and size are hidden when setup disables them. Print still calls their DataSave
            ' and passes their Text to the procedure.
            .Visible = JS_SetupAP.IsColor
        End With

        With AP_SizeListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"

            .Visible = JS_SetupAP.IsSize
        End With

        AP_PeriodDate1.DataLoad()

        IniGrid()

        ' Handlers are attached here rather than with Handles, so they take effect only after
        ' Me_Load runs.
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    ''' <summary>
    ''' Runs before each print-bar action. When item group, item, store, customer and account are
    ''' all left at "%", it flags all five controls with the ErrorPrt message and sets the sender's
    ''' Tag to "Deny". Branch, staff, creator, color and size are not part of this check.
    ''' </summary>
    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        JS_ErrorPro.Clear()

        ' String.Equals is an exact, case-sensitive match, so narrowing any one of the five
        ' filters lets the action proceed.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso _
        AP_ItemListed1.Text.Equals("%") AndAlso _
        AP_StoreListed1.Text.Equals("%") AndAlso _
        AP_ObjListed1.Text.Equals("%") AndAlso _
        AP_AcctListed1.Text.Equals("%") Then
            Dim zMsg As String = AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(zMsg)
            AP_ItemListed1.IsErrorValidate(zMsg)
            AP_StoreListed1.IsErrorValidate(zMsg)
            AP_ObjListed1.IsErrorValidate(zMsg)
            AP_AcctListed1.IsErrorValidate(zMsg)
            sender.Tag = "Deny"
        End If
    End Sub

    ''' <summary>
    ''' The three click handlers differ only in the output code they pass to Print.
    ''' </summary>
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Print(3)
    End Sub

    Private Sub AP_ObjListed1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AP_ObjListed1.ButtonClick
        ' The checked state is also sent as @IsDebtObj, and the title tells the user which
        ' customer meaning is active.
        If AP_ObjListed1.ButtonChecked = True Then
            AP_ObjListed1.TextTitle = "K.hàng hóa đơn"
        Else
            AP_ObjListed1.TextTitle = "K.hàng giao dịch"
        End If
    End Sub

    '----------------------------------------
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks on data rows count, because group rows have negative handles. TransID
        ' becomes the menu to open and DocumentID the entry within it.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim zAllow As New JS_MenuAllow
            With zAllow
                .MenuID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "TransID"))
                .EntryID = CStr(dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID"))
            End With
            AP_Menu.MenuMdi(zAllow)
        End If
    End Sub

    ''' <summary>
    ''' Hides the three date columns on rows whose OrderID is an empty string by painting the text
    ''' in the background color, so the cells look blank.
    ''' </summary>
    Private Sub dgbGrid_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim zRowView As DataRow = dgbGrid.GetDataRow(e.RowHandle)
        Select Case e.Column.Name
            Case "OrderDate", "DevDate", "LtdDate"
                ' Object.Equals is used here. A DBNull OrderID does not equal "", so that row
                ' exits early and its dates stay visible.
                If Not zRowView("OrderID").Equals("") Then Exit Sub
                e.Appearance.ForeColor = e.Appearance.BackColor
        End Select
    End Sub

End Class
