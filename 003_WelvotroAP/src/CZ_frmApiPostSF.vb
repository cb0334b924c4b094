' Pushes the current menu's record to SF: on print it picks a product or selling post by MenuID,
' shows the resulting JSON, and reports success in the print bar; a Copy button copies that JSON.
Option Compare Text
Imports Welvotro.Libs
Imports DevExpress.XtraBars.Docking2010

Public Class CZ_frmApiPostSF

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtTransText.Text = MenuAllow.MenuName
        txtEntryID.Text = MenuAllow.ParaFR.EntryID
    End Sub

    Private Sub grInput_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles grInput.CustomButtonClick
        ' Equals ignores Option Compare Text, so only a tag that is exactly Copy, case included,
        ' goes on.
        If Not e.Button.Properties.Tag.Equals("Copy") Then Exit Sub
        If Not String.IsNullOrEmpty(txtInputJson.Text) Then Clipboard.SetText(txtInputJson.Text, TextDataFormat.UnicodeText)
    End Sub

    Private Sub Me_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        JS_WaitFormShow()
        JS_PrintBar1.Msg = ""
        Dim sJson As String = ""
        Dim isP As Boolean = False
        ' The checkbox seeds sJson with the marker IsGetJsonOnly, otherwise it starts empty;
        ' whatever it holds after a post is shown below.
        If chkIsGetJsonOnly.Checked Then sJson = "IsGetJsonOnly"

        ' Option Compare Text makes these cases case-insensitive, so si matches SI; an unmatched
        ' ID posts nothing and leaves Msg empty.
        Select Case MenuAllow.MenuID
            Case "CLI"
                Dim sf As New SF_Products With {
                    .ItemID = MenuAllow.ParaFR.ItemID
                }
                isP = sf.ProductPost(sJson)
                txtInputJson.Text = sJson
                If isP Then JS_PrintBar1.Msg = $"Đã đẩy Mã hàng {MenuAllow.ParaFR.ItemID} lên SF."
            Case "SI"
                ' SI and ST share SellingPost and are told apart only by TransID.
                Dim sf As New SF_Selling With {
                    .MRowID = MenuAllow.ParaFR.MRowID,
                    .TransID = MenuAllow.MenuID
                }
                isP = sf.SellingPost(sJson)
                txtInputJson.Text = sJson
                If isP Then JS_PrintBar1.Msg = $"Đã đẩy Phiếu bán hàng {MenuAllow.ParaFR.EntryID} lên SF."
            Case "ST"
                Dim sf As New SF_Selling With {
                    .MRowID = MenuAllow.ParaFR.MRowID,
                    .TransID = MenuAllow.MenuID
                }
                isP = sf.SellingPost(sJson)
                txtInputJson.Text = sJson
                If isP Then JS_PrintBar1.Msg = $"Đã đẩy Phiếu trả hàng {MenuAllow.ParaFR.EntryID} lên SF."
        End Select
        JS_WaitFormClose()
    End Sub
End Class
