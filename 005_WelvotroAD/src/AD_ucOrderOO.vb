' Shows four counts of "OO" orders for the logged-in user, one per iColor value from 2 to 5, and
' opens a list of those orders when a count is clicked. On load the control fetches the counts,
' applies translated text when the language is not VN and the parent is a JS_Form, and only then
' wires the four label clicks to one shared handler.
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class AD_ucOrderOO
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spOrder_DBA"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "OO")
            Dim tbl As DataTable = .ReturnDataTable()
            ' Only the first row is read; a missing table or no rows sets every label to 0.
            If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
                lblColor2.Text = String.Format("{0}", tbl.Rows(0)("iColor2"))
                lblColor3.Text = String.Format("{0}", tbl.Rows(0)("iColor3"))
                lblColor4.Text = String.Format("{0}", tbl.Rows(0)("iColor4"))
                lblColor5.Text = String.Format("{0}", tbl.Rows(0)("iColor5"))
            Else
                lblColor2.Text = String.Format("{0}", 0)
                lblColor3.Text = String.Format("{0}", 0)
                lblColor4.Text = String.Format("{0}", 0)
                lblColor5.Text = String.Format("{0}", 0)
            End If
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' In design mode the control neither queries the database nor wires any clicks.
        If JS_DesignMode Then Return
        DataLoad()
        If Not JS_LangID.Equals("VN") Then
            If TypeOf ParentForm Is JS_Form Then
                Dim FM As JS_Form = ParentForm
                FM.Lang.SetText(Me)
            End If
        End If
        ' All four labels share one handler, which tells them apart only by the sender's Tag.
        AddHandler lblColor2.Click, AddressOf Color_Click
        AddHandler lblColor3.Click, AddressOf Color_Click
        AddHandler lblColor4.Click, AddressOf Color_Click
        AddHandler lblColor5.Click, AddressOf Color_Click
    End Sub

    Private Sub Color_Click(sender As Object, e As EventArgs)
        ' The wait form is shown before the menu is built and closed after MenuMdi returns.
        JS_WaitFormShow()
        Dim MN As New JS_MenuAllow
        With MN
            .MenuID = "OO"
            .MenuName = ""
            .ParaFR.EntryID = "iColor"
            .ParaFR.OptionText = "="
            ' Tag is set in the designer, "2" on lblColor2 through "5" on lblColor5, so the click
            ' lists the orders of the iColor that the label counts.
            .ParaFR.iReport = CInt(sender.Tag)
        End With
        AP_Menu.MenuMdi(MN)
        JS_WaitFormClose()
    End Sub
End Class
