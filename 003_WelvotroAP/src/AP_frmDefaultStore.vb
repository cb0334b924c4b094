' Loads, per user, transaction and branch, a list of rows from AP_clsDefaultStore into a grid
' whose StoreID column chooses from a filtered store list. On form load, IniGrid prepares the
' controls and then ListLoad fetches the data, and any change of user fetches it again. The shared
' iStatus value drives the grid's editability. After save or undo, admins get a reload and other
' users get the form closed with OK.
Imports System.ComponentModel
Imports Welvotro.CL
Imports Welvotro.Libs
Imports DevExpress.XtraGrid
Imports System.Windows.Forms

Public Class AP_frmDefaultStore

#Region " Khai bao bien "
    Public Property BranchID As String
    Public Property TransID As String
    Private Property List As New AP_clsDefaultStore
#End Region

#Region " Ini Grid "
    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        'Grid
        With New JS_GridLayout

            .GridID = "AUDS"
            .GridView = dgvList
            .Layout()

        End With

        'Nguoi dung
        With New CL.AD_slkUserList

            .Search = slkUserID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()

        End With


        'Kho

        Dim _ComboList As New CL.CL_cmbStoreList
        Dim _ComboX As JS_ComboX = TryCast(dgvList.Columns("StoreID").ColumnEdit, JS_ComboX)
        ' Stores whose iStore is 2, 3 or 4 are left out of the StoreID choices.
        Dim _StoreList = From row In JS_dtStore Where Not {2, 3, 4}.Contains(row.Field(Of Byte)("iStore")) Select row
        With _ComboList
            .IsAllow = False
            .ComboX = _ComboX
            .DataSet(JS_Linq2Table(_StoreList, JS_dtStore))
        End With

        slkUserID.Text = JS_LoginID
        txtTransID.Text = TransID
        ' An empty BranchID falls back to the login branch.
        txtBranchID.Text = IIf(BranchID.Equals(""), JS_BranchID, BranchID)

    End Sub

#End Region

#Region " List "
    Private Sub ListLoad()


        ' If the user lookup fails validation, nothing is loaded and the grid keeps its previous
        ' rows.
        If JS_ErrorValidate(slkUserID, "") Then Exit Sub

        With List
            .UserID = slkUserID.Text
            .TransID = TransID
            .BranchID = txtBranchID.Text
            .ListLoad()
        End With

        ' The grid and the action bar share the same ListData, so actions apply to the rows on
        ' display.
        dgcList.DataSource = List.ListData
        JS_ActionBar1.DataSource = List.ListData

    End Sub
#End Region

#Region "Form"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        ListLoad()
    End Sub
#End Region

#Region "Nguoi Dung"
    Private Sub slkUserID_EditValueChanged(sender As Object, e As EventArgs) Handles slkUserID.EditValueChanged
        ListLoad()
    End Sub
#End Region

#Region " Grid "
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Gives 1 when rows exist and 0 for an empty list.
        iStatus = IIf(dgvList.RowCount > 0, 1, 0)

    End Sub
#End Region

#Region " ActionBar "
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        ' A status of 3 is above 1, so StatusChanged unlocks the grid for editing.
        iStatus = 3
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If List.ListSave Then
            If JS_IsAdmin Then
                ListLoad()
            Else
                DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        If JS_IsAdmin Then
            ListLoad()
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The user can be switched only by admins and only outside edit mode, which blocks a
        ' reload that would discard edits.
        slkUserID.Enabled = iStatus <= 1 AndAlso JS_IsAdmin
        With dgvList
            ' Rows can be edited only when status is above 1, and they are never added or deleted.
            .OptionsBehavior.ReadOnly = IIf(iStatus > 1, False, True)
            .OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            .ActiveFilter.Clear()
        End With
    End Sub

#End Region

End Class
