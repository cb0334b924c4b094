Option Compare Text
Imports System.IO
Imports Welvotro.Libs

''' <summary>
''' Prints one stored template (FR_tblFastReport row MRowID): writes its file, fills each data source
''' from the template's queries (FR_spFastReportSQL_List) with the ParaFR values as @parameters,
''' applies the second language and the custom signers, then previews, prints or exports it.
''' In a query, @OutputName stands for this computer's output tables (z&lt;OutputName&gt;_...).
''' </summary>
Public Class FR_clsPrint
    Public Property InfoFR As New FR_clsFastReport
    Public Property ParaFR As New JS_ParaFR
    Public Property LangID As String = JS_Common.JS_LangID
    Public Property Preview As FastReport.Preview.PreviewControl
    Public Property PivotStr As String = ""
    Public Property Report As FastReport.Report

    ''' <summary>
    ''' _IsPreview shows the report in Preview (or its own window when Preview is not set);
    ''' otherwise it goes straight to the printer.
    ''' </summary>
    Public Function Print(ByVal _IsPreview As Boolean) As Boolean
        If Not Prepare() Then Return False
        If _IsPreview Then
            If Preview IsNot Nothing Then Report.Preview = Preview
            Report.ShowPrepared()
        Else
            Report.PrintSettings.ShowDialog = False
            If Not InfoFR.FRField.Printer.Equals("") Then Report.PrintSettings.Printer = InfoFR.FRField.Printer
            Report.PrintPrepared()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Exports the template ParaFR.ReportRowID to a PDF in the temp folder; _Name is added to the
    ''' file name. Returns the file, or "" when nothing could be printed.
    ''' </summary>
    Public Function ExpPdf(ByVal _Name As String) As String
        If Not ParaFR.ReportRowID.Equals("") Then InfoFR.FRField.MRowID = ParaFR.ReportRowID
        If Not Prepare() Then Return ""
        Dim file As String = GetFileName(IIf(_Name.Equals(""), "", "_" & _Name) & ".pdf")
        Report.Export(New FastReport.Export.Pdf.PDFExport, file)
        Return IIf(System.IO.File.Exists(file), file, "")
    End Function

    ''' <summary>
    ''' Exports the PDF and puts it on the clipboard, to be pasted into a Zalo chat.
    ''' </summary>
    Public Sub ExpZalo()
        Dim file As String = ExpPdf("")
        If file.Equals("") Then Exit Sub
        Dim files As New Specialized.StringCollection
        files.Add(file)
        Clipboard.SetFileDropList(files)
        JS_Funs.JS_MsgBox("Đã chép file PDF, dán (Ctrl+V) vào Zalo để gửi.", MsgBoxStyle.OkOnly, JS_MsgImage.Info, JS_MsgButton.OKOnly)
    End Sub

    ''' <summary>
    ''' A file in the temp folder named after the template's title: _Ext is "xlsx", "pdf", "_x.pdf"...
    ''' </summary>
    Public Function GetFileName(ByVal _Ext As String) As String
        Dim title As String = InfoFR.FRField.ReportTitle
        If title.Equals("") Then title = InfoFR.FRField.ReportID
        If title.Equals("") Then title = "Report"
        For Each c As Char In Path.GetInvalidFileNameChars()
            title = title.Replace(c, "_"c)
        Next
        If Not _Ext.StartsWith("_") AndAlso Not _Ext.StartsWith(".") Then _Ext = "." & _Ext
        Return Path.Combine(Path.GetTempPath(), title & _Ext)
    End Function

    Private Function Prepare() As Boolean
        If InfoFR.FRField.MRowID.Equals("") Then InfoFR.FRField.MRowID = ParaFR.ReportRowID
        If InfoFR.FRField.MRowID.Equals("") Then Return False
        If Not InfoFR.ReportFile() Then Return False
        Report = New FastReport.Report
        Report.Load(InfoFR.FRField.FilePath)
        PivotStr = ""
        DataFill()
        ParaSet()
        LangSet()
        SignSet()
        Return Report.Prepare()
    End Function

    Private Sub DataFill()
        Dim query As New FR_clsFastReportSQL With {.MRowID = InfoFR.FRField.MRowID}
        query.ListLoad()
        If query.ListData Is Nothing Then Exit Sub
        For Each row As DataRow In query.ListData.Rows
            Dim sql As String = Replace(JS_Funs.JS_IsNull(row("SQLQuery"), ""), "@OutputName", JS_Common.JS_OutputName)
            If sql.Equals("") Then Continue For
            If CBool(row("IsPivot")) Then PivotStr = sql
            Dim data As DataTable
            With JS_Common.JS_Svr
                .SqlCmdType = CommandType.Text
                .SqlText = sql
                .SqlParaClear()
                For Each p In GetType(JS_ParaFR).GetProperties()
                    If p.GetIndexParameters().Length = 0 AndAlso p.PropertyType IsNot GetType(JS_ParaFR) AndAlso sql.IndexOf("@" & p.Name, StringComparison.OrdinalIgnoreCase) >= 0 Then .SqlParaAdd("@" & p.Name, p.GetValue(ParaFR, Nothing))
                Next
                If sql.IndexOf("@LangID", StringComparison.OrdinalIgnoreCase) >= 0 Then .SqlParaAdd("@LangID", LangID)
                data = .ReturnDataTable
            End With
            If data Is Nothing Then data = New DataTable
            Dim name As String = JS_Funs.JS_IsNull(row("DataID"), "DT1")
            data.TableName = name
            Report.RegisterData(data, name)
            If Report.GetDataSource(name) IsNot Nothing Then Report.GetDataSource(name).Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Every ParaFR value goes to the report parameter of the same name, plus LangID.
    ''' </summary>
    Private Sub ParaSet()
        For Each p In GetType(JS_ParaFR).GetProperties()
            If p.GetIndexParameters().Length = 0 AndAlso p.PropertyType IsNot GetType(JS_ParaFR) Then Report.SetParameterValue(p.Name, p.GetValue(ParaFR, Nothing))
        Next
        Report.SetParameterValue("LangID", LangID)
    End Sub

    ''' <summary>
    ''' The template is designed in VN; another language takes each object's stored second text.
    ''' </summary>
    Private Sub LangSet()
        If LangID.Equals("VN") Then Exit Sub
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportLang_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", InfoFR.FRField.MRowID)
            Dim data As DataTable = .ReturnDataTable
            If data Is Nothing Then Exit Sub
            For Each row As DataRow In data.Rows
                Dim text = TryCast(Report.FindObject(JS_Funs.JS_IsNull(row("ObjectName"), "")), FastReport.TextObject)
                Dim text2 As String = JS_Funs.JS_IsNull(row("ObjectText2"), "")
                If text IsNot Nothing AndAlso Not text2.Equals("") Then text.Text = text2
            Next
        End With
    End Sub

    ''' <summary>
    ''' Saved signer titles and names (txtSignerN1, txtSignerN3) replace the design's texts.
    ''' </summary>
    Private Sub SignSet()
        Dim sign As New FR_clsFastReportSign With {.MRowID = InfoFR.FRField.MRowID}
        sign.DataGet()
        If Not sign.IsCustom Then Exit Sub
        Dim titles() As String = {sign.Title1, sign.Title2, sign.Title3, sign.Title4, sign.Title5}
        Dim signers() As String = {sign.Signer1, sign.Signer2, sign.Signer3, sign.Signer4, sign.Signer5}
        For i As Integer = 0 To 4
            Dim title = TryCast(Report.FindObject("txtSigner" & (i + 1) & "1"), FastReport.TextObject)
            If title IsNot Nothing Then title.Text = titles(i)
            Dim signer = TryCast(Report.FindObject("txtSigner" & (i + 1) & "3"), FastReport.TextObject)
            If signer IsNot Nothing Then signer.Text = signers(i)
        Next
    End Sub
End Class
