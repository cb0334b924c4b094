' Fills the item grid with material rows from one of three sources (MO, IS or CLR), runs a
' quantity calculation on every row, binds the grid and switches to the detail tab. It also builds
' report parameters from a grid row's menu. All three loaders share the List and CalcIM objects.
' Each loader shows a wait form, and any runtime error jumps to EndProc, where the wait form is
' closed before the error message appears.
Option Compare Text

Imports Welvotro.MM
Imports Welvotro.Libs

Partial Public Class OM_frmMaterialOE
    Inherits JS_Form

    ''' <summary>
    ''' Holds ItemData and ItemBind, which every loader fills and then binds to dgcItem.
    ''' </summary>
    Private WithEvents List As New MM_clsMaterial
    Private WithEvents CalcIM As New IM_Calc

    Private Sub MO_Load()
        On Error GoTo EndProc
        JS_WaitFormShow()

        Dim rowDR As DataRow
        rowDR = List.ItemMO_Get
        ' With no row returned, the text boxes keep their earlier values and InfoIS_Get loads with
        ' those.
        If rowDR Is Nothing = False Then
            txtMOID.Text = rowDR.Item("MOID")
            txtISID.Text = rowDR.Item("RSID")
        End If

        ' Passes the IS ID first and the MO ID second, reading both from the text boxes. This
        ' fills List.ItemData for the loop below.
        List.InfoIS_Get(txtISID.Text, txtMOID.Text)

        For Each rowDR In List.ItemData.Rows
            With rowDR
                ' Each row is recalculated on the "QtyUM1" column before binding, so the grid
                ' shows the computed quantities.
                CalcIM.CalcQty(rowDR, "QtyUM1")
            End With
        Next
        dgcItem.DataSource = List.ItemBind

        tabDetail.SelectedTabPage = pageDetail
EndProc:
        ' EndProc is reached after success too. In that case Err.Number is 0, sErr stays empty and
        ' no message box appears.
        Dim sErr As String = ""
        If Err.Number <> 0 Then sErr = Err.Description
        JS_WaitFormClose()
        If sErr <> "" Then MsgBox(sErr)
    End Sub

    Private Sub IS_Load()
        On Error GoTo EndProc
        JS_WaitFormShow()

        Dim rowDR As DataRow
        rowDR = List.ItemIS_Get
        If rowDR Is Nothing = False Then
            txtMOID.Text = rowDR.Item("MOID")
            txtISID.Text = rowDR.Item("RSID")
        End If

        List.InfoIS_Get(txtISID.Text, txtMOID.Text)

        For Each rowDR In List.ItemData.Rows
            With rowDR
                CalcIM.CalcQty(rowDR, "QtyUM1")
            End With
        Next
        dgcItem.DataSource = List.ItemBind

        tabDetail.SelectedTabPage = pageDetail
EndProc:
        Dim sErr As String = ""
        If Err.Number <> 0 Then sErr = Err.Description
        JS_WaitFormClose()
        If sErr <> "" Then MsgBox(sErr)
    End Sub

    Private Sub CLR_Load()
        On Error GoTo EndProc
        JS_WaitFormShow()

        ' Unlike the MO and IS loaders, this one takes no IDs from the text boxes.
        List.ItemCLR_Get()
        For Each rowDR As DataRow In List.ItemData.Rows
            With rowDR
                CalcIM.CalcQty(rowDR, "QtyUM1")
            End With
        Next
        dgcItem.DataSource = List.ItemBind

        tabDetail.SelectedTabPage = pageDetail
EndProc:
        Dim sErr As String = ""
        If Err.Number <> 0 Then sErr = Err.Description
        JS_WaitFormClose()
        If sErr <> "" Then MsgBox(sErr)
    End Sub

    Private Sub dgvItem_MenuClick(sender As Object, e As EventArgs) Handles dgvItem.MenuClick
        Dim rowDR As DataRow
        Const iRe As Integer = 1

        ' A negative row index means there is no data row, so no report is built.
        If sender.RowIndex < 0 Then Exit Sub
        rowDR = dgvItem.GetDataRow(sender.RowIndex)

        Dim paraDR As New JS_ParaFR
        With paraDR
            .ReportID = sender.Tag
            .SessionID = JS_NewID()

            'Condition
            .BranchID = "%"
            .PeriodID = JS_PeriodID
            .SOID = "%"
            .MOID = "%"
            .ObjectID = "%"
            .StageID = "%"
            .ItemID = rowDR.Item("ItemID")
            .ColorID = rowDR.Item("ColorID")
            .SizeID = rowDR.Item("SizeID")
            .AbcID = rowDR.Item("AbcID")

            'Option
            .iData = 1
            ' iRe supplies both iReport and iReturn.
            .iReport = iRe
            .iFilter = 0
            .iReturn = iRe

            'Sort
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False

            'Print
            .CanPrt = MenuAllow.IsPrt
            ' For example, a form titled "Material" and an ItemID of "A1" give "Material: A1".
            .OptionText = Me.Text & ": " & .ItemID
        End With

        ' Only the "MM83" tag prints anything. Any other tag builds paraDR and then does nothing
        ' with it.
        Select Case sender.Tag
            Case "MM83" : MM_Print.MOBalM(paraDR)
        End Select

    End Sub

End Class
