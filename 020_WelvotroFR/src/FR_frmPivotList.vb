' Lists the Excel pivot files kept in an FTP folder and lets the user upload, open, delete and
' refresh them. On load the form reads the FTP settings, creates the shared folder and a per-menu
' subfolder if they are missing, and then points ServerAddr at that subfolder, so every later call
' works inside it. Grid context-menu items and action-bar buttons both call the same Upload,
' DownLoad, Delete and FtpRefresh methods, which rebind the grid from GetFileList. DownLoad copies
' a file to a local folder and passes its path to Pivot.PivotOpen.
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports Welvotro.Libs
Imports System.IO
Imports System.Data.SqlClient
Imports Welvotro.AP

Public Class FR_frmPivotList

    ''' <summary>
    ''' Must be set before the form loads, because Me_Load reads Pivot.MenuID and DownLoad and the
    ''' Add button call into it.
    ''' </summary>
    Public Property Pivot As FR_clsPivot

    Private Sub Grid()

        dgcList.Dock = DockStyle.Fill

        Dim JS_GridLayout As New JS_GridLayout
        With JS_GridLayout
            .GridID = "APFA"
            .GridView = dgvList
            .Layout()
        End With

        JS_GridLayout = Nothing

        ' The layout must already contain a "Size" column, or the Columns("Size") lookups below
        ' fail.
        With dgvList
            .Columns("Size").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            .Columns("Size").AppearanceCell.Options.UseTextOptions = True
            .OptionsSelection.MultiSelect = True
            ' Checkbox selection lets several rows be ticked, but DownLoad uses only the first
            ' selected row.
            .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        End With

    End Sub

    Private Sub DownLoad()

        If dgvList.RowCount <= 0 Then Exit Sub
        ' Nothing runs unless at least one row is ticked, so the dialog is never shown for an
        ' empty selection.
        If dgvList.GetSelectedRows.Count <= 0 Then Exit Sub


        Dim ID As String = ""
        Dim FileName As String = ""

        Try

            With New FolderBrowserDialog
                .Description = "Chọn Thư mục lưu tập tin"
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    Dim ObjRow As DataRow
                    JS_Funs.JS_WaitFormShow()

                    If dgvList.GetSelectedRows.Count > 0 Then

                        ' Only the first handle from GetSelectedRows is used, and any other ticked
                        ' rows are ignored.
                        ObjRow = dgvList.GetDataRow(dgvList.GetSelectedRows(0))
                        FileName = ObjRow.Item("Name")
                        ID = .SelectedPath + "\" + FileName

                        FtpInfo.DownloadFile(.SelectedPath, FileName)

                    End If

                    JS_Funs.JS_WaitFormClose()

                End If
            End With

            If ID <> "" Then Pivot.PivotOpen(ID)

        Catch ex As Exception
            ' The wait form may have been shown before the failure, so it is closed here before
            ' the message box appears.
            JS_Funs.JS_WaitFormClose()
            JS_Funs.JS_MsgBox(ex.Message.ToString, vbYesNo, 1, 1)
        End Try

    End Sub

    Public Sub Upload()

        Try

            With FtpInfo

                Dim OpenFileDialog As New OpenFileDialog
                With OpenFileDialog
                    .Title = "Chọn 1 file Excel Pivot 2007-2016"
                    .Filter = "Excel File: *.xls, *.xlsx|*.xls; *.xlsx"
                End With

                ' Each chosen file is uploaded in turn, and the grid is rebound from the server
                ' listing only once, after the last upload.
                OpenFileDialog.Multiselect = True

                If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    JS_Funs.JS_WaitFormShow()
                    For Each FileName As String In OpenFileDialog.FileNames
                        .UploadFile(FileName)
                    Next

                    dgcList.DataSource = .GetFileList
                    JS_Funs.JS_WaitFormClose()
                End If

            End With

        Catch ex As Exception
            JS_Funs.JS_WaitFormClose()
            JS_Funs.JS_MsgBox(ex.Message.ToString, vbYesNo, 1, 1)
        End Try

    End Sub

    Public Sub Delete()

        If dgvList.RowCount <= 0 Then Exit Sub
        If dgvList.FocusedRowHandle < 0 Then Exit Sub

        ' Takes the name from the focused row, not from the checkbox selection that DownLoad uses.
        Dim FileName As String = dgvList.GetRowCellDisplayText(dgvList.FocusedRowHandle, "Name")

        If FileName.Equals("") Then
            JS_Funs.JS_MsgBox("Không tìm thấy tên tập tin !", vbYesNo, 1, 1)
            Exit Sub
        End If

        Try

            With FtpInfo
                JS_Funs.JS_WaitFormShow()
                .DeleteFile(FileName)
                dgcList.DataSource = .GetFileList
                JS_Funs.JS_WaitFormClose()
            End With

        Catch ex As Exception
            JS_Funs.JS_WaitFormClose()
            JS_Funs.JS_MsgBox(ex.Message.ToString, vbYesNo, 1, 1)
        End Try

    End Sub

    Private Sub FtpRefresh()

        Try

            With FtpInfo
                dgcList.DataSource = .GetFileList
            End With

        Catch ex As Exception
            JS_Funs.JS_MsgBox(ex.Message.ToString, vbYesNo, 1, 1)
        End Try

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Grid()
        dgvList.OptionsBehavior.Editable = False

        With FtpInfo

            ' Loads the server settings before ServerAddr is read or changed below.
            .GetFtpInfo()

            'Tao thu muc
            If .ServerAddr.IndexOf("://") < 0 Then
                .ServerAddr = "ftp://" + .ServerAddr
            End If

            ' The check runs against the current ServerAddr, before the folder name is appended to
            ' it.
            If Not .DirectoryExists(FtpInfo.ObjFolder) Then 'Kiem tra thu muc co ton tai
                .CreateDirectory(FtpInfo.ObjFolder)
            End If

            .ServerAddr = .ServerAddr + "/" + FtpInfo.ObjFolder
            If Not .DirectoryExists(Pivot.MenuID) Then 'Kiem tra thu muc co ton tai
                .CreateDirectory(Pivot.MenuID)
            End If


            ' From here on, every FTP call on this form uses this address, and the same address is
            ' shown in lblPath.
            .ServerAddr = .ServerAddr + "/" + Pivot.MenuID
            lblPath.Text = .ServerAddr
            dgcList.DataSource = .GetFileList

        End With


        'Cho phep them/sua/xoa/huy
        iStatus = enuStatus.View
        With JS_ActionBar1
            .AddEnable = True
            .EditEnable = True
            .DelEnable = True
            .SaveEnable = True
        End With

    End Sub

    Private Sub dgvList_PopupMenuShowing(ByVal sender As System.Object, ByVal e As PopupMenuShowingEventArgs) Handles dgvList.PopupMenuShowing

        ' Items are added only to grid view menus, not to other menu types such as column headers.
        If TypeOf e.Menu Is GridViewMenu Then

            'Them menu vào grid, khai báo menu con  menuMain,  
            'e.Menu(thuộc thuộc tính DxMenu của sự kiện) 
            Dim menuMain As DXSubMenuItem = e.Menu
            ' "Xem" (view) downloads and opens the file, and "Thêm" (add) uploads.
            menuMain.Items.Add(New DXMenuItem("Xem", New EventHandler(AddressOf ToolDownLoad_Click), My.Resources.download_16x16))
            menuMain.Items.Add(New DXMenuItem("Thêm", New EventHandler(AddressOf ToolUpload_Click), My.Resources.up_16x16))
            menuMain.Items.Add(New DXMenuItem("Delete", New EventHandler(AddressOf ToolDeleteFile_Click), My.Resources.deletelist2_16x16))
            menuMain.Items.Add(New DXMenuItem("Refresh", New EventHandler(AddressOf ToolRefresh_Click), My.Resources.refresh_16x16))

        End If


    End Sub

#Region "Nút dialog"

    ''' <summary>
    ''' The context-menu handlers call the same methods that the toolbar buttons call.
    ''' </summary>
    Private Sub ToolUpload_Click(ByVal sender As Object, ByVal e As EventArgs)
        Upload()
    End Sub

    Private Sub ToolDownLoad_Click(ByVal sender As Object, ByVal e As EventArgs)
        DownLoad()
    End Sub

    Private Sub ToolDeleteFile_Click(ByVal sender As Object, ByVal e As EventArgs)
        Delete()
    End Sub

    Private Sub ToolRefresh_Click(ByVal sender As Object, ByVal e As EventArgs)
        FtpRefresh()
    End Sub


#End Region

#Region "Toolbar chuẩn "

    ''' <summary>
    ''' Add starts a new pivot through Pivot.PivotAdd and does not upload. Save uploads, and Edit
    ''' downloads and opens the file.
    ''' </summary>
    Private Shadows Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        JS_ActionBar1.AddEnable = True
        Pivot.PivotAdd()
    End Sub

    Private Shadows Sub JS_ActionBar1_ClickDel(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        JS_ActionBar1.DelEnable = True

        Call Delete()

    End Sub

    Private Shadows Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        JS_ActionBar1.EditEnable = True

        Call DownLoad()

    End Sub

    Private Shadows Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = True

        Call Upload()
    End Sub

#End Region

    ''' <summary>
    ''' A single instance is shared by all methods. Me_Load changes its ServerAddr, so the other
    ''' methods depend on Load having run first.
    ''' </summary>
    Private Property FtpInfo As New Welvotro.AP.AP_clsFtpInfo

End Class
