' Loads the login user's notes from a stored procedure into a DataTable and shows them in a
' grouped DevExpress grid and in bound edit controls. The form saves or deletes the current row
' through two other stored procedures. The grid, the action bar and every edit control share the
' one BindingSource, so its position picks the row that PositionRow, DataSave and DataDel work on.
' Load must call GridView, DataLoad, then Bind, because Bind needs DataBind's columns, which
' appear only once DataLoad fills it.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class AD_frmNoted
#Region "Param"
    ''' <summary>
    ''' Replaced by a new table on each DataLoad, and DataBind is pointed at the new table each
    ''' time.
    ''' </summary>
    Public Property DataList As New DataTable
    Public Property DataBind As New BindingSource
    ''' <summary>
    ''' One instance is reused for every grid cell draw.
    ''' </summary>
    Private Property iColor As New AP_iColor
#End Region

#Region "Function"
    Private Sub GridView() 'Ham cau hinh luoi
        Dim gl As New JS_GridLayout
        With gl
            .GridID = "ADNT"
            .GridView = dgvList
            .Layout()
        End With
        'Cau hinh hien thi
        With dgvList
            .OptionsView.ShowGroupPanel = True
            .OptionsView.ShowAutoFilterRow = True
        End With
    End Sub
    Private Sub DataLoad() 'Ham load du lieu
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spNoted_Load"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@IsHide", 1)
            DataList = .ReturnDataTable
            DataBind.DataSource = DataList
        End With

        dgcList.DataSource = DataBind
        'Hien thi du lieu
        With dgvList
            .ExpandAllGroups()
            ' This filter applies only to the grid view, while DataBind still holds every row that
            ' was loaded.
            .ActiveFilterString = "([IsHided]=False)"
        End With
        JS_ActionBar1.DataSource = DataBind
    End Sub
    Public Function PositionRow() As DataRow 'Ham tra ve dong tai vi tri con tro
        Dim drow As DataRow = Nothing
        If DataBind.Position < 0 Then Return drow
        ' Position is used as a row index into DataList, which needs DataBind to have no sort or
        ' filter of its own.
        drow = DataList.Rows(DataBind.Position)
        Return drow
    End Function
    Public Function DataAdd() As DataRow 'Ham them moi 
        Dim drow = DataList.NewRow
        With drow
            ' An iRowID of 0 is what DataSave sends for a row that has not yet been stored.
            .Item("iRowID") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("GroupText") = ""
            .Item("Date1") = Today
            .Item("Date2") = Today
            .Item("IsHided") = 0
        End With
        DataList.Rows.Add(drow)
        ' Moves the cursor onto the appended row so that the bound controls edit it and
        ' PositionRow returns it.
        DataBind.MoveLast()
        Return drow
    End Function
    Public Function DataDel() As Boolean 'Ham xoa dong hien tai
        Dim drow = PositionRow()
        If drow Is Nothing Then Return False
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spNoted_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", drow("iRowID"))
            ' The result of ExecNonTrans is the success flag, and ClickDel reloads only when it is
            ' True.
            Return .ExecNonTrans
        End With
    End Function
    Public Function DataSave() As Boolean 'Ham save du lieu
        Dim d As New DataTable
        Dim drow = PositionRow()
        If drow Is Nothing Then Return False
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spNoted_Save"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", drow("iRowID"))
            .SqlParaAdd("@Remark1", drow("Remark1"))
            .SqlParaAdd("@Remark2", drow("Remark2"))
            .SqlParaAdd("@Date1", drow("Date1"))
            .SqlParaAdd("@Date2", drow("Date2"))
            .SqlParaAdd("@GroupText", drow("GroupText"))
            .SqlParaAdd("@IsHided", drow("IsHided"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            d = .ReturnDataTable
        End With
        If d IsNot Nothing AndAlso d.Rows.Count > 0 Then
            ' Writes the first returned iRowID into the bound control, so a new row sent with 0
            ' takes the id that the server gives back.
            nudiRowID.Value = d.Rows(0)("iRowID")
            Return True
        End If
        Return False
    End Function
#End Region
#Region "Private Function"
    Private Sub Bind() 'Ham binding du lieu
        nudiRowID.DataBindings.Add(New Binding("Value", DataBind, "iRowID", True))
        txtRemark1.DataBindings.Add(New Binding("Text", DataBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", DataBind, "Remark2", True))
        txtGroupText.DataBindings.Add(New Binding("Text", DataBind, "GroupText", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", DataBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", DataBind, "Date2", True))
        chkIsHided.DataBindings.Add(New Binding("Checked", DataBind, "IsHided", True))
    End Sub
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        ' A True result for txtRemark1 stops the save before the dates are checked.
        If JS_Funs.JS_ErrorValidate(txtRemark1, "") Then Return False
        ' Counts days from Date1 to Date2. For example, Date1 on the 10th and Date2 on the 9th
        ' gives -1 and shows the alert, while the same day gives 0 and passes.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            JS_Funs.JS_ShowAlert(Me, "Từ ngày <= Đến ngày.", "Thông báo . . .")
            Return False
        End If

        txtRemark2.Focus()
        Return True
    End Function
#End Region
#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataLoad()
        Bind()
        JS_ActionBar1.ResizeWidth()
        ' A width of 0 hides the id control while keeping its binding, which DataSave's result
        ' updates.
        nudiRowID.Width = 0
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Status is 1 when rows exist and 0 when the list is empty, while Add sets 2 and Edit sets
        ' 3.
        iStatus = IIf(DataBind.Count > 0, 1, 0)
    End Sub
    Private Sub dgvList_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' Resets the shared iColor for each cell before drawing, with Remark1 as the coloured
        ' column and iColor as the column holding the colour value.
        With iColor
            .GridView = dgvList
            .Cell = e
            .ColorCol = "Remark1"
            .ValueCol = "iColor"
            .DrawColor()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd 'Them moi du lieu
        DataAdd()
        iStatus = 2
        txtRemark1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel 'Xoa du lieu
        If DataDel() Then DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit 'Chinh sua du lieu
        iStatus = 3
        txtRemark1.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave 'Save du lieu
        If Not BefSave() Then Exit Sub
        ' Pushes the control values into the current DataRow, because DataSave reads the row and
        ' not the controls.
        For Each b As Binding In DataBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
        ' The full reload after saving refreshes the grid with the server's data.
        If DataSave() Then DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo 'Don lai du lieu
        ' Reloading from the server discards any rows that were added or edited but not saved.
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is enabled only when CanClose is True, so row navigation follows the action
        ' bar's status.
        dgcList.Enabled = CanClose
    End Sub
#End Region
End Class
