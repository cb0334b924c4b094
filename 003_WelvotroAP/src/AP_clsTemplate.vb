' Holds a form's template list. ListLoad fills ListData from AP_spTemplate_List for the login's
' branch and binds it to ListBind, and the other members act on the row that ListBind points at,
' reached through ListPosition. ListAdd appends a local row, while ListSave and ListDel send the
' current row to stored procedures. The form sets iSave to tell ListSave and ListExists whether
' the row is new (2) or edited (3).
Option Compare Text
Imports Welvotro.Libs

''' <summary>
''' The rows of AP_tblTemplate that the entry pattern (AP_frmTemplate) lists and keeps.
''' </summary>
Public Class AP_clsTemplate
    Public Property iSave As Byte = 0
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spTemplate_List"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", JS_Common.JS_BranchID)
            ' Each load replaces ListData with a new table and re-points ListBind at it. Controls
            ' bound to ListBind keep working, but any reference held to the old table goes stale.
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow()
        JS_Data.JS_FixNull(row)
        row("EntryDate") = JS_Common.JS_CurrentDate
        ListData.Rows.Add(row)
        ' MoveLast makes the appended row current for the bound controls.
        ListBind.MoveLast()
        Return row
    End Function

    Public Function ListDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spTemplate_Del"
            .SqlParaClear()
            ' Deletes on the server only; the local table keeps the row until the caller reloads.
            .SqlParaAdd("@TemplateID", ListPosition()("TemplateID"))
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spTemplate_Save"
            .SqlParaClear()
            .SqlParaAdd("@TemplateID", row("TemplateID"))
            .SqlParaAdd("@TemplateName", row("TemplateName"))
            .SqlParaAdd("@EntryDate", row("EntryDate"))
            .SqlParaAdd("@Amount", row("Amount"))
            .SqlParaAdd("@Remark", row("Remark"))
            .SqlParaAdd("@BranchID", JS_Common.JS_BranchID)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' True only for an edit (3); an add (2) saves with @IsUpdate False.
            .SqlParaAdd("@IsUpdate", iSave = 3)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Only a new row (iSave 2) is checked: True when its TemplateID is taken.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TemplateID FROM AP_tblTemplate WHERE (TemplateID=@TemplateID)"
            .SqlParaClear()
            .SqlParaAdd("@TemplateID", ListPosition()("TemplateID"))
            Dim table As DataTable = .ReturnDataTable()
            Return table IsNot Nothing AndAlso table.Rows.Count > 0
        End With
    End Function

    Public Function ListPosition() As DataRow
        ' With no current row, a detached blank row passed through JS_FixNull is returned, so
        ' callers can read its columns without a null check.
        If ListBind.Position < 0 Then
            Dim row As DataRow = ListData.NewRow()
            JS_Data.JS_FixNull(row)
            Return row
        End If
        Return CType(ListBind.Current, DataRowView).Row
    End Function

    Public Function ListCount() As Integer
        ' Guards against a ListData that a load left as Nothing.
        If ListData Is Nothing Then Return 0
        Return ListBind.Count
    End Function
End Class
