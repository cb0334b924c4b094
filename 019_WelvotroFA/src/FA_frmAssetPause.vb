' Maintains the pause periods of one asset card. The caller sets CardID, AssetID and AssetName1
' before the form loads. Load lays out the grid, fills both period combos, loads the card's rows
' through FA_clsAssetPause, and binds the edit controls to that object's ListBind. The action bar
' buttons set iStatus (2 for add or copy, 3 for edit, otherwise 1 or 0 depending on whether rows
' exist), and that value reaches the list object as iSave. Save passes through BefSave's
' validation and then reloads.
Option Compare Text

Public Class FA_frmAssetPause
    Inherits Welvotro.Libs.JS_Form

#Region " Declare "
    ''' <summary>
    ''' The grid, the action bar and the bound text boxes all share this one object through
    ''' ListBind, so every load and write goes through it.
    ''' </summary>
    Private Property List As New FA_clsAssetPause
    Public Property CardID As String
    Public Property AssetID As String
    Public Property AssetName1 As String
#End Region

#Region " Function "

    Private Sub GridView()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub

    Private Sub DataFind()
        List.CardID = CardID
        List.ListLoad()
        ' Because the grid and the action bar share the binding source, moving in either one
        ' changes the current row shown in the bound edit controls.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        ' Must run after DataFind, because each binding targets List.ListBind. The True argument
        ' turns formatting on.
        txtRowID.DataBindings.Add(New Binding("Text", List.ListBind, "RowID", True))
        cmbPeriodID1.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID1", True))
        cmbPeriodID2.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID2", True))
        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
    End Sub

    Private Sub LoadCombo()
        With New Welvotro.CL.AD_cmbPeriodList
            .Combo = cmbPeriodID1
            .iRange = 0 'Radio là Giá trị Static
            .iPeriodic = 1 'ApParam4 = 1 là dạng 10/2015
            .DataLoad()
        End With

        With New Welvotro.CL.AD_cmbPeriodList
            .Combo = cmbPeriodID2
            .iRange = 0 'Radio là Giá trị Static
            .iPeriodic = 1 'ApParam4 = 1 là dạng 10/2015
            .DataLoad()
        End With
    End Sub

    ''' <summary>
    ''' Steps run in order: push values into the list, check the required fields, check the period
    ''' order, then check for overlap. The first failing step returns False, and ClickSave then
    ''' stops.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.CardID = CardID
        List.ListWrite()
        List.iSave = iStatus

        Dim bError As Boolean = False

        ' VB's Or does not short-circuit, so every field is validated and flagged even after an
        ' earlier one fails.
        bError = bError Or Libs.JS_Funs.JS_ErrorValidate(cmbPeriodID1, "")
        bError = bError Or Libs.JS_Funs.JS_ErrorValidate(cmbPeriodID2, "")
        bError = bError Or Libs.JS_Funs.JS_ErrorValidate(txtRemark1, "")

        If bError Then
            Return False
        End If

        ' Plain string comparison of the combo texts. For example, "05/2015" against "03/2015"
        ' gives a positive result, so the save is rejected with a bilingual message on the action
        ' bar.
        If String.Compare(cmbPeriodID1.Text, cmbPeriodID2.Text) > 0 Then
            With Libs.JS_Common.JS_Msg
                .Msg1 = "Từ kỳ phải <= Đến kỳ"
                .Msg2 = "From period must be less then To period"
            End With
            JS_ActionBar1.Msg = Libs.JS_Common.JS_Msg
            Return False
        End If

        ' The overlap error is attached to the From combo through the shared error provider, which
        ' was cleared at the start.
        If List.ListExists() Then
            Libs.JS_Common.JS_ErrorPro.SetIconAlignment(cmbPeriodID1, ErrorIconAlignment.MiddleLeft)
            Libs.JS_Common.JS_ErrorPro.SetError(cmbPeriodID1, "Tài sản này đã có tạm ngưng trong khoảng thời gian này rồi.")
            Return False
        End If

        Return True
    End Function

#End Region

#Region " Event "

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        txtAssetID.Text = AssetID
        txtAssetName1.Text = AssetName1

        Call GridView()
        Call LoadCombo()
        Call DataFind()
        Call DataBind()

        'Thêm Menu Sao chép
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)

        'Dòng dưới này phải đặt dưới DataBind()
        txtRowID.Width = 0

    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' After each rebind, the status follows the row count: 1 when rows exist, 0 when the list
        ' is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub


    '-----------------ActionBar--------------
    Private Sub JS_ActionBar1_ClickAdd(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()

        iStatus = 2
        cmbPeriodID1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If sender.Tag.Equals("Deny") Then
            Return
        End If
        If List.ListDel Then
            ' AcceptChanges stops the removed row from staying pending. Example: with 3 rows and
            ' row 2 deleted, Count becomes 2, 2 < 2 fails, and MoveLast selects position 1.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()

            iStatus = IIf(List.ListCount > 0, 1, 0)

            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        cmbPeriodID1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then
            Return
        End If

        With List
            .CardID = CardID
            .iSave = iStatus
            ' Only a successful save returns the status to 1 and reloads. On failure the form
            ' keeps its edit state and the entered values.
            If .ListSave Then
                iStatus = 1
                DataFind()
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undo discards unsaved edits by reloading the card's rows.
        DataFind()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As System.Object, e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is usable only while CanClose is true.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag

            Case "Copy"
                ' Copy enters the same status 2 as Add before ListCopy fills the new row.
                iStatus = 2
                List.ListCopy()
                cmbPeriodID1.Focus()

        End Select
    End Sub

#End Region

End Class
