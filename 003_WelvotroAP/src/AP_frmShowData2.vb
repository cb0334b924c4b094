' Dialog that shows the caller's Msg and Data in a grid laid out by GridID, so these properties
' must be set before it loads. The action bar appears only when CanCancel is true, and its edit
' button closes with OK.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid

Public Class AP_frmShowData2
    Property GridID As String
    Property Msg As String
    Property Data As Object
    Property CanCancel As Boolean = False
    ''' <summary>
    ''' Load thông tin Gridview
    ''' </summary> 
    Private Sub GridView()
        Dim m_ColLayout As New Libs.JS_BandLayout
        With m_ColLayout
            .GridID = Me.GridID
            .BandGrid = dgbData
            .Layout()
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        txtMsg.Text = Msg
        dgcData.DataSource = Me.Data
        ' Sized after DataSource is assigned, so widths fit the bound rows.
        dgbData.BestFitColumns()

        JS_ActionBar1.CloseEnable = True
        JS_ActionBar1.EditEnable = True
        JS_ActionBar1.Visible = CanCancel
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' On a modal dialog, setting DialogResult closes the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
