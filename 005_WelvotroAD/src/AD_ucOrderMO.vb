' Shows four values (iColor2 to iColor5) from the MM_spOrder_DBA stored procedure, queried with
' the login ID and TransID "MO", and opens the MO menu for the label that is clicked. On Load it
' fills the labels and translates captions unless the language is VN. It then wires every label to
' one click handler.
Imports Welvotro.AP.AP_Menu
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports DevExpress.XtraEditors
Imports System.Data.DataTableExtensions
Imports System.Windows.Forms


Public Class AD_ucOrderMO
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Reads only the first returned row; with no table or no rows, all four labels are set to 0,
    ''' so every call overwrites all four.
    ''' </summary>
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "MM_spOrder_DBA"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", "MO")

            Dim dt As DataTable = .ReturnDataTable
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                lblColor2.Text = $"{dt.Rows(0)("iColor2")}"
                lblColor3.Text = $"{dt.Rows(0)("iColor3")}"
                lblColor4.Text = $"{dt.Rows(0)("iColor4")}"
                lblColor5.Text = $"{dt.Rows(0)("iColor5")}"
            Else
                lblColor2.Text = $"{0}"
                lblColor3.Text = $"{0}"
                lblColor4.Text = $"{0}"
                lblColor5.Text = $"{0}"
            End If

        End With

    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When JS_DesignMode is set, returns before any database call, translation or handler
        ' wiring.
        If JS_DesignMode Then Return

        DataLoad()
        If Not JS_LangID.Equals("VN") Then
            If TypeOf Me.ParentForm Is JS_Form Then
                With CType(Me.ParentForm, JS_Form)
                    .Lang.SetText(Me)
                End With
            End If
        End If

        ' All four labels share Color_Click, which tells them apart only by their Tag.
        AddHandler lblColor2.Click, AddressOf Color_Click
        AddHandler lblColor3.Click, AddressOf Color_Click
        AddHandler lblColor4.Click, AddressOf Color_Click
        AddHandler lblColor5.Click, AddressOf Color_Click
    End Sub

    Private Sub Color_Click(sender As Object, e As EventArgs)
        JS_WaitFormShow()
        Dim menu As New JS_MenuAllow
        With menu
            .MenuID = "MO"
            .MenuName = ""
            .ParaFR.EntryID = "iColor"
            .ParaFR.OptionText = "="
            ' The Tag is read late-bound from the sender and sent as iReport, with EntryID
            ' "iColor" and OptionText "=".
            .ParaFR.iReport = sender.Tag
        End With
        MenuMdi(menu)

        JS_WaitFormClose()
    End Sub


End Class
