' Builds an inventory report from a set of filter pickers and a date range, then shows the result
' as a printed report, a read-only grid or a pivot view. Load configures each picker's list and
' wires the print bar's events. ClickBef can flag a request with "Deny". The Print, Grid and Pivot
' buttons call Print with modes 1, 2 and 3. Print validates the pickers, fills ParaFR, and calls
' RunSP to run the stored procedure into DataDetail. Double-clicking a grid row opens the document
' that row points to.
Option Compare Text

Imports System
Imports System.Data
Imports DevExpress
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class IM_rpt74Check
    Inherits JS_Form

#Region " Khởi tạo "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill

        With New JS_BandLayout
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            ' Columns are generated from the data only when the band layout added none, so a saved
            ' layout keeps its own columns.
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With


        ' The range defaults to JS_CurrentDate through the server date.
        AP_DateTime1.Date1 = JS_CurrentDate
        AP_DateTime1.Date2 = Func.AP_SvrDate

    End Sub

    ''' <summary>
    ''' Mode 1 prints, mode 2 fills the grid, and mode 3 opens a pivot. Any other value also falls
    ''' through to the printed report.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        ' The pickers are checked in this order, and the first one whose DataSave fails stops the
        ' run before any query.
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_TransListed.DataSave Then Exit Sub
        If Not AP_ObjList1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_Local1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_UserListed1.DataSave Then Exit Sub

        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_DateTime1.Date1
            .Date2 = AP_DateTime1.Date2
            .BranchID = AP_Branch1.Text
            .TransID = AP_TransListed.Text
            .ObjectID = AP_ObjList1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_Local1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .CreatorID = AP_UserListed1.Text
            .IsChecked = False
            .IsBranch = AP_Branch1.IsBranch
            ' This is True only in grid mode. It is sent to the procedure as @IsReturn.
            .IsReturn = _iReturn = 2
            .CanPrt = MenuAllow.IsPrt
            ' The summary joins the selected-text descriptions of every picker except the user
            ' picker, in the order shown.
            .OptionText = AP_Branch1.TextSelected & AP_TransListed.TextSelected _
                     & AP_ObjList1.TextSelected & AP_StoreListed1.TextSelected _
                     & AP_Local1.TextSelected & AP_ItemGrpListed1.TextSelected _
                     & AP_ItemListed1.TextSelected
        End With

        ' The old result is dropped before the query, so a failed run never leaves stale rows in
        ' DataDetail.
        DataDetail = New DataTable
        'Lấy dữ liệu
        If Not RunSP() Then Exit Sub

        ' RunSP has already succeeded when control reaches this point, so every branch works on
        ' fresh data.
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid

                If dgbGrid.RowCount > 0 Then
                    ' The panel's visibility changes only when the query returned at least one
                    ' visible row.
                    DockPanel1.Visibility = 2
                End If
            Case 3
                Dim _FRPivot As New FR_clsPivot
                With _FRPivot
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name swaps "_frm" for "_rpt" in the form name. For example, a
                    ' form named "IM_frm74" gives "IM_rpt74".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' The pivot reads a table named after JS_OutputName. With the output name "A",
                    ' the query is SELECT * FROM [zA_IM_tmp74Check]. The same name was just sent
                    ' to the procedure as @OutputName.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp74Check]"
                End With
                FR_MenuFR.PivotShow(_FRPivot)


            Case Else
                FR_MenuFR.ReportShow(ParaFR)
        End Select
    End Sub

#End Region

#Region " Xử lý số liệu "
    ''' <summary>
    ''' Returns True only when ReturnDataTable gives a table. Any exception is shown in a message box
    ''' and yields False, so Print stops without showing any results.
    ''' </summary>
    Public Function RunSP() As Boolean

        ' The function starts as False, so an exception or a Nothing table both report failure.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt74Check"
                ' Parameters are cleared first because JS_SVR is shared, and earlier commands
                ' could leave parameters behind.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", ParaFR.TransID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)

                ' The returned table replaces DataDetail, which Print then binds to the grid in
                ' mode 2.
                DataDetail = .ReturnDataTable()
            End With

            If Not DataDetail Is Nothing Then RunSP = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

#End Region

#Region " Xử lý sự kiện "

    ''' <summary>
    ''' DataDetail holds the latest query result and is replaced on each Print call.
    ''' </summary>
    Private _DataDetail As New DataTable
    Private Property DataDetail() As DataTable
        Get
            Return _DataDetail
        End Get
        Set(ByVal Value As DataTable)
            _DataDetail = Value
        End Set
    End Property

    ''' <summary>
    ''' SessionID is read here in Load and RunSP but is never assigned in this class. It must
    ''' already be set on ParaFR before the form loads.
    ''' </summary>
    Private _ParaFR As New JS_ParaFR
    Public Property ParaFR() As JS_ParaFR
        Get
            Return _ParaFR
        End Get
        Set(ByVal Value As JS_ParaFR)
            _ParaFR = Value
        End Set
    End Property

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
    ''' <summary>
    ''' Each picker gets its list and filter code. The Except strings limit transaction types to
    ''' rows with IsInventory=1 and users to rows with IsLocked=0.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With

        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            .Listed.Except = "(IsInventory=1)"
        End With

        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""

        End With

        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"

        End With

        With AP_Local1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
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

        With AP_UserListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With

        ' The grid is set up after the pickers. The print bar's handlers are attached on every
        ' Load.
        IniGrid()
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickBef(ByVal sender As Object, ByVal e As System.EventArgs)
        JS_ErrorPro.Clear()
        ' The request is refused only when all seven non-branch filters are left at "%". The
        ' branch and the dates are not considered here.
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") _
           AndAlso AP_StoreListed1.Text.Equals("%") AndAlso AP_Local1.Text.Equals("%") _
           AndAlso AP_TransListed.Text.Equals("%") AndAlso AP_ObjList1.Text.Equals("%") _
           AndAlso AP_UserListed1.Text.Equals("%") Then
            ' The same alert text is attached to each of the seven pickers, so every empty filter
            ' is marked.
            Dim _stmsgText As String = Func.AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(_stmsgText)
            AP_ItemListed1.IsErrorValidate(_stmsgText)
            AP_StoreListed1.IsErrorValidate(_stmsgText)
            AP_Local1.IsErrorValidate(_stmsgText)
            AP_TransListed.IsErrorValidate(_stmsgText)
            AP_ObjList1.IsErrorValidate(_stmsgText)
            AP_UserListed1.IsErrorValidate(_stmsgText)
            ' Setting the sender's Tag to "Deny" is the only signal this handler sends back to the
            ' print bar. It is set late-bound because sender is typed as Object.
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub

    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub

    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double-clicks act. A non-negative handle rules out group rows and other negative
        ' grid handles.
        If e.Clicks > 1 Then
            If e.RowHandle >= 0 Then
                Dim _MenuAllow As New JS_MenuAllow
                With _MenuAllow
                    ' The target menu comes from the row's TransID, and the entry comes from its
                    ' DocumentID. Both columns must be present in the procedure's result.
                    .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                    .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
                End With
                AP_Menu.MenuMdi(_MenuAllow)
            End If
        End If
    End Sub

#End Region

End Class
