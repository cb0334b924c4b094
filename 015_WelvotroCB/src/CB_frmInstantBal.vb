' Shows a branch's balance list in a grid. On load, the saved layout is applied, the balance
' object is filled for the form's BranchID and bound, and the Edit action reloads it.
Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs
Imports Welvotro.AP

Public Class CB_frmInstantBal
    Dim _Bal As New CB_clsInstantBal
    Public Property BranchID As String

    Private Sub GridView()
        With New JS_GridLayout
            .GridID = "CBBal"
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    Private Sub DetailLoad()
        ' BranchID is copied before each load, so a changed value takes effect on the next Edit
        ' click.
        _Bal.BranchID = BranchID
        _Bal.DataLoad()
        dgcList.DataSource = _Bal.DataList
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            dgcList.SetFocus()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridView()
        DetailLoad()

        iStatus = 1
        JS_ActionBar1.EditEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub
    ''' <summary>
    ''' Edit does not enter an edit mode here; it only reloads and rebinds the balances.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        DetailLoad()
    End Sub
End Class
