' Imports chosen sheets of an Excel workbook in two stages driven by the same save button. The
' form opens on the source page, and Browse fills the file path and enables save. The first click
' validates the file and binds ExcelImp's sheet list to the grid. It then switches to the sheet
' page and relabels the button. The second click copies the checked sheet names into
' ExcelImp.Sheeted, calls Import, and closes the form with OK if the import succeeds.
Option Compare Text
Public Class JS_ImportExcel
    Inherits JS_Form
    ''' <summary>
    ''' Appended to JS_Http to build the path that btnExcel2 opens.
    ''' </summary>
    Public Property Excel As String
    Private Property ExcelImp As Jx_Excel = New Jx_Excel
    ''' <summary>
    ''' Reads and writes the checkbox directly, so its value always reflects the checkbox.
    ''' </summary>
    Public Property IsUpdate As Boolean
        Get
            Return chkIsUpdate.Checked
        End Get
        Set(value As Boolean)
            chkIsUpdate.Checked = value
        End Set
    End Property
    Public Property UpdateVisible As Boolean
        Get
            Return chkIsUpdate.Visible
        End Get
        Set(value As Boolean)
            chkIsUpdate.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Save starts disabled and only becomes usable once Browse has picked a file.
    ''' </summary>
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call GridView()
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

    Private Sub GridView()
        Dim Grdlayout As New JS_GridLayout
        With Grdlayout
            .GridID = "ImpExcel"
            .GridView = dgvSheet
            Call .GridLayout()
        End With
        ' Checkbox row selection lets several sheets be ticked, and ClickSave reads them as
        ' selected rows.
        dgvSheet.OptionsSelection.MultiSelect = True
        dgvSheet.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ErrorPro.Clear()
        JS_ActionBar1.SaveEnable = True
        '------------Kiểm tra lỗi---------------------
        If JS_ErrorValidate(txtFile, "") Then Exit Sub
        If Not JS_FileExists(txtFile.Text) Then Exit Sub
        With ExcelImp
            .ExcelFile = txtFile.Text
        End With
        ' The source page's visibility serves as the stage flag: visible means this is the first
        ' click, which reads the sheet list.
        If pageSource.PageVisible Then
            dgcSheet.DataSource = ExcelImp.ListSheetGet
            pageSource.PageVisible = False
            pageSheet.PageVisible = True
            tabXtra.SelectedTabPage = pageSheet
            With JS_ActionBar1
                .SaveText = "Lưu"
                .SaveImage = My.Resources.Save
                .SaveEnable = True
            End With
        Else
            ' With no sheet ticked nothing happens, and the form stays on the sheet page.
            If dgvSheet.SelectedRowsCount <= 0 Then Exit Sub
            ExcelImp.Sheeted = New List(Of String)
            Dim SheetName As String
            For IDX As Integer = 0 To dgvSheet.GetSelectedRows.Count - 1
                SheetName = dgvSheet.GetRowCellValue(dgvSheet.GetSelectedRows(IDX), "SheetName")
                ' Quotes and dollar signs are removed anywhere in the name, so 'Stock$' becomes
                ' Stock.
                SheetName = Replace(SheetName, "'", "")
                SheetName = Replace(SheetName, "$", "")
                ExcelImp.Sheeted.Add(SheetName)
            Next
            ' The form closes only when Import returns True; otherwise it stays open on the sheet
            ' page.
            If ExcelImp.Import() Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        Dim dlg As New OpenFileDialog
        With dlg
            .Title = "Chọn 1 file Excel 2000-2013 cần Import"
            .Filter = "Excel File: *.xls, *.xlsx, *.xlsm, *.xltx|*.xls; *.xlsx; *.xlsm; *.xltx"
        End With
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFile.Text = dlg.FileName
            JS_ActionBar1.EditEnable = False
            JS_ActionBar1.SaveEnable = True
        End If
        dlg.Dispose()
    End Sub


    Private Sub btnExcel2_Click(sender As System.Object, e As System.EventArgs) Handles btnExcel2.Click
        Dim Path = JS_Http + "/" + Excel
        ' Process.Start hands the built path to the shell's default handler.
        System.Diagnostics.Process.Start(Path)
    End Sub

End Class
