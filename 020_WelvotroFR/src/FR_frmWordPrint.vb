' Lists Word report templates in a grid, loads the selected one into a rich-edit control and fills
' its bracketed placeholders from one data row. All of this goes through the shared FR_clsWord
' object: ListLoad feeds the grid, and a hidden label bound to the list holds the current MRowID.
' Printing takes WordFile, loads that file, calls PrintData, then replaces each column of
' PrintRow. Add and edit open FR_frmWordReport on Word.Clone rather than on this form's object.
Option Compare Text

#Region " Imports "

#End Region ' Imports

#Region " Generals "

#End Region ' Generals

Imports DevExpress.XtraRichEdit
Imports Welvotro.AP

''' <summary>
''' In báo cáo theo mẫu Word.
''' </summary>
''' <history>
''' </history>
Public Class FR_frmWordPrint : Inherits Libs.JS_Form

#Region " Properties "

    ''' <summary>
    ''' Parameters
    ''' </summary>
    ''' <remarks> Tham số</remarks>
    ''' <history>
    ''' </history>
    Property ParaFR() As Libs.JS_ParaFR

    ''' <summary>
    ''' Holds the template list, its current row and the print data, and is used by every method
    ''' below.
    ''' </summary>
    Private Property Word() As New FR_clsWord

#End Region ' Properties

#Region " Consts and Variables "

#End Region ' Consts and Variables

#Region " Class Level Methods "

    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill

        ' Column layout is loaded by the grid ID "FWID".
        With New Libs.JS_GridLayout
            .GridID = "FWID"
            .GridView = dgvList
            .Layout()
        End With

        ' Single selection keeps exactly one focused row, which is the current row of ListBind.
        dgvList.OptionsCustomization.AllowSort = False
        dgvList.OptionsSelection.MultiSelect = False

    End Sub

    Private Sub ReportList()

        ' ParaFR must be set before ListLoad. Binding ListBind makes the focused grid row drive
        ' its position.
        Word.ParaFR = ParaFR
        Word.ListLoad()
        dgcList.DataSource = Word.ListBind

    End Sub

    Private Sub DataBind()

        ' The label text follows MRowID of the current row. Empty text means no template is
        ' selected, and the handlers check for that.
        lblMRowID.DataBindings.Add("Text", Word.ListBind, "MRowID", True)

    End Sub


    Private Sub Print()
        'Bat dau xu ly in
        Dim _File As String = ""

        _File = Word.WordFile
        ' With no template path, nothing is loaded and the previous document stays.
        If _File.Equals("") Then Exit Sub

        RichEditControl1.Document.LoadDocument(_File, DocumentFormat.Doc)
        RichEditControl1.Document.DefaultCharacterProperties.FontName = Font.Name
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Text = Word.ListRow("ReportTitle")

        JS_ActionBar1.PrintEnable = True
        JS_ActionBar1.SaveEnable = True

        ' PrintData fills PrintRow. If it stays Nothing, the template is shown with its
        ' placeholders unreplaced.
        Word.PrintData()

        If Word.PrintRow Is Nothing Then Exit Sub
        'Thực hiện replace
        Dim _Ix As Integer = 0
        For _Ix = 0 To Word.PrintRow.Table.Columns.Count - 1
            Dim _Name, _DataType As String
            Dim _Data As Object

            _Name = Word.PrintRow.Table.Columns(_Ix).ColumnName
            _Data = Word.PrintRow(_Ix)
            ' For a null cell this type name is that of DBNull, so the numeric formatting below
            ' does not apply to it.
            _DataType = Word.PrintRow(_Ix).GetType.ToString
            ReplaceAll(Word.PrintRow.Table.Columns(_Ix).ColumnName, Word.PrintRow(_Ix), _DataType)

        Next

    End Sub

    ''' <summary>
    ''' Wraps the column name in brackets and chooses a text by value. A column containing InWord
    ''' gives the amount in words. A date also fills three variants, e.g. field Ngay with day 5,
    ''' month 3 fills [NgayD]=05 and [NgayM]=03, and [NgayY] with the 4-digit year. Whole numbers
    ''' are grouped, and anything else is used as is.
    ''' </summary>
    Private Sub ReplaceAll(ByVal _Field As String, ByVal _Value As Object, ByVal _Type As String)
        Dim _Text As String = ""
        _Field = "[" & _Field & "]"
        ' Null values become "", so their placeholder is erased.
        _Value = Libs.JS_Funs.JS_IsNull(_Value, "")
        ' The test runs on the bracketed name, so any column whose name contains InWord is
        ' converted.
        If _Field.Contains("InWord") Then
            _Text = Libs.JS_Funs.JS_MoneyByWord(_Value, "VN", "VND")
            _Value = _Text
        ElseIf IsDate(_Value) Then 'get 2 letter in date
            _Text = String.Format("{0:dd/MM/yyyy}", CDate(_Value))
            Dim _Dx, _Mx, _Yx As String
            _Dx = Replace(_Field, "]", "D]")
            _Mx = Replace(_Field, "]", "M]")
            _Yx = Replace(_Field, "]", "Y]")

            Dim _D, _M, _Y As String
            ' Offsets rely on the dd/MM/yyyy format: day at 0–1, month at 3–4, year at 6–9.
            _D = _Text.Substring(0, 2)
            _M = _Text.Substring(3, 2)
            _Y = _Text.Substring(6, 4)
            RichEditControl1.Document.ReplaceAll(_Dx, _D, 0)
            RichEditControl1.Document.ReplaceAll(_Mx, _M, 0)
            RichEditControl1.Document.ReplaceAll(_Yx, _Y, 0)
        ElseIf IsNumeric(_Value) Then
            Select Case _Type
                ' Only these three types get no decimal places and digit grouping. Other numeric
                ' types keep their raw text.
                Case "System.Int32", "System.Byte", "System.Decimal"
                    _Text = FormatNumber(_Value, 0)
                Case Else
                    _Text = _Value
            End Select
        Else
            _Text = _Value
        End If

        ' Runs last, so for dates the variant placeholders are already filled before the full
        ' [Field] becomes dd/MM/yyyy.
        RichEditControl1.Document.ReplaceAll(_Field, _Text, 0)

    End Sub

#End Region ' Class Level Methods

#Region " Class Event Handlers "

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        iStatus = 1

        ' Order matters: the list must be loaded before DataBind binds to ListBind.
        GridView()
        ReportList()
        DataBind()

        ' Zero width hides the label, but it still carries the bound MRowID.
        lblMRowID.Width = 0
        ' Only users for whom JS_IsWelvotro is true may add, edit or delete templates.
        btnDel.Enabled = Libs.JS_Common.JS_IsWelvotro
        btnEdit.Enabled = Libs.JS_Common.JS_IsWelvotro
        btnAdd.Enabled = Libs.JS_Common.JS_IsWelvotro
        RichEditControl1.Dock = DockStyle.Fill

    End Sub

    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Previews the first template at once when the list is not empty.
        If lblMRowID.Text.Equals("") Then Exit Sub

        Print()

    End Sub


    Private Sub btnLoad_Click(sender As Object, e As System.EventArgs) Handles btnLoad.Click

        ReportList()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        With New FR_frmWordReport
            ' The list here is not reloaded after the dialog closes; btnLoad refreshes it.
            .Word = Word.Clone
            .Word.ListAdd()
            .Position = .Word.ListBind.Position
            .iStatus = 2
            .ShowDialog()
        End With

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

        With New FR_frmWordReport
            .Word = Word.Clone
            .Position = .Word.ListBind.Position
            .iStatus = 3
            .ShowDialog()
        End With

    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If lblMRowID.Text.Equals("") Then Exit Sub

        With Libs.JS_Common.JS_Msg
            .Msg1 = "Anh/Chị xác nhận có chắc chắn muốn xóa mẫu báo cáo này không?"
            .Msg2 = "Are you sure want to delete this report?"
        End With

        If Libs.JS_Funs.JS_MsgBox(Libs.JS_Common.JS_Msg.Msg, MsgBoxStyle.YesNo, Libs.JS_MsgImage.Questions, Libs.JS_MsgButton.Default) = Windows.Forms.DialogResult.No Then Exit Sub

        'Thực hiện xóa
        If Word.ListDel Then
            ' Refreshes the grid only when the delete reports success.
            ReportList()
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If lblMRowID.Text.Equals("") Then Exit Sub

        Print()

    End Sub

    Private Sub dgvList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        ' A negative handle means no data row is focused.
        If dgvList.FocusedRowHandle < 0 Then Exit Sub

        Print()

    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint

        ' Enabled only after Print has loaded a template.
        RichEditControl1.ShowPrintDialog()

    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave

        RichEditControl1.SaveDocumentAs()

    End Sub


    Private Sub btnField_Click(sender As Object, e As System.EventArgs) Handles btnField.Click
        ' Needs PrintRow from an earlier Print.
        If Word.PrintRow Is Nothing Then Exit Sub
        Dim _tbl As New DataTable
        _tbl.Columns.Add("FieldName")
        _tbl.Columns.Add("FieldValue")
        For _Ix As Integer = 0 To Word.PrintRow.Table.Columns.Count - 1
            Dim _R As DataRow = _tbl.NewRow
            _R("FieldName") = "[" & Word.PrintRow.Table.Columns(_Ix).ColumnName & "]"
            _R("FieldValue") = Word.PrintRow(_Ix)
            ' Uses the same InWord rule as ReplaceAll, so the list shows what the template will
            ' receive. Dates and numbers are listed unformatted.
            If _R("FieldName").Contains("InWord") Then
                _R("FieldValue") = Libs.JS_Funs.JS_MoneyByWord(Word.PrintRow(_Ix), "VN", "VND")
            End If
            _tbl.Rows.Add(_R)
        Next
        Dim _frm As New AP_frmShowData
        With _frm
            .GridID = ""
            .Msg = "Danh sách Trường dữ liệu dùng để In ra word."
            .Data = _tbl
            .ShowDialog(Me)
        End With

    End Sub
#End Region ' Class Event Handlers

#Region " Class Methods "

#End Region ' Class Methods

End Class
