Option Compare Text

Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs

Public Class AP_frmFileAttach
  Inherits JS_Form

#Region "Property"
  ''' <summary>
  ''' Copied into FtpInfo.IsSupports during Load, before GetFtpInfo runs.
  ''' </summary>
  Public Property IsSupports As Boolean = False
  ''' <summary>
  ''' MenuID and MRowID are read in Load as folder segments, so they must be set before the form is
  ''' shown.
  ''' </summary>
  Public Property MenuID As String
  Public Property MRowID As String

  Private Property FtpInfo As New AP_clsFtpInfo
  ''' <summary>
  ''' Written by Rename when the editor opens and read by CellValueChanged as the name to rename
  ''' from.
  ''' </summary>
  Private Property OldFileName As String = ""
#End Region

#Region "Me.Method"
  Private Sub Grid()
    dgcList.Dock = DockStyle.Fill

    Dim _Layout As JS_GridLayout = New JS_GridLayout
    With _Layout
      .GridID = "APFA"
      .GridView = dgvList
      .Layout()
    End With
    _Layout = Nothing

    With dgvList
      .Columns("Size").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
      .Columns("Size").AppearanceCell.Options.UseTextOptions = True

      ' Check-box selection is what DownLoad reads. Rename and Delete use the focused row instead.
      .OptionsSelection.MultiSelect = True
      .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End With
  End Sub

  Private Sub DownLoad()
    If dgvList.RowCount <= 0 Then Exit Sub
    If dgvList.GetSelectedRows.Count <= 0 Then Exit Sub
    Try
      Dim _SelectFolder As New Windows.Forms.FolderBrowserDialog
      With _SelectFolder
        .Description = "Chọn Thư mục lưu tập tin"

        Dim _FileName As String
        Dim dr As DataRow

        ' Every selected name is checked by LocalFilePath before any transfer starts, so one bad
        ' name aborts the whole batch through the outer Catch.
        If .ShowDialog = Windows.Forms.DialogResult.OK Then
          For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
            dr = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
            LocalFilePath(_SelectFolder.SelectedPath, JS_IsNull(dr("Name"), ""))
          Next

          JS_WaitFormShow()
          Try
          ' With several rows the files are only saved. With a single row the saved file is also
          ' opened with its default program.
          If dgvList.GetSelectedRows.Count > 1 Then
            For i As Integer = 0 To dgvList.GetSelectedRows.Count - 1
              dr = dgvList.GetDataRow(dgvList.GetSelectedRows(i))
              _FileName = dr("Name")
              FtpInfo.DownloadFile(_SelectFolder.SelectedPath, _FileName)
            Next
          Else
            dr = dgvList.GetDataRow(dgvList.GetSelectedRows(0))
            _FileName = dr("Name")
            FtpInfo.DownloadFile(_SelectFolder.SelectedPath, _FileName)
            System.Diagnostics.Process.Start(LocalFilePath(_SelectFolder.SelectedPath, _FileName))
          End If
          Finally
            JS_WaitFormClose()
          End Try
        End If
      End With
    Catch ex As Exception
      JS_MsgBox(ex.Message.ToString, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
    End Try

  End Sub

  ''' <summary>
  ''' Returns the full local path for FileName inside Folder, or throws if the name is empty or
  ''' resolves outside Folder. For example, Folder "C:\Out" and "a.txt" give "C:\Out\a.txt", while
  ''' "..\a.txt" resolves to "C:\a.txt" and is rejected.
  ''' </summary>
  Private Function LocalFilePath(ByVal Folder As String, ByVal FileName As String) As String
    ' The base is trimmed and then given exactly one trailing separator, so that "C:\Outside\a"
    ' cannot pass the prefix test against "C:\Out".
    Dim _Base As String = IO.Path.GetFullPath(Folder).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
    ' Path.Combine returns a rooted FileName unchanged, so an absolute name passes only if it lies
    ' inside the folder.
    Dim _Full As String = IO.Path.GetFullPath(IO.Path.Combine(_Base, FileName))
    If FileName.Equals("") OrElse Not _Full.StartsWith(_Base, StringComparison.OrdinalIgnoreCase) Then
      Throw New IO.IOException(String.Format("Tên tập tin không hợp lệ: {0}", FileName))
    End If
    Return _Full
  End Function

  Public Sub Upload()
    Try
      With FtpInfo
        Dim _OpenDialog As New Windows.Forms.OpenFileDialog
        With _OpenDialog
          .Title = "Chọn File để Upload lên Server"
          .Filter = "Tất cả|*.*"
          .Multiselect = True
          .ValidateNames = True
        End With

        If _OpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
          JS_WaitFormShow()
          Try

          ' Files are uploaded in dialog order. If one throws, the rest are skipped, the grid is
          ' not refreshed, and the Finally still closes the wait form.
          Dim _Files As String() = _OpenDialog.FileNames
          For Each FileName As String In _Files
            .UploadFile(FileName)
          Next

          dgcList.DataSource = .GetFileList
          Finally
            JS_WaitFormClose()
          End Try
        End If

      End With
    Catch ex As Exception
      JS_MsgBox(ex.Message.ToString, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
    End Try
  End Sub

  Public Sub Rename()
    If dgvList.RowCount <= 0 Then Exit Sub
    If dgvList.FocusedRowHandle < 0 Then Exit Sub

    ' Acts on the focused row only and reads its displayed text.
    Dim _FileName As String = dgvList.GetRowCellDisplayText(dgvList.FocusedRowHandle, "Name")
    If _FileName.Equals("") Then
      JS_MsgBox("Không tìm thấy tên tập tin !", MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
    Else
      ' Editing stays enabled only until CellValueChanged fires, which turns it off again.
      dgvList.OptionsBehavior.Editable = True
      dgvList.FocusedColumn = dgvList.Columns("Name")
      dgvList.ShowEditor()

      OldFileName = _FileName
    End If
  End Sub

  Public Sub Delete()
    If dgvList.RowCount <= 0 Then Exit Sub
    If dgvList.FocusedRowHandle < 0 Then Exit Sub

    ' Deletes only the focused row's file. The wait form is closed on both the success path and
    ' the error path.
    Dim _FileName As String = dgvList.GetRowCellDisplayText(dgvList.FocusedRowHandle, "Name")
    If _FileName.Equals("") Then
      JS_MsgBox("Không tìm thấy tên tập tin !", MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
    Else
      Try
        With FtpInfo
          JS_WaitFormShow()
          .DeleteFile(_FileName)
          dgcList.DataSource = .GetFileList
          JS_WaitFormClose()
        End With
      Catch ex As Exception
        JS_WaitFormClose()
        JS_MsgBox(ex.Message.ToString, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
      End Try

    End If
  End Sub

  Private Sub FtpRefresh()
    Try
      With FtpInfo
        dgcList.DataSource = .GetFileList
      End With
    Catch ex As Exception
      JS_MsgBox(ex.Message.ToString, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
    End Try
  End Sub
#End Region

#Region "Events"

  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    Grid()
    dgvList.OptionsBehavior.Editable = False

    With FtpInfo
      .IsQuiet = False
      .IsSupports = IsSupports
      .GetFtpInfo()
      If .ServerAddr.IndexOf("://") < 0 Then
        .ServerAddr = String.Format("ftp://{0}", .ServerAddr)
      End If

      ' If the server check fails, the form closes before any folder is touched.
      If .ServerCheck() = False Then
        JS_MsgBox(String.Format("Không kết nối được máy chủ FTP: {0}", .ServerAddr), MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
        Me.Close()
        Exit Sub
      End If

      ' Each directory check runs after the previous segment has been appended to ServerAddr. If
      ' CreateDirectory fails, the error is shown but the segment is still appended.
      If FtpInfo.ObjFolder.Equals("") = False Then
        If .DirectoryExists(FtpInfo.ObjFolder) = False Then
          Try
            .CreateDirectory(FtpInfo.ObjFolder)
          Catch ex As Exception
            JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
          End Try
        End If
        .ServerAddr = String.Format("{0}/{1}", .ServerAddr, FtpInfo.ObjFolder)
      End If

      If MenuID.Equals("") = False Then
        If .DirectoryExists(MenuID) = False Then
          Try
            .CreateDirectory(MenuID)
          Catch ex As Exception
            JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
          End Try
        End If
        .ServerAddr = String.Format("{0}/{1}", .ServerAddr, MenuID)
      End If

      If MRowID.Equals("") = False Then
        If .DirectoryExists(MRowID) = False Then
          Try
            .CreateDirectory(MRowID)
          Catch ex As Exception
            JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
          End Try
        End If
        .ServerAddr = String.Format("{0}/{1}", .ServerAddr, MRowID)
      End If

      ' Shows the final folder address that every later FTP call uses.
      txtPath.Text = .ServerAddr

      dgcList.DataSource = .GetFileList
    End With

  End Sub

  ''' <summary>
  ''' Each button is enabled by its own MenuAllow flag, and the context menu checks the same flags.
  ''' </summary>
  Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    btnDownload.Enabled = MenuAllow.IsPrt
    btnUpload.Enabled = MenuAllow.IsAdd
    btnRename.Enabled = MenuAllow.IsEdit
    btnDelete.Enabled = MenuAllow.IsDel
  End Sub

  Private Sub dgvList_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles dgvList.PopupMenuShowing
    If (TypeOf e.Menu Is GridViewMenu) Then
      If MenuAllow.IsPrt Then e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Download", AddressOf ToolDownLoad_Click, My.Resources.download_16x16))
      If MenuAllow.IsAdd Then e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Upload", AddressOf ToolUpload_Click, My.Resources.up_16x16))
      If MenuAllow.IsEdit Then e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("ReName", AddressOf ToolRenameFile_Click, My.Resources.edit_16x16))
      If MenuAllow.IsDel Then e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Delete", AddressOf ToolDeleteFile_Click, My.Resources.deletelist2_16x16))
      ' Refresh is always offered because it does not depend on any permission flag.
      e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Refresh", AddressOf ToolRefresh_Click, My.Resources.refresh_16x16))
    End If
  End Sub

  Private Sub btnDownLoad_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
    DownLoad()
  End Sub

  Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click
    Upload()
  End Sub

  Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
    Rename()
  End Sub

  Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
    ' Delete runs only after the user confirms. Cancel exits first.
    If JS_MsgBox("Anh chị có chắc muốn xóa những file đang chọn???", MsgBoxStyle.OkCancel, JS_MsgImage.Information, JS_MsgButton.Button1) = Windows.Forms.DialogResult.Cancel Then Exit Sub
    Delete()
  End Sub

  Private Sub ToolDownLoad_Click(sender As Object, e As EventArgs)
    DownLoad()
  End Sub

  Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub ToolUpload_Click(sender As Object, e As EventArgs)
    Upload()
  End Sub

  Private Sub ToolRenameFile_Click(sender As Object, e As EventArgs)
    Rename()
  End Sub
  Private Sub ToolDeleteFile_Click(sender As Object, e As EventArgs)
    If JS_MsgBox("Anh chị có chắc muốn xóa những file đang chọn???", MsgBoxStyle.OkCancel, JS_MsgImage.Information, JS_MsgButton.Button1) = Windows.Forms.DialogResult.Cancel Then Exit Sub
    Delete()
  End Sub
  Private Sub ToolRefresh_Click(sender As Object, e As EventArgs)
    FtpRefresh()
  End Sub
  Private Sub dgvList_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
    ' Editing is switched off first, so the grid returns to read-only whatever the outcome.
    dgvList.OptionsBehavior.Editable = False
    If e.Column.Name.Equals("Name") Then
      ' Because of Option Compare Text, a change only in letter case counts as no change. For
      ' example, "Report.pdf" edited to "report.PDF" exits without renaming.
      If JS_IsNull(e.Value, "").Equals("") OrElse OldFileName = e.Value Then
        dgvList.OptionsBehavior.Editable = False
        Exit Sub
      End If

      Try
        With FtpInfo
          ' The arguments are passed as new name first, then old name.
          .RenameFile(e.Value, OldFileName)
          dgcList.DataSource = .GetFileList
        End With
      Catch ex As Exception
        JS_MsgBox(ex.Message.ToString, MsgBoxStyle.YesNo, JS_MsgImage.Information, JS_MsgButton.Button2)
      End Try
    End If
  End Sub


#End Region

End Class
