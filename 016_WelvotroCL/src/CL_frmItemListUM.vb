' Edits one unit-of-measure slot of an item, chosen by iUMID as 1, 2 or 3, along with its
' conversion factor from the first unit. The caller sets the public properties before showing the
' form, and Load copies them into the controls. Save reads the controls back into UMID and Factor
' and validates them. It then calls RunSP, which runs the slot's stored procedure into Data and
' sets DialogResult to OK only when rows come back.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class CL_frmItemListUM
    Public Property ItemID As String
    Public Property ItemName As String
    Public Property iUMID As Byte
    Public Property UMID1 As String
    Public Property UMID As String
    Public Property Factor As Decimal
    Public Property Data As New DataTable

    ''' <summary>
    ''' The label is rebuilt from the current texts each time, showing the direction from the first
    ''' unit to the chosen one.
    ''' </summary>
    Private Sub FactorLabel()
        lblFactor.Text = "Quy đổi (" & txtUMID1.Text & "->" & cmbUMID.Text & "): "
    End Sub

    Private Function RunSP() As Boolean

        Select Case iUMID
            Case 1
                With JS_SVR
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "CL_spItemList_UM1"
                    .SqlParaClear()
                    .SqlParaAdd("@ItemID", ItemID)
                    .SqlParaAdd("@UMID", UMID)
                    .SqlParaAdd("@Factor", Factor)
                    Data = .ReturnDataTable
                End With

            Case 2
                With JS_SVR
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "CL_spItemList_UM2"
                    .SqlParaClear()
                    .SqlParaAdd("@ItemID", ItemID)
                    .SqlParaAdd("@UMID", UMID)
                    .SqlParaAdd("@Factor1", Factor)
                    Data = .ReturnDataTable
                End With
            Case 3
                With JS_SVR
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "CL_spItemList_UM3"
                    .SqlParaClear()
                    .SqlParaAdd("@ItemID", ItemID)
                    .SqlParaAdd("@UMID", UMID)
                    .SqlParaAdd("@Factor3", Factor)
                    Data = .ReturnDataTable
                End With
        End Select

        ' An empty or missing result counts as failure, so the dialog stays open.
        If Data Is Nothing OrElse Not (Data.Rows.Count > 0) Then Return False
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load CmbItemUM
        With New CL_cmbItemUM
            ' The combo is filled before its Text is set below.
            .Combo = cmbUMID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        'Gan gia tri
        grb.Text = ItemName
        txtUMID1.Text = UMID1
        cmbUMID.Text = UMID
        ' A NumericUpDown rejects values outside its Minimum and Maximum, so Factor must lie in
        ' that range.
        nudFactor.Value = Factor

        Select Case iUMID
            Case 1
                lblUM1.Text = "Đơn vị tính 1 (Cũ):"
                lblUM2.Text = "Đơn vị tính 1 (Mới):"
            Case 2
                lblUM1.Text = "Đơn vị tính 1:"
                lblUM2.Text = "Đơn vị tính 2:"
            Case 3
                lblUM1.Text = "Đơn vị tính 1:"
                lblUM2.Text = "Đơn vị tính 3:"
        End Select

        'label Factor
        FactorLabel()

        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True
        cmbUMID.Focus()

    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        UMID = cmbUMID.Text
        Factor = nudFactor.Value

        JS_ErrorPro.Clear()
        JS_ActionBar1.SaveEnable = True

        Dim bCheck As Boolean = False
        ' Or, not OrElse, runs both checks, so both controls can show an error at once.
        bCheck = bCheck Or JS_ErrorValidate(cmbUMID, "")
        bCheck = bCheck Or JS_ErrorValidate(nudFactor, "")
        If bCheck Then Exit Sub

        ' For example, UMID1 "Kg" and UMID "Kg" with factor 2 is refused. The comparison is
        ' case-sensitive.
        If UMID1.Equals(UMID) AndAlso Factor <> 1 Then
            JS_ErrorPro.SetIconAlignment(cmbUMID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(cmbUMID, "ĐVT trùng giống nhau, thì Hệ số quy đổi phải là 1.")
            Exit Sub
        End If

        If Factor <= 0 Then
            JS_ErrorPro.SetIconAlignment(nudFactor, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(nudFactor, "Anh/Chị phải nhập Hệ số quy đổi.")
            Exit Sub
        End If

        If RunSP() Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' This keeps the conversion label in step as the user types or picks a unit.
    ''' </summary>
    Private Sub cmbUMID_TextChanged(sender As Object, e As EventArgs) Handles cmbUMID.TextChanged
        FactorLabel()
    End Sub

End Class
