' Fills four color labels with per-user figures from the PM_spOrder_DBA stored procedure, then
' makes each label open the "PO" menu through AP_Menu.MenuMdi. Clicking a label filters that menu
' by the label's Tag. DataLoad runs before the click handlers are attached.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class AD_ucOrderPO

    Public Sub DataLoad()
        'Các trạng thái phiếu yêu cầu vật tư/mua hàng'
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spOrder_DBA"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            Dim dt As DataTable = .ReturnDataTable
            ' Only the first row is read; a null or empty result shows 0 in every label.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                lblColor2.Text = String.Format("{0}", dt.Rows(0)("iColor2"))
                lblColor3.Text = String.Format("{0}", dt.Rows(0)("iColor3"))
                lblColor4.Text = String.Format("{0}", dt.Rows(0)("iColor4"))
                lblColor5.Text = String.Format("{0}", dt.Rows(0)("iColor5"))
            Else
                lblColor2.Text = String.Format("{0}", 0)
                lblColor3.Text = String.Format("{0}", 0)
                lblColor4.Text = String.Format("{0}", 0)
                lblColor5.Text = String.Format("{0}", 0)
            End If
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In the designer it returns early, so no database call runs there.
        If JS_DesignMode Then Return
        DataLoad()
        ' Labels are retranslated only when the language is not VN and the host form is a JS_Form.
        If Not JS_LangID.Equals("VN") Then
            If TypeOf ParentForm Is JS_Form Then
                Dim frm As JS_Form : frm = ParentForm
                frm.Lang.SetText(Me)
            End If
        End If

        'Events
        AddHandler lblColor2.Click, AddressOf Color_Click
        AddHandler lblColor3.Click, AddressOf Color_Click
        AddHandler lblColor4.Click, AddressOf Color_Click
        AddHandler lblColor5.Click, AddressOf Color_Click
    End Sub

    Private Sub Color_Click(sender As Object, e As EventArgs)
        ' The wait form stays up while MenuMdi runs and closes once it returns.
        JS_WaitFormShow()
        Dim s As New JS_MenuAllow
        With s
            .MenuID = "PO"
            .MenuName = ""
            ' The filter becomes iColor = the clicked label's Tag, so each label's Tag picks its
            ' own records.
            .ParaFR.EntryID = "iColor"
            .ParaFR.OptionText = "="
            .ParaFR.iReport = sender.Tag
        End With
        AP.AP_Menu.MenuMdi(s)
        JS_WaitFormClose()
    End Sub
End Class
