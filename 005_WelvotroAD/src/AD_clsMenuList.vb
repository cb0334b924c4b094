' Loads a menu tree from the database, splits it into top-level and child entries, and saves edits
' back through stored procedures, all run on the shared JS_SVR command object. Rows live in
' ListData and reach form controls through ListBind. ListGet and ListEdit refill ListData, and
' MenuRoot and MenuChild read it, both limited to the ModuleID property. ListAdd and ListCopy
' append rows and move the binding onto them, ListPosition resolves the current row, and ListSave,
' ListDel and ListOrder write to the database. Each call rewrites JS_SVR's command type, text and
' parameters, so one call must finish before the next starts.
Imports System.Windows.Forms
Imports System.Data
Imports Welvotro.Libs
Public Class AD_clsMenuList
#Region "Common Properties"
    Public Property AppID As String
    ''' <summary>
    ''' Starts as an empty table, not Nothing. ListGet and ListEdit replace it wholesale, but only
    ''' ListEdit also points ListBind at the new table.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
#End Region

    ''' <summary>
    ''' Sends the session globals plus AppID. The result replaces ListData without rebinding
    ''' ListBind, which keeps whatever table it had before.
    ''' </summary>
    Public Sub ListGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuList_Get"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@BranchID", JS_BranchID)
            .SqlParaAdd("@AppID", AppID)
            .SqlParaAdd("@LangID", JS_LangID)
            .SqlParaAdd("@IsWelvotro", JS_IsWelvotro)
            ListData = .ReturnDataTable
        End With
    End Sub

#Region "List"
    Public Sub New()

    End Sub

#End Region

#Region "Common Properties"
    ''' <summary>
    ''' ModuleID filters MenuRoot and MenuChild and is sent by ListEdit. ParentID picks the children
    ''' in MenuChild and prefixes IDs made by ListAdd. MenuID is the key ListDel uses and is
    ''' overwritten by ListExists.
    ''' </summary>
    Public Property ModuleID As String
    Public Property ParentID As String
    Public Property MenuID As String
#End Region
    Public Function MenuRoot() As DataTable
        ' This reload only happens if ListData was set to Nothing, since the property starts as an
        ' empty table.
        If ListData Is Nothing Then ListGet()
        If ListData Is Nothing Then Return Nothing

        ' A row is a root when its MenuID equals its own ParentID. For example, MenuID "AD01" with
        ' ParentID "AD01" is kept, while "AD0103" under "AD01" is not. Roots are sorted by iRow,
        ' then MenuID. MenuID, ParentID and ModuleID must be non-null and iRow non-DBNull in every
        ' row, because Equals and Field(Of Integer) are applied to every row.
        Dim query = ListData.AsEnumerable _
        .Select(Function(row) New With {.row = row, .MenuID = row.Field(Of String)("MenuID")}) _
        .Select(Function(e) New With {.MenuPart = e, .ModuleID = e.row.Field(Of String)("ModuleID")}) _
        .Select(Function(e) New With {.ModulePart = e, .ParentID = e.MenuPart.row.Field(Of String)("ParentID")}) _
        .Select(Function(e) New With {.ParentPart = e, .iRow = e.ModulePart.MenuPart.row.Field(Of Integer)("iRow")}) _
        .Where(Function(e) e.ParentPart.ModulePart.MenuPart.MenuID.Equals(e.ParentPart.ParentID) AndAlso e.ParentPart.ModulePart.ModuleID.Equals(ModuleID)) _
        .OrderBy(Function(e) e.iRow).ThenBy(Function(e) e.ParentPart.ModulePart.MenuPart.MenuID) _
        .Select(Function(e) e.ParentPart.ModulePart.MenuPart.row)
        Return JS_Data.JS_Linq2Table(query, ListData)
    End Function

    Public Function MenuChild() As DataTable
        ' Keeps the rows whose ParentID matches the ParentID property but differs from their own
        ' MenuID, so the root itself is excluded. With ParentID "AD01", row "AD0103" is kept and
        ' row "AD01" is not. Unlike MenuRoot, this never reloads, so ListData must already be set.
        Dim query = ListData.AsEnumerable _
        .Select(Function(row) New With {.row = row, .MenuID = row.Field(Of String)("MenuID")}) _
        .Select(Function(e) New With {.MenuPart = e, .ModuleID = e.row.Field(Of String)("ModuleID")}) _
        .Select(Function(e) New With {.ModulePart = e, .ParentID = e.MenuPart.row.Field(Of String)("ParentID")}) _
        .Select(Function(e) New With {.ParentPart = e, .UrlLink = e.ModulePart.MenuPart.row.Field(Of String)("UrlLink")}) _
        .Select(Function(e) New With {.UrlPart = e, .iRow = e.ParentPart.ModulePart.MenuPart.row.Field(Of Integer)("iRow")}) _
        .Where(Function(e) Not e.UrlPart.ParentPart.ModulePart.MenuPart.MenuID.Equals(e.UrlPart.ParentPart.ParentID) AndAlso e.UrlPart.ParentPart.ModulePart.ModuleID.Equals(ModuleID) AndAlso e.UrlPart.ParentPart.ParentID.Equals(ParentID)) _
        .OrderBy(Function(e) e.iRow).ThenBy(Function(e) e.UrlPart.ParentPart.ModulePart.MenuPart.MenuID) _
        .Select(Function(e) e.UrlPart.ParentPart.ModulePart.MenuPart.row)
        Return JS_Data.JS_Linq2Table(query, ListData)
    End Function
    Public Function ModuleLoad() As DataTable
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Independent of ListData. It returns module IDs with their first names in display
            ' order, with no parameters.
            .SqlText = "SELECT ModuleID, ModuleName1 FROM AD_tblModuleList ORDER BY iRow, ModuleID"
            .SqlParaClear()
            dt = .ReturnDataTable
        End With
        Return dt
    End Function

    Public Function ListAdd() As DataRow
        Dim row = ListData.NewRow
        With row
            ' The new key is ParentID followed by the row count before the add. With ParentID
            ' "AD01" and 5 rows, it becomes "AD015".
            .Item("MenuID") = ParentID & ListCount().ToString
            .Item("MenuName1") = ""
            .Item("MenuName2") = ""
            .Item("Tooltip1") = ""
            .Item("Tooltip2") = ""
            .Item("ModuleID") = ModuleID
            .Item("ParentID") = ParentID
            .Item("IsParent") = 0
            .Item("IsAdd") = 0
            .Item("IsEdit") = 0
            .Item("IsDel") = 0
            .Item("IsPrt") = 0
            .Item("IsAP") = 0
            .Item("IsCL") = 0
            .Item("IsSPC") = 0
            .Item("CZID") = ""
            .Item("Remark") = ""
            .Item("UrlLink") = ""
            .Item("iRow") = 1
        End With
        ListData.Rows.Add(row)
        ' Makes the appended row current, provided ListBind is bound to ListData (as ListEdit
        ' does), so that ListPosition and ListSave then act on it.
        ListBind.MoveLast()
        Return row
    End Function
    Public Function ListCopy() As DataRow
        ' The source is the binding's current row. The copy's MenuID gets the pre-add row count
        ' appended, so "AD0103" with 12 rows becomes "AD010312".
        Dim oldRow = ListPosition()
        Dim newRow = ListData.NewRow
        JS_Data.JS_CopyRow(oldRow, newRow)
        'MenuID có giá trị trước đó/tạo khóa mới/tên mới...
        With newRow
            .Item("MenuID") = .Item("MenuID") & ListCount().ToString
        End With
        ListData.Rows.Add(newRow)
        ListBind.MoveLast()
        Return newRow
    End Function
    Public Sub BindWrite()
        ' Pushes control values into the bound row without calling EndEdit first, unlike
        ' ListdWrite.
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
#Region "Invoking DB method [INSERT/UPDATE/DELETE]"
    Public Sub ListEdit()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuList_Edit"
            .SqlParaClear()
            .SqlParaAdd("@ModuleID", ModuleID)
            ' Unlike ListGet, this reloads by module only and reattaches ListBind, which resets
            ' the binding position.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuList_Del"
            .SqlParaClear()
            ' Deletes whatever MenuID currently holds, which may have been set by the last
            ' ListExists call.
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        ' Saves only the binding's current row. If the binding has no position, ListPosition
        ' returns a fresh unattached row, so its null-fixed values are sent.
        Dim row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuList_Save"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", row("MenuID"))
            .SqlParaAdd("@MenuName1", row("MenuName1"))
            .SqlParaAdd("@MenuName2", row("MenuName2"))
            .SqlParaAdd("@Tooltip1", row("Tooltip1"))
            .SqlParaAdd("@Tooltip2", row("Tooltip2"))
            .SqlParaAdd("@ModuleID", row("ModuleID"))
            .SqlParaAdd("@ParentID", row("ParentID"))
            .SqlParaAdd("@IsParent", row("IsParent"))
            .SqlParaAdd("@IsAdd", row("IsAdd"))
            .SqlParaAdd("@IsEdit", row("IsEdit"))
            .SqlParaAdd("@IsDel", row("IsDel"))
            .SqlParaAdd("@IsPrt", row("IsPrt"))
            .SqlParaAdd("@IsAP", row("IsAP"))
            .SqlParaAdd("@IsCL", row("IsCL"))
            .SqlParaAdd("@IsSPC", row("IsSPC"))
            .SqlParaAdd("@CZID", row("CZID"))
            .SqlParaAdd("@Remark", row("Remark"))
            .SqlParaAdd("@UrlLink", row("UrlLink"))
            .SqlParaAdd("@iRow", row("iRow"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Takes explicit arguments instead of the class properties, so several rows can be reordered
    ''' without moving the binding.
    ''' </summary>
    Public Function ListOrder(ByVal _MenuID As String, _ParentID As String, _iRow As Integer) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spMenuList_Order"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", _MenuID)
            .SqlParaAdd("@ParentID", _ParentID)
            .SqlParaAdd("@iRow", _iRow)
            Return .ExecNonTrans
        End With
    End Function
#End Region
    Public Function ListExists(ByVal _MenuID As String) As Boolean
        ' Side effect: the checked ID becomes the MenuID used by a later ListDel.
        MenuID = _MenuID
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM AD_tblMenuList WHERE (MenuID=@MenuID)"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
        End With
        dt = JS_SVR.ReturnDataTable
        ' A Nothing result and an empty result both count as not existing.
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' The row is the binding's current item. A negative position yields a new, unattached row
    ''' with nulls fixed by JS_FixNull. A deleted or detached row triggers AcceptChanges, which
    ''' drops deleted rows, and then the lookup runs again.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow
            JS_Data.JS_FixNull(row)
        Else
            ' The cast requires ListBind's items to be DataRowView, meaning the binding source is
            ' a DataTable or DataView such as ListData.
            row = CType(ListBind.Current, DataRowView).Row
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function

    Public Sub ListRead()
        ' Commits pending edits on the current item, then refreshes every bound control from the
        ' data source.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    Public Sub ListdWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        ' Rows.Count still includes rows marked Deleted until AcceptChanges, so the IDs made by
        ' ListAdd and ListCopy count them too.
        Return ListData.Rows.Count
    End Function

End Class
