' Shows two schedule pages in tabs and keeps them in step: both get the caller's MPMRowID, and
' both reload when the form opens, when the data button is clicked, or when the first page raises
' AfterSche. MPMRowID, MPID and SOList are copied only in Load, so set them before showing the
' form.
Imports DevExpress.XtraTab.ViewInfo
Imports Welvotro.Libs

Public Class MM_frmMachineScheA : Inherits JS_Form
    Public Property MPMRowID As String
    Public Property MPID As String
    Public Property SOList As String

    Private Property ucPage1 As New MM_ucMachineScheA1
    Private Property ucPage2 As New MM_ucMachineScheA2
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ucPage1.Dock = DockStyle.Fill
        ucPage2.Dock = DockStyle.Fill
        Me.flpTools.OwnerControl = Me.ucPage1
        Me.page1.Controls.Add(Me.ucPage1)
        Me.page2.Controls.Add(Me.ucPage2)

        ' Grids are set up before MPMRowID is assigned and before the first DataLoad.
        Me.ucPage1.IniGrid()
        Me.ucPage2.IniGrid()
        With ucPage1
            ' Only the first page gets a cloned copy of the form's menu permissions.
            .MenuAllow = MyBase.MenuAllow.Clone
            .MPMRowID = Me.MPMRowID
        End With
        With ucPage2
            .MPMRowID = Me.MPMRowID
        End With
        AddHandler Me.ucPage1.AfterSche, AddressOf DataLoad

        Me.txtMPID.Text = Me.MPID
        Me.txtSOList.Text = Me.SOList
        DataLoad()
    End Sub

    Private Sub DataLoad()
        ucPage1.DataLoad()
        ucPage2.DataLoad()
    End Sub

    Private Sub btnData_Click(sender As Object, e As EventArgs) Handles btnData.Click
        DataLoad()
    End Sub

    Private Sub CustomHeaderButtonClick(sender As Object, e As CustomHeaderButtonEventArgs) Handles XtraTabControl1.CustomHeaderButtonClick
        ' The tab header button toggles the tools popup.
        If Me.flpTools.IsPopupOpen Then
            Me.flpTools.HidePopup()
        Else
            Me.flpTools.ShowPopup()
        End If
    End Sub
End Class
