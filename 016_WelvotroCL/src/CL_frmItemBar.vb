' Edits the barcode rows of one item, whose ID, name, unit and color and size flags the caller
' sets through the public properties before the form loads. On load the grid and lookups are set
' up, List loads the rows for ItemID, and the edit controls are bound to List.ListBind, the same
' source the grid and action bar use. The action bar sets iStatus (0 with no rows, 1 with rows, 2
' adding, 3 editing), and StatusChanged enables controls from it. Save runs BefSave's checks first
' and reloads only on success, while delete and undo also reload through DataLoad.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP

Public Class CL_frmItemBar
    Inherits Libs.JS_Form

    Public Property ItemID As String
    Public Property ItemName1 As String
    Public Property UMID1 As String
    ''' <summary>
    ''' When True, a color must be chosen before saving and slkColorID is enabled while adding or
    ''' editing; IsSize does the same for size.
    ''' </summary>
    Public Property IsColor As Boolean
    Public Property IsSize As Boolean

    ''' <summary>
    ''' Holds the rows and the binding source shared by the grid, the action bar and the bound
    ''' controls.
    ''' </summary>
    Private Property List As New CL_clsItemBar

    Private Sub IniGrid()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        Dim slkLocal As New CL_slkLocalList
        With slkLocal
            .Search = slkLocalID
            .DataSet(JS_dtLocal.Copy)
        End With

        Dim slkColor As New CL_slkItemColor
        With slkColor
            .Search = slkColorID
            .DataSet(JS_dtColor.Copy)
        End With

        Dim slkSize As New CL_slkItemSize
        With slkSize
            .Search = slkSizeID
            .DataSet(JS_dtSize.Copy)
        End With

        ' The header boxes show the values passed in and are not bound to List.
        txtItemID.Text = ItemID
        txtItemName1.Text = ItemName1
        txtUMID1.Text = UMID1
    End Sub

    ''' <summary>
    ''' Called on load and after save, delete or undo, so undo drops unsaved edits by reloading from
    ''' ItemID.
    ''' </summary>
    Private Sub DataLoad()
        List.ItemID = ItemID
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    ''' <summary>
    ''' Runs once from Me_Load; a second call would bind the same control property twice and throw.
    ''' </summary>
    Private Sub DataBind()
        txtBarcode.DataBindings.Add(New Binding("Text", List.ListBind, "Barcode", True))
        slkColorID.DataBindings.Add(New Binding("Text", List.ListBind, "ColorID", True))
        slkSizeID.DataBindings.Add(New Binding("Text", List.ListBind, "SizeID", True))
        nudPackQty.DataBindings.Add(New Binding("Value", List.ListBind, "PackQty", True))
        txtRemark.DataBindings.Add(New Binding("Text", List.ListBind, "Remark", True))
    End Sub

    ''' <summary>
    ''' Returns False at the first failed check, so later checks are skipped; ListWrite is called
    ''' before any check.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()

        If JS_ErrorValidate(nudPackQty, "") Then Return False

        If IsColor Then
            If JS_ErrorValidate(slkColorID, "") Then Return False
        End If

        If IsSize Then
            If JS_ErrorValidate(slkSizeID, "") Then Return False
        End If

        ' With an existing match, an empty barcode puts the error on txtItemID, otherwise on
        ' txtBarcode; the icon alignment is set on txtBarcode either way.
        If List.ListExists = True Then
            If txtBarcode.Text.Equals("") Then
                JS_ErrorPro.SetIconAlignment(txtBarcode, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtItemID, "Quy cách này đã có mã vạch.")
            Else
                JS_ErrorPro.SetIconAlignment(txtBarcode, ErrorIconAlignment.MiddleLeft)
                JS_ErrorPro.SetError(txtBarcode, "Mã vạch bị trùng.")
            End If
            Return False
        End If

        ' An empty box is filled from ListGet before the length test, so the fetched value must
        ' also be 13 characters; "893123" (6 characters) is rejected with a message.
        If txtBarcode.Text.Equals("") Then txtBarcode.Text = List.ListGet()

        ''Kiểm tra mã vạch có đúng định dạng chưa?
        If txtBarcode.Text.Length <> 13 Then
            JS_MsgBox("Mã vạch phải đúng định dạng EAN13")
            Return False
        End If

        Return True
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniGrid()
        DataLoad()
        DataBind()

        ' The location lookup and its label show only when SetupAD.CZID equals "TDP".
        slkLocalID.Visible = SetupAD.CZID.Equals("TDP")
        lblLocal.Visible = slkLocalID.Visible
    End Sub

    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        nudPackQty.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        nudPackQty.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        With List
            If .ListSave() = True Then DataLoad()
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() = True Then DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' Filtering is allowed only in modes 0 and 1, printing only in mode 1, and color and size
        ' only in modes 2 and 3 for items that use them.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        optPrint.Enabled = (iStatus = 1)
        slkColorID.Enabled = IsColor AndAlso iStatus > 1
        slkSizeID.Enabled = IsSize AndAlso iStatus > 1
        If iStatus = 3 Then txtBarcode.Enabled = False
        If iStatus = 1 Then
            ' Back in browse mode the label count resets to 3 and the location is cleared.
            nudLabel.EditValue = 3
            slkLocalID.Text = ""
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickPrint
        Dim Para As New Libs.JS_ParaFR With {.ReportID = "CLIB"}
        With Para
            .iReport = nudLabel.Value
            .EntryID = slkLocalID.Text
            .OptionText = txtRemark.Text
        End With
        List.ListPrint(Para)
    End Sub

    Private Sub slkLocalID_EditValueChanged(sender As Object, e As EventArgs) Handles slkLocalID.EditValueChanged
        ' Choosing a location copies its text into the remark, which is bound to the current row
        ' and also sent as OptionText when printing.
        txtRemark.Text = slkLocalID.Text
    End Sub

    Private Sub btnGet_Click(sender As Object, e As EventArgs)
        txtBarcode.Text = List.ListGet()
    End Sub
End Class
