' Previews FastReport output for one report, letting the user pick among the templates stored for
' ParaFR.ReportID and print, export, email, sign or relabel it. Me_Load builds the toolbar,
' restores the grid layout, loads the template list into PrintFR.InfoFR.ReportBind and binds
' lblMRowID to that list's MRowID column. The first Me_Shown then moves the binding to the
' requested or first template and calls Print. From that point lblMRowID.Text is the shared
' current-template key that Print, ItemClick and the edit/delete/email handlers read. IsPrinting
' blocks a nested Print, and IsActivated limits the first-show work to one run and turns on
' re-selection in flpList_Shown. Option Compare Text makes = and Select Case string matches
' case-insensitive, but the .Equals calls used throughout stay ordinal and case-sensitive.
Option Compare Text
Imports DevExpress.Utils.Win
Imports DevExpress.XtraBars
Imports FastReport
Imports SV

Public Class FR_frmMaster
    ''' <summary>
    ''' Me_Load and IniToolBar read MenuID, ReportID and CanPrt from this object with no Nothing
    ''' check, so the caller must assign it before the form loads. Print writes ReportRowID back
    ''' into it.
    ''' </summary>
    Public Property ParaFR As Libs.JS_ParaFR 'Khai bao tham so tu DataBase
    '--- Biến nội bộ
    Private Property PrintFR As New FR_clsPrint
    ''' <summary>
    ''' Cleared in the Finally of Print, so a failed print does not leave the form unable to print
    ''' again.
    ''' </summary>
    Private Property IsPrinting As Boolean  'Kiểm tra đang trong trạng thái in -> Ko cho in tiếp
    ''' <summary>
    ''' Also read by flpList_Shown, so the list does not re-select a template until the first print
    ''' is done.
    ''' </summary>
    Private Property IsActivated As Boolean = False 'Kiểm tra đã Activeted form hay chưa --> Nếu chưa Activeted thì load dữ liệu và in, ngược lại thì bỏ qua
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below wire their clicks. The Name values that
    ''' IniToolBar gives some of them are what ItemClick matches to write logs.
    ''' </summary>
    Private WithEvents btnBI1 As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnBI2 As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnExcel As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents mnuSave As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnExpanded As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents mnuEmail As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents mnuZalo As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnClose As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnLang As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnLangID As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnLangVN As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnLangEG As New FastReport.DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnSign As New FastReport.DevComponents.DotNetBar.ButtonItem 'Ký chứng từ
    Private WithEvents btnSigned As New FastReport.DevComponents.DotNetBar.ButtonItem 'Lấy thông tin ký chứng từ
    '-----------------
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '--- Print Report
        If IsActivated Then Exit Sub
        ' The list panel stays open while the first template is chosen and printed. It is hidden
        ' at the end of this handler.
        flpList.ShowPopup()
        prcFastReport.Zoom = 1.1
        ' Moving ReportBind.Position pushes that row's MRowID into lblMRowID through the binding
        ' from DataBind. If ReportRowID is "", the lookup is skipped and the current position
        ' stays.
        If Not ParaFR.ReportRowID.Equals("") Then PrintFR.InfoFR.ReportBind.Position = PrintFR.InfoFR.ReportBind.Find("MRowID", ParaFR.ReportRowID)
        ' Fallback when the requested template was not found: with at least one row, the first
        ' template becomes current. With an empty list the label stays "" and nothing is printed.
        If lblMRowID.Text.Equals("") Then
            If PrintFR.InfoFR.ReportList.Rows.Count > 0 Then PrintFR.InfoFR.ReportBind.MoveFirst()
        End If
        If lblMRowID.Text.Equals("") Then  'Chưa xác định được biểu mẫu muốn in
        Else
            ' Print copies lblMRowID.Text into ParaFR.ReportRowID, so the log text below names the
            ' template that was just rendered.
            Print()
            '--- Ghi ActionLogs
            Dim parLog As New Libs.JS_ParaFR With {.MenuID = ParaFR.MenuID, .MRowID = ParaFR.MRowID, .EntryID = ParaFR.EntryID}
            parLog.CustomText = "Printed"
            parLog.OptionText = String.Format("Preview: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Call AP.Func.YY_ActionLogs(parLog)
        End If
        '--- Check Permisstion
        btnDel.Enabled = Libs.JS_Common.JS_IsWelvotro
        btnEdit.Enabled = Libs.JS_Common.JS_IsWelvotro
        btnAdd.Enabled = Libs.JS_Common.JS_IsWelvotro
        '--- Đã Activate Form
        IsActivated = True
        ' Setting IsActivated above means any later Shown event returns at once, and from now on
        ' flpList_Shown re-syncs the list position.
        Me.Focus()
        flpList.HidePopup()
        ' Undoes the False set in Me_Load, so clicking outside the list panel closes it again once
        ' startup is over.
        flpList.Options.CloseOnOuterClick = True

    End Sub

    ''' <summary>
    ''' The call order matters. MenuAllow.ParaFR must be set before IniToolBar, which reads
    ''' IsSignature. ReportList must fill ReportBind before DataBind binds lblMRowID to it.
    ''' ChangLangID runs last because it copies images and texts that IniToolBar sets on btnLangVN
    ''' and btnLangEG.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        '--- Khởi tạo
        IsActivated = False
        ' Stops an outside click from closing the list panel while the form is still loading.
        flpList.Options.CloseOnOuterClick = False
        flpList.ShowPopup()
        MenuAllow.ParaFR = ParaFR
        IniToolBar()
        IniGrid()
        ReportList()
        DataBind()
        ChangLangID(Libs.JS_Common.JS_LangID)
    End Sub

    ''' <summary>
    ''' Restores the saved column layout under GridID "FRID". Single selection keeps exactly one
    ''' focused template, which the binding turns into lblMRowID.
    ''' </summary>
    Private Sub IniGrid()
        '--- Khởi tạo Grid, lưu lại Layout,..
        dgcList.Dock = DockStyle.Fill
        Dim layoutList As New Libs.JS_GridLayout With {.GridID = "FRID", .GridView = dgvList}
        Call layoutList.Layout()
        dgvList.OptionsCustomization.AllowSort = False
        dgvList.OptionsSelection.MultiSelect = False
    End Sub

    ''' <summary>
    ''' Reloads the templates for ParaFR.ReportID and points the grid at ReportBind. It is called at
    ''' load, from btnLoad and after a successful delete. The lblMRowID binding follows ReportBind,
    ''' so it keeps working after a reload.
    ''' </summary>
    Private Sub ReportList()
        PrintFR.InfoFR.FRField.ReportID = ParaFR.ReportID
        PrintFR.InfoFR.DataLoad()
        dgcList.DataSource = PrintFR.InfoFR.ReportBind
    End Sub

    ''' <summary>
    ''' WinForms throws when a second Binding is added for the same control property, so the Count
    ''' check lets this be called more than once. The label, not the grid row, is what the rest of
    ''' the form reads as the current MRowID.
    ''' </summary>
    Private Sub DataBind()
        '--- Nhúng dữ liệu Report Title, SubTitle,..
        If lblMRowID.DataBindings.Count > 0 Then Exit Sub
        lblMRowID.DataBindings.Add(New Binding("Text", PrintFR.InfoFR.ReportBind, "MRowID", True))
    End Sub

    ''' <summary>
    ''' Returns at once while a print is already running. The language comes from btnLangID.Tag,
    ''' with JS_LangID passed as the fallback.
    ''' </summary>
    Private Sub Print()
        '--- Chạy lệnh In FastReport, thông qua Class clsPrint
        If IsPrinting Then Exit Sub
        Try
            IsPrinting = True
            With PrintFR
                .Preview = prcFastReport

                .InfoFR.FRField.MRowID = lblMRowID.Text
                .ParaFR = ParaFR
                .LangID = Libs.JS_Funs.JS_IsNull(btnLangID.Tag, Libs.JS_Common.JS_LangID)
                ' If this call throws, the lines after it are skipped. ParaFR.ReportRowID and the
                ' titles then keep the values from the last successful print, and the error is
                ' only shown in a message box.
                .Print(True)
            End With
            ParaFR.ReportRowID = lblMRowID.Text
            ' Email, signing and the log text all read ReportRowID, so the template that was
            ' printed is copied into both parameter objects.
            MenuAllow.ParaFR.ReportRowID = lblMRowID.Text
            Me.Text = PrintFR.InfoFR.FRField.ReportTitle
            lblTitle.Text = PrintFR.InfoFR.FRField.ReportName
        Catch ex As Exception
            Libs.JS_Funs.JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.Button2)
        Finally
            IsPrinting = False
        End Try
        ' Runs after both success and failure, but not after the early exit when a print is
        ' already running.
        flpList.Options.CloseOnOuterClick = True
    End Sub
    ''' <summary>
    ''' Does nothing when PrintFR.PivotStr is "". Otherwise it passes PivotStr, the report title, a
    ''' generated .xlsx file name and a from/to date subtitle to SqlSvr.ExcelPivotAdd.
    ''' </summary>
    Private Sub PivotAdd()
        'Kiểm tra có nội dung pivot không
        If PrintFR.PivotStr.Equals("") Then Exit Sub
        Dim strSQL As String = PrintFR.PivotStr
        Dim strTitle As String = PrintFR.InfoFR.FRField.ReportTitle
        Dim strFile As String = PrintFR.GetFileName("xlsx")
        ' ToShortDateString formats both dates in the current culture.
        Dim strSubTitle As String = "Từ ngày: " & ParaFR.Date1.ToShortDateString & " Đến ngày: " & ParaFR.Date2.ToShortDateString
        ' CType throws InvalidCastException if JS_Svr is not an SV.SqlSvr.
        Call CType(Libs.JS_Common.JS_Svr, SV.SqlSvr).ExcelPivotAdd(strSQL, strTitle, strSubTitle, strFile, True, ParaFR.MenuID)
    End Sub
    ''' <summary>
    ''' Same PivotStr data as PivotAdd, but the data is loaded into a workbook the user chooses.
    ''' Cancelling the dialog leaves strFile as "" and returns without calling the server.
    ''' </summary>
    Private Sub PivotOpen()
        'Kiểm tra có nội dung pivot không
        If PrintFR.PivotStr.Equals("") Then Exit Sub
        Dim strFile As String = ""
        Dim strSQL As String = PrintFR.PivotStr
        Dim strSubTitle As String = "Từ ngày: " & ParaFR.Date1.ToShortDateString & " Đến ngày: " & ParaFR.Date2.ToShortDateString
        Dim filDialog As New OpenFileDialog
        With filDialog
            .Title = "Chọn file Excel Pivot table mẫu"
            .Filter = "Excel File: *.xlsx|*.xlsx"
        End With
        filDialog.Multiselect = False
        If filDialog.ShowDialog = Windows.Forms.DialogResult.OK Then strFile = filDialog.FileName
        If strFile.Equals("") Then Exit Sub
        Call CType(Libs.JS_Common.JS_Svr, SV.SqlSvr).ExcelPivotOpen(strFile, strSQL, strSubTitle)
    End Sub
    ''' <summary>
    ''' Built-in preview commands are looked up by name and hidden. Then the custom items are set up
    ''' and added to the toolbar, and permissions are applied.
    ''' </summary>
    Private Sub IniToolBar()
        '--- Hiệu chỉnh các lệnh chuẩn trên toolbar
        With prcFastReport
            '--- Tăng kích thước preview lên
            .Dock = DockStyle.Fill
            .UIStyle = CType(6, FastReport.Utils.UIStyle)
            '--- Thông tin lệnh Save
            If .ToolBar.Items("btnSave") IsNot Nothing Then
                .ToolBar.Items("btnSave").Text = "Lưu"
            End If
            If .ToolBar.Items("btnOpen") IsNot Nothing Then .ToolBar.Items("btnOpen").Visible = False
            If .ToolBar.Items("btnEdit") IsNot Nothing Then .ToolBar.Items("btnEdit").Visible = False
            If .ToolBar.Items("btnWatermark") IsNot Nothing Then .ToolBar.Items("btnWatermark").Visible = False
            If .ToolBar.Items("btnClose") IsNot Nothing Then .ToolBar.Items("btnClose").Visible = False
            If .ToolBar.Items("btnEmail") IsNot Nothing Then .ToolBar.Items("btnEmail").Visible = False
            If .ToolBar.Items("btnEmailMapi") IsNot Nothing Then .ToolBar.Items("btnEmailMapi").Visible = False
            ' These entries of the btnSave submenu are hidden by position, so which ones disappear
            ' depends on the order in which the preview fills that menu. Each Count check keeps
            ' the index in range.
            If .ToolBar.Items("btnSave").SubItems.Count > 0 Then .ToolBar.Items("btnSave").SubItems(0).Visible = False
            If .ToolBar.Items("btnSave").SubItems.Count > 6 Then .ToolBar.Items("btnSave").SubItems(6).Visible = False
            If .ToolBar.Items("btnSave").SubItems.Count > 8 Then .ToolBar.Items("btnSave").SubItems(8).Visible = False
            If .ToolBar.Items("btnSave").SubItems.Count > 9 Then .ToolBar.Items("btnSave").SubItems(9).Visible = False
            If .ToolBar.Items("btnSave").SubItems.Count > 10 Then .ToolBar.Items("btnSave").SubItems(10).Visible = False
        End With
        '--- Khai báo thêm các lệnh mới
        With btnBI1
            ' ItemClick matches this Name to log a pivot export, as it does for btnExcelPivot2 and
            ' btnExcelSheet below.
            .Name = "btnExcelPivot1"
            .Image = My.Resources.BIS
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = "Tạo Pivot Table (Excel)"
            .Tooltip = "Đẩy dữ liệu ra file Excel dạng Pivot table"
            .BeginGroup = True
        End With
        With btnBI2
            .Name = "btnExcelPivot2"
            .Image = My.Resources.BIS
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = "Mở Pivot Table (Excel)"
            .Tooltip = "Mở và đổ dữ liệu vào file Pivot table mẫu."
            .BeginGroup = False
        End With
        With btnExcel
            .Name = "btnExcelSheet"
            .Image = My.Resources.Excel
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = "Data Sheet (Excel)"
            .BeginGroup = False
        End With
        With btnExpanded
            .Image = My.Resources.Right_16x16
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.Default
            ' The text is chosen once here from JS_LangID: "EG" gives English and any other code
            ' gives Vietnamese. ChangLangID does not update it.
            .Text = IIf(Libs.JS_Common.JS_LangID.Equals("EG"), "Show report list", "Hiện danh sách mẫu báo cáo")
            .Tooltip = .Text
            .Enabled = True
        End With
        With mnuEmail
            ' This Name is used both by ItemClick and by the Items("mnuEmail") lookup that applies
            ' CanPrt further down, and the same holds for mnuZalo.
            .Name = "mnuEmail"
            .Image = My.Resources._48
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = IIf(Libs.JS_Common.JS_LangID.Equals("EG"), "Send email", "Gửi Email")
            .BeginGroup = False
        End With
        With mnuZalo
            .Name = "mnuZalo"
            .Image = My.Resources.Zalo.ToBitmap
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = IIf(Libs.JS_Common.JS_LangID.Equals("EG"), "Send to Zalo", "Gửi Zalo")
            .BeginGroup = False
        End With
        With mnuSave
            .Name = "mnuSave"
            .Image = My.Resources.Save
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.Default
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Near
            .Text = IIf(Libs.JS_Common.JS_LangID.Equals("EG"), "Save this report as default", "Lưu làm báo cáo mở mặc định.")
            .Tooltip = .Text
            .BeginGroup = True
        End With
        With btnLang
            .Image = My.Resources._Global
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.Default
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Near
            .Text = "Hiệu chỉnh ngôn ngữ"
            .Tooltip = .Text
            .BeginGroup = False
            .Visible = True
            ' Only admin users can open the language editor.
            .Enabled = Libs.JS_Common.JS_IsAdmin
        End With
        With btnLangID
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Near
            ' The two language choices are submenu entries of btnLangID, and AutoExpandOnClick
            ' opens them with a single click.
            .SubItems.AddRange(New FastReport.DevComponents.DotNetBar.BaseItem() {btnLangVN, btnLangEG})
            .AutoExpandOnClick = True
            ' Tag holds the language code that Print sends to PrintFR. ChangLangID overwrites it
            ' when the user switches language.
            .Tag = Libs.JS_Common.JS_LangID
        End With
        With btnLangVN
            ' The flag images are fetched by resource name. ResourceManager.GetObject returns
            ' Nothing when the name is missing.
            .Image = My.Resources.ResourceManager.GetObject("VN")
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = "Tiếng Việt"
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Near
            .Tag = "VN"
        End With
        With btnLangEG
            .Image = My.Resources.ResourceManager.GetObject("UK")
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = "English"
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Near
            .Tag = "EG"
        End With
        With btnSign
            .Image = My.Resources.team_16x16
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.Default
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Near
            .Text = "Người ký chứng từ"
            .Tooltip = "Khai báo danh sách Người ký chứng từ"
            .BeginGroup = False
            .Enabled = True
        End With
        With btnSigned
            .Image = My.Resources.editcontact_16x16
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.Default
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Near
            .Text = "Ký chứng từ"
            .Tooltip = "Ký chứng từ (In hình chữ ký lên mẫu in chứng từ)"
            .BeginGroup = False
            ' Reads the IsSignature flag that Me_Load copied into MenuAllow before calling this
            ' method.
            .Visible = MenuAllow.ParaFR.IsSignature
        End With
        With btnClose
            .Image = My.Resources._63
            .ImageFixedSize = New Size(14, 14)
            .ButtonStyle = FastReport.DevComponents.DotNetBar.eButtonStyle.ImageAndText
            .Text = "Đóng"
            .Text = IIf(Libs.JS_Common.JS_LangID.Equals("EG"), "Close", "Đóng")
            .BeginGroup = True
            .ItemAlignment = FastReport.DevComponents.DotNetBar.eItemAlignment.Far
        End With
        With prcFastReport.ToolBar
            ' Items.Add with an index inserts at that position. btnExpanded goes first, so the
            ' built-in items shift right before mnuEmail and mnuZalo are placed at 4 and 5. The
            ' later items are appended, with btnClose last and aligned to the far side.
            .Items.Add(btnExpanded, 0)
            .Items.Add(mnuEmail, 4)
            .Items.Add(mnuZalo, 5)
            .Items.Add(mnuSave) 'Lưu thiết kế
            .Items.Add(btnLang)
            .Items.Add(btnLangID)
            .Items.Add(btnSign)
            .Items.Add(btnSigned)
            .Items.Add(btnClose)
            ' The pivot and data-sheet commands are appended to the btnSave export submenu, after
            ' the entries hidden above.
            .Items("btnSave").SubItems.Add(btnBI1) 'Xuất PivotExcel
            .Items("btnSave").SubItems.Add(btnBI2) 'Hiện Pivot
            .Items("btnSave").SubItems.Add(btnExcel) 'Xuất ra data sheet, gridview
            ' CanPrt gates printing, export, email and Zalo together. These lookups go by Name, so
            ' they rely on the names set above.
            .Items("btnPrint").Enabled = ParaFR.CanPrt
            .Items("btnSave").Enabled = ParaFR.CanPrt
            .Items("mnuEmail").Enabled = ParaFR.CanPrt
            .Items("mnuZalo").Enabled = ParaFR.CanPrt
            .Items("btnPrint").Shortcuts.Add(FastReport.DevComponents.DotNetBar.eShortcut.CtrlP)
        End With
        ' Added once per load. ItemClick only writes the log, while the Handles methods below do
        ' the actual work.
        AddHandler prcFastReport.ToolBar.ItemClick, AddressOf ItemClick

    End Sub

    ''' <summary>
    ''' Writes an action log for print, send and export commands and does nothing else. Nothing is
    ''' logged when no template is current. sender.Name is late-bound, and Option Compare Text makes
    ''' the Case matches case-insensitive.
    ''' </summary>
    Private Sub ItemClick(sender As Object, e As EventArgs)
        If lblMRowID.Text.Equals("") Then Exit Sub  'Chưa xác định được biểu mẫu muốn in
        Dim strLog As String = ""
        Select Case sender.Name
            Case "btnPrint"
                strLog = String.Format("In ra máy in: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "mnuEmail"
                strLog = String.Format("Gửi email: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "mnuZalo"
                strLog = String.Format("Gửi Zalo: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "PDFExport"
                strLog = String.Format("Export to Pdf: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "RTFExport"
                strLog = String.Format("Export to Word Rtf: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "Excel2007Export"
                strLog = String.Format("Export to Excel 2007: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "Excel2003Document"
                strLog = String.Format("Export to Excel 2003: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "Word2007Export"
                strLog = String.Format("Export to Word 2007: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "PowerPoint2007Export"
                strLog = String.Format("Export to PowerPoint 2007: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "ODSExport"
                strLog = String.Format("Export to OpenOffice Calc: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "ODTExport"
                strLog = String.Format("Export to OpenOffice Writer: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "XMLExport"
                strLog = String.Format("Export to XML: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "XAMLExport"
                strLog = String.Format("Export to XAML: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "HTMLExport"
                strLog = String.Format("Export to Web Html: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "MHTExport"
                strLog = String.Format("Export to Web Mht: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "ImageExport"
                strLog = String.Format("Export to Image: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "TextExport"
                strLog = String.Format("Export to Dot Printer: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "ZplExport"
                strLog = String.Format("Export to Zpl: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "PPMLExport"
                strLog = String.Format("Export to PPML: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "PSExport"
                strLog = String.Format("Export to PS: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "btnExcelPivot", "btnExcelPivot1", "btnExcelPivot2"
                strLog = String.Format("Export to ExcelPivot: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
            Case "btnExcelSheet"
                strLog = String.Format("Export to Excel Data Sheet: {0} - {1}", ParaFR.ReportID, ParaFR.ReportRowID)
        End Select
        ' Items not listed above (save as default, language, signing, close) leave strLog as ""
        ' and are not logged.
        If strLog.Equals("") Then Exit Sub 'Ko thỏa điều kiện
        '--- Ghi ActionLogs
        If ParaFR.MenuID.Equals("") Then ParaFR.MenuID = ParaFR.ReportID
        Dim parLog As New Libs.JS_ParaFR With {.MenuID = ParaFR.MenuID, .MRowID = ParaFR.MRowID, .EntryID = ParaFR.EntryID}
        parLog.CustomText = "Printed"
        parLog.OptionText = strLog
        Call AP.Func.YY_ActionLogs(parLog)

    End Sub
    ''' <summary>
    ''' Any code other than "EG" sets the button to Vietnamese with Tag "VN". PrintFR.LangID gets
    ''' the raw argument, but the next Print replaces it with the Tag value.
    ''' </summary>
    Private Sub ChangLangID(ByVal langID As String)
        '--- Thay đổi ngôn ngữ, 
        If langID.Equals("EG") Then
            btnLangID.Tag = "EG"
            btnLangID.Image = btnLangEG.Image
            btnLangID.Text = btnLangEG.Text
        Else
            btnLangID.Tag = "VN"
            btnLangID.Image = btnLangVN.Image
            btnLangID.Text = btnLangVN.Text
        End If
        '--- Gán giá trị biến LangID
        PrintFR.LangID = langID
    End Sub

    Private Sub btnBI1_Click(sender As Object, e As EventArgs) Handles btnBI1.Click
        Call PivotAdd()
    End Sub
    Private Sub btnBI2_Click(sender As Object, e As EventArgs) Handles btnBI2.Click
        Call PivotOpen()
    End Sub

    ''' <summary>
    ''' Exports the rows behind PrintFR.PivotStr as a plain sheet, keyed by ParaFR.MenuID as its
    ''' GridID.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim excel As New Libs.JS_ExcelTabular
        With excel
            .SQL = PrintFR.PivotStr
            .GridID = ParaFR.MenuID
            .Export()
        End With
    End Sub
    ''' <summary>
    ''' Opens the default-report dialog for this ReportID, then reprints whatever the dialog result
    ''' was.
    ''' </summary>
    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        Dim fr As New FR_frmFastReportUser
        With fr
            .MenuAllow = MenuAllow
            .ReportID = ParaFR.ReportID
            .ShowDialog(Me)
        End With
        Call Print()
    End Sub
    Private Sub mnuEmail_Click(sender As Object, e As EventArgs) Handles mnuEmail.Click
        '--- Print pdf
        ParaFR.ReportRowID = lblMRowID.Text : PrintFR.ParaFR = ParaFR
        Dim file As String = PrintFR.ExpPdf("") 'Xuất file PDF
        ' An empty path means ExpPdf produced no file, so the email form is not opened.
        If file.Equals("") Then Exit Sub 'Ko xuất được file PDF
        '--- Send email
        Dim fEmail As New AP.AP_frmEmail
        With fEmail
            .File = file
            ' The report title serves as both the subject and the body of the email.
            .SMTP.Recipient.Subject = PrintFR.InfoFR.FRField.ReportTitle
            .SMTP.Recipient.Msg = PrintFR.InfoFR.FRField.ReportTitle
            .ShowDialog(Me)
        End With
    End Sub
    ''' <summary>
    ''' Export and sending are left entirely to PrintFR.ExpZalo. The only logging is done through
    ''' ItemClick.
    ''' </summary>
    Private Sub mnuZalo_Click(sender As Object, e As EventArgs) Handles mnuZalo.Click
        PrintFR.ExpZalo()
    End Sub
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        ReportList()
    End Sub

    ''' <summary>
    ''' Opens the template editor in status 2 with a new MRowID from JS_NewID. Outside-click closing
    ''' stays off while the modal editor is open and is restored afterwards.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        flpList.Options.CloseOnOuterClick = False
        Dim fr As New FR_frmFastReport
        With fr
            .ReportID = ParaFR.ReportID
            .MRowID = Libs.JS_Funs.JS_NewID
            .iStatus = 2
            .ShowDialog()
        End With
        flpList.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Same editor in status 3 on the current template, identified by lblMRowID.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        flpList.Options.CloseOnOuterClick = False
        Dim fr As New FR_frmFastReport
        With fr
            .ReportID = ParaFR.ReportID
            .MRowID = lblMRowID.Text
            .iStatus = 3
            .ShowDialog()
        End With
        flpList.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Nothing happens when no template is current. JS_Msg carries Vietnamese and English texts,
    ''' answering No restores the panel option and stops, and the list is reloaded only when DataDel
    ''' reports success.
    ''' </summary>
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If lblMRowID.Text.Equals("") Then Exit Sub 'Không tồn tại FR đã chọn
        flpList.Options.CloseOnOuterClick = False
        With Libs.JS_Common.JS_Msg
            .Msg1 = "Anh/Chị xác nhận có chắc chắn muốn xóa mẫu báo cáo này không?"
            .Msg2 = "Are you sure want to delete this report?"
        End With
        If Libs.JS_Funs.JS_MsgBox(Libs.JS_Common.JS_Msg.Msg, MsgBoxStyle.YesNo, Libs.JS_MsgImage.Information, Libs.JS_MsgButton.Button1) = DialogResult.No Then
            flpList.Options.CloseOnOuterClick = True
            Exit Sub
        End If
        PrintFR.InfoFR.FRField.MRowID = lblMRowID.Text
        If PrintFR.InfoFR.FRField.DataDel Then ReportList()
        flpList.Options.CloseOnOuterClick = True

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reprints only when a template is current.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If lblMRowID.Text.Equals("") Then Exit Sub
        Call Print()
    End Sub

    Private Sub btnExpanded_Click(sender As Object, e As EventArgs) Handles btnExpanded.Click
        flpList.ShowPopup()
    End Sub

    Private Sub btnCollapsed_Click(sender As Object, e As EventArgs) Handles btnCollapsed.Click
        flpList.HidePopup()
    End Sub

    ''' <summary>
    ''' The language editor works on the same InfoFR as the preview. After OK it reprints unless
    ''' PrintFR.LangID, set by the last Print or ChangLangID, is "VN".
    ''' </summary>
    Private Sub btnLang_Click(sender As Object, e As EventArgs) Handles btnLang.Click
        Dim fr As New FR_frmFastReportLang
        With fr
            .LangFR.InfoFR = PrintFR.InfoFR
            If .ShowDialog = DialogResult.OK Then
                '--- Ngôn ngữ bằng ngôn ngữ thiết kế thì không in lại
                If PrintFR.LangID.Equals("VN") Then Exit Sub
                Call Print()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Changes btnLangID.Tag, which Print reads, then reprints in English.
    ''' </summary>
    Private Sub btnLangEG_Click(sender As Object, e As EventArgs) Handles btnLangEG.Click
        ChangLangID("EG")
        Call Print()
    End Sub

    ''' <summary>
    ''' Same as above, but reprints in Vietnamese.
    ''' </summary>
    Private Sub btnLangVN_Click(sender As Object, e As EventArgs) Handles btnLangVN.Click
        ChangLangID("VN")
        Call Print()
    End Sub

    ''' <summary>
    ''' Admin only. It also needs a ReportRowID in MenuAllow.ParaFR, which Print sets after a
    ''' successful render. The dialog gets the report currently rendered in the preview, and a
    ''' reprint follows only on OK.
    ''' </summary>
    Private Sub btnSign_Click(sender As Object, e As EventArgs) Handles btnSign.Click
        If Not Libs.JS_Common.JS_IsAdmin Then
            Libs.JS_Funs.JS_ShowAlert(Me, "Tính năng này chỉ dành cho user quyền ADMIN", "Thông báo . . .")
            Exit Sub
        End If
        '--- Kiếm tra chứng từ đã được duyệt hay chưa, nếu đã duyệt thì Cancel việc ký chứng từ.
        If MenuAllow.ParaFR.ReportRowID.Equals("") Then Exit Sub
        Dim fr As New FR_frmFastReportSign
        With fr
            .MenuAllow = MenuAllow.Clone
            .ReportFR = prcFastReport.Report
            If .ShowDialog() = DialogResult.OK Then Call Print()
        End With

    End Sub

    ''' <summary>
    ''' Unlike btnSign, this one is gated on MRowID rather than ReportRowID and has no admin check.
    ''' The preview is reprinted only on OK.
    ''' </summary>
    Private Sub btnSigned_Click(sender As Object, e As EventArgs) Handles btnSigned.Click
        '--- Kiếm tra chứng từ đã được duyệt hay chưa, nếu đã duyệt thì Cancel việc ký chứng từ.
        If MenuAllow.ParaFR.MRowID.Equals("") Then Exit Sub
        Dim fr As New FR_frmFastReportSigned
        With fr
            .ReportFR = prcFastReport.Report
            .MenuAllow = MenuAllow.Clone
            If .ShowDialog() = DialogResult.OK Then Call Print()
        End With
    End Sub

    ''' <summary>
    ''' Negative DevExpress row handles mean no data row is focused. Focusing a grid row moves
    ''' ReportBind and so lblMRowID, which Print then reads.
    ''' </summary>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        If dgvList.FocusedRowHandle < 0 Then Exit Sub
        Call Print()
    End Sub

    ''' <summary>
    ''' Each time the list is reopened after the first print, the selection jumps back to the
    ''' template last printed. A row the user focused earlier without printing is therefore not
    ''' kept.
    ''' </summary>
    Private Sub flpList_Shown(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs) Handles flpList.Shown
        If Not IsActivated Then Exit Sub
        PrintFR.InfoFR.ReportBind.Position = PrintFR.InfoFR.ReportBind.Find("MRowID", ParaFR.ReportRowID)

    End Sub
End Class
