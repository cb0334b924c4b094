' A two-step Excel import dialog: the user browses to a workbook, then reads its sheet list, then
' ticks the sheets to import. One action button drives both steps, and which tab page is visible
' decides the step. The shared ExcelImp object carries the chosen file from the first step into
' the import in the second.
Option Compare Text

Public Class AP_ImportExcel

    Public Property Excel As String
    ''' <summary>
    ''' The form opens on the source page with the sheet page hidden, and reading stays disabled
    ''' until a file is picked.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Grid()
        txtFile.Properties.ReadOnly = True
        pageSource.PageVisible = True
        pageSheet.PageVisible = False
        tabXtra.SelectedTabPage = pageSource

        With JS_ActionBar1
            .SaveText = "Đọc Excel"
            .SaveImage = My.Resources.Excel
            .SaveVisible = True
            .SaveEnable = False
        End With

    End Sub
    Private Sub Grid()
        With New JS_GridLayout
            .GridID = "ImpExcel"
            .GridView = dgvSheet
            .Layout()
        End With

        ' Checkbox row selection lets several sheets be ticked, and the import step reads exactly
        ' those selected rows.
        dgvSheet.OptionsSelection.MultiSelect = True
        dgvSheet.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    ''' <summary>Hàm tắt toàn bộ Excel</summary>
    Private Function ExcelKill() As Boolean
        ' Any process whose lowercased name contains "excel" is ended; any exception shows a
        ' message and makes the result False.
        ExcelKill = True
        Try
            Dim myOS As Process() = Process.GetProcesses
            For Each myProcess As Process In myOS
                If myProcess.ProcessName.ToLower.Contains("excel") Then myProcess.Kill()
            Next
        Catch ex As Exception
            ExcelKill = False
            JS_Funs.JS_MsgBox("Gặp lỗi với Excel (tắt Excel, trước khi nhận file): " & ex.Message, vbCritical, JS_MsgImage.Warning, JS_MsgButton.CancelOnly)
        End Try
    End Function
    
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        JS_Common.JS_ErrorPro.Clear()
        JS_ActionBar1.SaveEnable = True
        If JS_Funs.JS_ErrorValidate(txtFile, "") Then Exit Sub 'ĐIỀU KIỆN BỎ TRỐNG VÀ BẮT LỖI
        If Welvotro.SVR.Libs.JS_FileExists(txtFile.Text) = False Then Exit Sub
        If chkExcelExcel.Checked Then ExcelKill()
        ' A visible source page means step one (list the sheets); otherwise the ticked sheets are
        ' imported.
        If pageSource.PageVisible Then
            ExcelImp.ExcelFile = txtFile.Text
            Dim TableDT As DataTable = ExcelImp.ListSheetGet
            ' When no sheet list comes back, the form stays on the source page.
            If TableDT Is Nothing Then Exit Sub
            dgvControl.DataSource = TableDT
            pageSource.PageVisible = False
            pageSheet.PageVisible = True
            tabXtra.SelectedTabPage = pageSheet
            With JS_ActionBar1
                .SaveText = "Lưu"
                .SaveImage = My.Resources.Save
                .SaveEnable = True
            End With
        Else
            If dgvSheet.SelectedRowsCount <= 0 Then Exit Sub
            ExcelImp.Sheeted = New List(Of String)
            Dim SheetName As String
            For i As Int32 = 0 To dgvSheet.GetSelectedRows.Count - 1
                SheetName = CType(dgvSheet.GetRowCellValue(dgvSheet.GetSelectedRows(i), "TABLE_NAME"), String)
                ' A name such as 'Data$' becomes Data, because quotes and dollar signs are
                ' stripped before the name reaches the importer.
                SheetName = Replace(SheetName, "'", "")
                ExcelImp.Sheeted.Add(Replace(SheetName, "$", ""))
            Next
            ' The dialog closes with OK only when the import reports success.
            If ExcelImp.Import Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .Title = "Chọn 1 file Excel 2000-2013 cần Import"
            .Filter = "Excel File: *.xls, *.xlsx, *.xlsm, *.xltx|*.xls; *.xlsx; *.xlsm; *.xltx"
        End With

        With OpenFileDialog1
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtFile.Text = .FileName
                JS_ActionBar1.EditEnable = False
                ' Choosing a file enables the button that reads the workbook.
                JS_ActionBar1.SaveEnable = True
            End If
            .Dispose()
        End With
    End Sub

    Private Sub btnExcel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel2.Click
        ' The template file name comes from the Excel property, and customers whose ID starts with
        ' a certain prefix get a different base address.
        Dim path As String = "http://templates.example/MRP/Excel/" & Excel
        If JS_Common.JS_CustomerID.StartsWith("BBTD") Then
            path = "http://customer-files.example/Templates/" & Excel
        End If
        Process.Start(path)
    End Sub

    ''' <summary>
    ''' Kept for the form's lifetime, so the file set in step one is still there for Import in step
    ''' two.
    ''' </summary>
    Private Property ExcelImp As New JS_Excel

End Class
