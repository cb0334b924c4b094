Imports Welvotro.Libs
Public Class EV_frmSetup
   Inherits JS_Form
   Private Property Setup As EV_clsSetup = New EV_clsSetup
#Region "Public Functions"
   ''' <summary>
   ''' Nạp dữ liệu
   ''' </summary>
   Private Sub DataLoad()
      ' Đọc dữ liệu
      Setup.ListLoad()
      ' Gắn nguồn cho thanh điều hướng
      JS_ActionBar1.DataSource = Setup.ListBind
      ' Trạng thái mặc định
      iStatus = 1
   End Sub
   ''' <summary>
   ''' Dữ liệu ràng buộc với đối tượng
   ''' </summary>
   Private Sub DataBind()
      ' DataBind can run more than once. Adding a second binding to the same property throws, so
      ' the branch box's bindings stand in as the marker that every control is already bound.
      If txtBranchID.DataBindings.Count > 0 Then Return
      ' Thông số chung
      txtBranchID.DataBindings.Add(New Binding("Text", Setup.ListBind, "BranchID", True))
      txtSigner.DataBindings.Add(New Binding("Text", Setup.ListBind, "Signer", True))
      txtPinCode.DataBindings.Add(New Binding("Text", Setup.ListBind, "PinCode", True))
      txtProvider.DataBindings.Add(New Binding("Text", Setup.ListBind, "Provider", True))
      txtContainer.DataBindings.Add(New Binding("Text", Setup.ListBind, "Container", True))
      ' Hóa đơn mới
      txtInvRowID.DataBindings.Add(New Binding("Text", Setup.ListBind, "InvRowID", True))
      txtAddSubj.DataBindings.Add(New Binding("Text", Setup.ListBind, "AddSubj", True))
      txtAddMsg.DataBindings.Add(New Binding("Text", Setup.ListBind, "AddMsg", True))
      ' Hóa đơn điều chỉnh
      txtAdjSubj.DataBindings.Add(New Binding("Text", Setup.ListBind, "AdjSubj", True))
      txtAdjMsg.DataBindings.Add(New Binding("Text", Setup.ListBind, "AdjMsg", True))
      ' Hóa đơn thay thế
      txtRepSubj.DataBindings.Add(New Binding("Text", Setup.ListBind, "RepSubj", True))
      txtRepMsg.DataBindings.Add(New Binding("Text", Setup.ListBind, "RepMsg", True))
      ' Hóa đơn xóa bỏ
      txtDelSubj.DataBindings.Add(New Binding("Text", Setup.ListBind, "DelSubj", True))
      txtDelMsg.DataBindings.Add(New Binding("Text", Setup.ListBind, "DelMsg", True))
   End Sub
   ''' <summary>
   ''' Kiểm tra dữ liệu trước lưu
   ''' </summary>
   ''' <returns></returns>
   Private Function BefSave() As Boolean
      JS_Common.JS_ErrorPro.Clear()
      ' Kiểm tra hợp lệ dữ liệu
      Dim Err = JS_Funs.JS_ErrorValidate(txtSigner, "")
      Err = Err Or JS_Funs.JS_ErrorValidate(txtPinCode, "")
      Err = Err Or JS_Funs.JS_ErrorValidate(txtProvider, "")
      ' The checks are joined with Or, not OrElse, so every field is validated and every empty one
      ' gets its error mark, not just the first.
      If Err Or JS_Funs.JS_ErrorValidate(txtContainer, "") Then Return False
      '
      Return True
   End Function
#End Region
#Region "Event Handles"
   ''' <summary>
   ''' Chuẩn bị sửa
   ''' </summary>
   Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
      ' Gán trạng thái
      iStatus = 3
   End Sub
   ''' <summary>
   ''' Lưu dữ liệu
   ''' </summary>
   Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
      ' Kiểm tra trước khi lưu
      If Not BefSave() Then Return
      ' Moving focus validates the control being left. Under the default OnValidation mode, that
      ' pushes its pending text into ListBind before saving; the signer box, if it is the one
      ' being typed in, writes its own.
      txtSigner.Focus()
      txtSigner.DataBindings("Text").WriteValue()
      ' Lưu dữ liệu
      If Setup.ListSave Then
         ' Reloading after a successful save puts iStatus back to 1, which also re-enables test
         ' signing.
         DataLoad()
      End If
   End Sub
   ''' <summary>
   ''' Không lưu dữ liệu
   ''' </summary>
   Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
      ' Undo discards edits by reloading from storage.
      DataLoad()
   End Sub
   ''' <summary>
   ''' Trạng thái thay đổi
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   Private Sub JS_ActionBar1_StatusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
      ' The memo boxes are editable only when iStatus is above 1, meaning after Edit.
      txtAddMsg.Enabled = iStatus > 1
      txtAdjMsg.Enabled = iStatus > 1
      txtRepMsg.Enabled = iStatus > 1
      txtDelMsg.Enabled = iStatus > 1
      '
      btnSign.Enabled = iStatus = 1
   End Sub
   ''' <summary>
   ''' Khi người dùng load form
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Nạp dữ liệu
      DataLoad()
      DataBind()
   End Sub
   ''' <summary>
   ''' Click show/hide password
   ''' </summary>
   Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
      If txtPinCode.Properties.UseSystemPasswordChar Then
         txtPinCode.Properties.UseSystemPasswordChar = False
         ' Both settings must change together. Either one alone still masks the PIN.
         txtPinCode.Properties.PasswordChar = ChrW(0)
      Else
         txtPinCode.Properties.UseSystemPasswordChar = True
         txtPinCode.Properties.PasswordChar = "*"c
      End If
   End Sub
   ''' <summary>
   ''' Click chọn lại Token
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   Private Sub btnToken_Click(sender As Object, e As EventArgs) Handles btnToken.Click
      Dim Sign = New JS_DigitalSign
      With Sign
         .PinCode = txtPinCode.Text
         ' Lấy thông tin Certificate
         If .GetCertInfo Then
            txtProvider.Text = .ProviderName
            txtContainer.Text = .KeyContainerName
         Else
            txtProvider.Text = ""
            txtContainer.Text = ""
         End If
         ' Ghi xuống dữ liệu
         Setup.ListWrite()
      End With
   End Sub
   ''' <summary>
   ''' Ký thử Usb Token
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   Private Sub btnSign_Click(sender As Object, e As EventArgs) Handles btnSign.Click
      ' With no PIN, test signing does nothing and shows no message.
      If txtPinCode.Text.Equals("") Then Return
      Using ofd = New OpenFileDialog
      With ofd
         .Title = "Chọn file Pdf để ký thử"
         .Filter = "Pdf Files(*.Pdf)|*.Pdf"
         .Multiselect = False
         If .ShowDialog = DialogResult.OK Then
            If .FileName <> "" Then
               ' Khoi tao tham bien
               Dim PdfFile1 As String = .FileName
               ' Replaces only the file's extension, keeping the folder. For
               ' example, "C:\Docs\inv.PDF" becomes "C:\Docs\inv_Signed.pdf".
               Dim PdfFile2 As String = IO.Path.Combine(IO.Path.GetDirectoryName(PdfFile1), IO.Path.GetFileNameWithoutExtension(PdfFile1) & "_Signed.pdf")
               '
               Dim js = New JS_DigitalSign
               With js
                  .PdfFileName1 = PdfFile1
                  .PdfFileName2 = PdfFile2
                  .Signer = txtSigner.Text
                  .PinCode = txtPinCode.Text
                  ' Only success is reported here.
                  If .USBToken Then
                     JS_Funs.JS_ShowAlert(Me, "Ký số file Pdf thành công.", "Thông báo . . .")
                  End If
               End With
            End If
         End If
      End With
      End Using
   End Sub
#End Region
End Class
