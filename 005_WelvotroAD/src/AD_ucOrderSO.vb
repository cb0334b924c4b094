' Shows four per-user counts from the SM_spOrder_DBA stored procedure on labels, and opens the SO
' menu when one is clicked. On load it fills the labels, translates captions when the language is
' not VN and the parent form is a JS_Form, then attaches one shared click handler to all four
' labels.
Imports DevExpress.XtraEditors
Imports System.Data
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.Libs
Public Class AD_ucOrderSO
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spOrder_DBA"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            Dim dt = .ReturnDataTable
            ' With no table or no rows, every label shows 0 instead of keeping earlier text.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' Only the first row is read.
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
        ' Skips database access in the designer.
        If JS_DesignMode Then Exit Sub
        DataLoad()
        If JS_LangID.Equals("VN") = False Then
            If TypeOf ParentForm Is JS_Form Then 'Truong hop khong phai la Tab
                Dim frm As JS_Form = CType(ParentForm, JS_Form)
                frm.Lang.SetText(Me)
            End If
        End If
        AddHandler lblColor2.Click, AddressOf Color_Click
        AddHandler lblColor3.Click, AddressOf Color_Click
        AddHandler lblColor4.Click, AddressOf Color_Click
        AddHandler lblColor5.Click, AddressOf Color_Click
    End Sub

    Private Sub Color_Click(sender As Object, e As EventArgs)
        JS_WaitFormShow()
        Dim p As New JS_MenuAllow
        With p
            .MenuID = "SO"
            .MenuName = ""
            .ParaFR.EntryID = "iColor"
            .ParaFR.OptionText = "="
            ' The clicked label's Tag goes into iReport, so the Tag is the only thing that tells
            ' the four labels apart.
            .ParaFR.iReport = sender.Tag
        End With
        MenuMdi(p)
        JS_WaitFormClose()
    End Sub
End Class
