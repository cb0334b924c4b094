Option Compare Text

Imports System.Windows.Forms
Imports Welvotro.Libs

''' <summary>
''' The Word templates of one ReportID (FR_tblWordReport): each holds a .doc file and a query whose
''' first row fills the template's [Field] placeholders (FR_frmWordPrint). In the query, @OutputName
''' stands for this computer's output tables and @Name for the ParaFR value of that name.
''' </summary>
Public Class FR_clsWord
#Region " Defind Variant "
    Public Property ParaFR As New JS_ParaFR
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property FileSource As Byte() = Nothing
    Public Property PrintRow As DataRow = Nothing

    ''' <summary>
    ''' The current template, or Nothing when the list is empty.
    ''' </summary>
    Public ReadOnly Property ListRow As DataRow
        Get
            If ListBind.Position < 0 OrElse ListBind.Current Is Nothing Then Return Nothing
            Return CType(ListBind.Current, DataRowView).Row
        End Get
    End Property

    ''' <summary>
    ''' A copy of the list at the same position, for the edit dialog: changes stay in the copy
    ''' until they are saved.
    ''' </summary>
    Public ReadOnly Property Clone As FR_clsWord
        Get
            Dim word As New FR_clsWord With {.ParaFR = ParaFR, .ListData = ListData.Copy}
            word.ListBind.DataSource = word.ListData
            word.ListBind.Position = ListBind.Position
            Return word
        End Get
    End Property
#End Region

#Region " Defind Methods "
    Public Sub ListLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spWordReport_List"
            .SqlParaClear()
            .SqlParaAdd("@ReportID", ParaFR.ReportID)
            ListData = .ReturnDataTable
        End With
        If ListData Is Nothing Then ListData = New DataTable
        ListBind.DataSource = ListData
    End Sub

    Public Sub ListAdd()
        Dim dr As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dr)
        dr("MRowID") = JS_Funs.JS_NewID
        dr("ReportID") = ParaFR.ReportID
        dr("iRow") = ListData.Rows.Count + 1
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
    End Sub

    Public Function ListDel() As Boolean
        If ListRow Is Nothing Then Return False
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spWordReport_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", ListRow("MRowID"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Saves the current template; _HasFile sends FileSource as its new file.
    ''' </summary>
    Public Function ListSave(ByVal _HasFile As Boolean) As Boolean
        ListBind.EndEdit()
        Dim dr As DataRow = ListRow
        If dr Is Nothing Then Return False
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spWordReport_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@ReportID", dr("ReportID"))
            .SqlParaAdd("@ReportName", dr("ReportName"))
            .SqlParaAdd("@ReportTitle", dr("ReportTitle"))
            .SqlParaAdd("@SQLQuery", dr("SQLQuery"))
            .SqlParaAdd("@FolderName", dr("FolderName"))
            .SqlParaAdd("@FileName", dr("FileName"))
            .SqlParaAdd("@FileSource", IIf(_HasFile AndAlso FileSource IsNot Nothing, FileSource, Data.SqlTypes.SqlBinary.Null))
            .SqlParaAdd("@CZID", dr("CZID"))
            .SqlParaAdd("@iRow", dr("iRow"))
            .SqlParaAdd("@IsUpdate", _HasFile)
            If Not .ExecNonTrans Then Return False
        End With
        dr.AcceptChanges()
        Return True
    End Function

    ''' <summary>
    ''' Writes the current template's file under the program's Report folder and returns its path,
    ''' or "" when the template has no file.
    ''' </summary>
    Public Function WordFile() As String
        If ListRow Is Nothing Then Return ""
        Dim data As DataTable
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spWordReport_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", ListRow("MRowID"))
            data = .ReturnDataTable
        End With
        If data Is Nothing OrElse data.Rows.Count = 0 OrElse IsDBNull(data.Rows(0)("FileSource")) Then Return ""
        Dim folder As String = JS_Funs.JS_IsNull(data.Rows(0)("FolderName"), "")
        Dim file As String = My.Application.Info.DirectoryPath & "\Report\" & IIf(folder.Equals(""), "", folder & "\") & JS_Funs.JS_IsNull(data.Rows(0)("FileName"), "")
        JS_Funs.JS_Byte2File(data.Rows(0)("FileSource"), file)
        Return IIf(SV.Libs.JS_FileExists(file), file, "")
    End Function

    ''' <summary>
    ''' Runs the current template's query; PrintRow is its first row, or Nothing.
    ''' </summary>
    Public Sub PrintData()
        PrintRow = Nothing
        If ListRow Is Nothing Then Exit Sub
        Dim sql As String = Replace(JS_Funs.JS_IsNull(ListRow("SQLQuery"), ""), "@OutputName", JS_Common.JS_OutputName)
        If sql.Equals("") Then Exit Sub
        Dim data As DataTable
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.Text
            .SqlText = sql
            .SqlParaClear()
            For Each p In GetType(JS_ParaFR).GetProperties()
                If p.GetIndexParameters().Length = 0 AndAlso p.PropertyType IsNot GetType(JS_ParaFR) AndAlso sql.IndexOf("@" & p.Name, StringComparison.OrdinalIgnoreCase) >= 0 Then .SqlParaAdd("@" & p.Name, p.GetValue(ParaFR, Nothing))
            Next
            data = .ReturnDataTable
        End With
        If data IsNot Nothing AndAlso data.Rows.Count > 0 Then PrintRow = data.Rows(0)
    End Sub
#End Region
End Class
