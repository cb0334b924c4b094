' Drives a weighing entry form that converts an item's quantities between its three units of
' measure whenever one of them is KG, keeps net weight in step with gross, pack and quantitative
' edits, filters lookup lists and saves, prints or closes. The flow is: Load reads the user's
' Setup and clears the item. Shown connects and Closing disconnects. Picking an item sets the unit
' labels that ItemCalc and QtyUM_ValueChanged branch on. Setup is shared state: Load fills it, the
' setup dialog reloads it, and its IsPause2 flag gates pausing.
Option Compare Text

Imports DevExpress.Data.Filtering
Imports Welvotro.Libs

Partial Public Class SS_frmIdentityWAdd
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Fills in the non-KG quantity fields from the KG field using the selected item's Factor1 and
    ''' Factor3 and its decimal-place columns. Factor1 always links UM1 and UM2, and Factor3 always
    ''' links UM1 and UM3. The first KG label found picks the branch. With no KG unit, nothing is
    ''' converted.
    ''' </summary>
    Private Sub ItemCalc()
        If slkItemID.Text.Equals("") Then Exit Sub
        ' NetWeight runs before the conversions, so any value it writes is what they read.
        NetWeight()
        'UnitMID
        Dim drItem = slkItemID.GetRowByKeyValue(slkItemID.Text)
        If drItem Is Nothing Then Exit Sub
        With drItem
            If lblUMID1.Text.ToUpper.Equals("KG") Then
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then
                    ' Example: UM1 is KG, Factor1 = 0.5, nudQtyUM1 = 10 and iDecUM2 = 2, so
                    ' nudQtyUM2 becomes Math.Round(5.0, 2) = 5.00.
                    nudQtyUM2.Value = Math.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
                End If
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then
                    nudQtyUM3.Value = Math.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))
                End If
            ElseIf lblUMID2.Text.ToUpper.Equals("KG") Then
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then
                    ' UM1 is derived by division here, so a zero factor yields 0 instead of a
                    ' divide-by-zero.
                    If .Item("Factor1") <> 0 Then
                        nudQtyUM1.Value = Math.Round(nudQtyUM2.Value / .Item("Factor1"), .Item("iDecUM1"))
                    Else
                        nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID3.Text.ToUpper.Equals("KG") Then
                    ' Uses the UM1 value just computed above, so UM3 follows UM2 through UM1.
                    nudQtyUM3.Value = Math.Round(nudQtyUM1.Value * .Item("Factor3"), .Item("iDecUM3"))
                End If
            ElseIf lblUMID3.Text.ToUpper.Equals("KG") Then
                If Not lblUMID1.Text.ToUpper.Equals("KG") Then
                    If .Item("Factor3") <> 0 Then
                        nudQtyUM1.Value = Math.Round(nudQtyUM3.Value / .Item("Factor3"), .Item("iDecUM1"))
                    Else
                        nudQtyUM1.Value = 0
                    End If
                End If
                If Not lblUMID2.Text.ToUpper.Equals("KG") Then
                    nudQtyUM2.Value = Math.Round(nudQtyUM1.Value * .Item("Factor1"), .Item("iDecUM2"))
                End If
            End If
        End With
    End Sub

#Region "Common"

    ''' <summary>
    ''' Its IdentityID is printed after a successful save.
    ''' </summary>
    Private List As SS_clsIdentityList
    ''' <summary>
    ''' Read on Load and again after the setup dialog. Its IsPause2 gates pausing from F3 and
    ''' btnStop.
    ''' </summary>
    Private Setup As SS_clsSetup
    ''' <summary>
    ''' Returned as the form's result when the action bar's close is clicked.
    ''' </summary>
    Private DlgResult As DialogResult

#End Region

#Region "Form Events"

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Paired with DisConnected in Me_Closing.
        SetConnected()
        slkItemID.Focus()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuAllow.MenuID = "SSW"
        ' The user ID must be set before DataGet so the settings loaded belong to that user.
        Setup.UserID = JS_LoginID
        Setup.DataGet()
        'SetUp
        IniForm()
        ItemClear()
        SaveEnable()
        btnStop.Enabled = Setup.IsPause2
    End Sub

    Private Sub Me_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        DisConnected()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.F2
                Pausing(False)
            Case Keys.F3
                ' Pausing is allowed only when Setup permits it. After pausing, focus moves to
                ' gross weight for manual entry.
                If Not Setup.IsPause2 Then Exit Sub
                Pausing(True)
                nudKgGross.Focus()
            Case Keys.F5

            Case Keys.F6
                slkItemID.Focus()
            Case Keys.F11

            Case Keys.F4

        End Select
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ' Each tick reads from ComReceived, then lets pending window messages run so the form
        ' stays responsive.
        ComReceived()
        Application.DoEvents()
    End Sub

#End Region

#Region "Buttons Events"

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Pausing(False)
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        If Not Setup.IsPause2 Then Exit Sub
        Pausing(True)
    End Sub

#End Region

#Region "Calc"

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        ItemCalc()
    End Sub

#End Region

#Region "Quantity"

    Private Sub nudGrossWKG_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgGross.EditValueChanged
        ' Gross edits recalculate net weight only once an item is chosen. The pack and
        ' quantitative handlers below recalculate unconditionally.
        If slkItemID.Text.Equals("") Then Exit Sub
        NetWeight()
    End Sub

#End Region


#Region "nudKgPack_EditValueChanged"
    Private Sub nudKgPack_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack.EditValueChanged
        NetWeight()
    End Sub

    Private Sub nudKgPack12_EditValueChanged(sender As Object, e As EventArgs) Handles nudKgPack1.EditValueChanged, nudKgPack2.EditValueChanged
        ' Total pack weight is the sum of the two pack parts. Assigning it raises nudKgPack's
        ' handler, which recalculates net weight.
        nudKgPack.Value = nudKgPack1.Value + nudKgPack2.Value
    End Sub
#End Region

#Region "nudQtyUM_ValueChanged"

    Private Sub QtyUM_ValueChanged(sender As Object, e As EventArgs) Handles nudQtyUM1.ValueChanged, nudQtyUM2.ValueChanged, nudQtyUM3.ValueChanged
        SaveEnable()
        ' Dispatches on the sending control's name. Any other quantity field whose unit label
        ' matches the edited one gets the same value, and each such assignment raises this handler
        ' again for that field.
        Select Case sender.Name
            Case nudQtyUM1.Name
                ' KG fields are excluded because ItemCalc derives the other units from them
                ' through factors rather than copying.
                If lblUMID1.Text.ToUpper.Equals("KG") Then Exit Sub
                If lblUMID2.Text.Equals(lblUMID1.Text) Then nudQtyUM2.Value = nudQtyUM1.Value
                If lblUMID3.Text.Equals(lblUMID1.Text) Then nudQtyUM3.Value = nudQtyUM1.Value
            Case nudQtyUM2.Name
                If lblUMID2.Text.ToUpper.Equals("KG") Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID2.Text) Then nudQtyUM1.Value = nudQtyUM2.Value
                If lblUMID3.Text.Equals(lblUMID2.Text) Then nudQtyUM3.Value = nudQtyUM2.Value
            Case nudQtyUM3.Name
                If lblUMID3.Text.ToUpper.Equals("KG") Then Exit Sub
                If lblUMID1.Text.Equals(lblUMID3.Text) Then nudQtyUM1.Value = nudQtyUM3.Value
                If lblUMID2.Text.Equals(lblUMID3.Text) Then nudQtyUM2.Value = nudQtyUM3.Value
        End Select
    End Sub

    Private Sub nudQuantitative_EditValueChanged(sender As Object, e As EventArgs) Handles nudQuantitative.EditValueChanged
        NetWeight()
    End Sub

#End Region

#Region "Item"

    Private Sub slkItemID_Validated(sender As Object, e As EventArgs) Handles slkItemID.Validated
        Dim dr = slkItemID.GetRowByKeyValue(slkItemID.Text)
        If dr Is Nothing Then Exit Sub
        txtItemName1.Text = dr.Item("ItemName1")
        lblUMID1.Text = dr.Item("UMID1")
        lblUMID2.Text = dr.Item("UMID2")
        lblUMID3.Text = dr.Item("UMID3")
        chkIsAbc.Checked = dr.Item("IsAbc")
        slkAbcID.Enabled = chkIsAbc.Checked
        ' Quantity fields in KG are disabled so they are set only by calculation, not by typing.
        nudQtyUM1.Enabled = Not lblUMID1.Text.ToUpper.Equals("KG")
        nudQtyUM2.Enabled = Not lblUMID2.Text.ToUpper.Equals("KG")
        nudQtyUM3.Enabled = Not lblUMID3.Text.ToUpper.Equals("KG")
        If Not chkIsAbc.Checked Then slkAbcID.Text = ""
    End Sub

#End Region

#Region "Local"

    Private Sub slkLocalID_BeforePopup(sender As Object, e As EventArgs) Handles slkLocalID.BeforePopup
        ' Limits the location list to the store chosen in cmbStoreID at the moment the popup
        ' opens. The value is passed as a criteria parameter rather than spliced into the text.
        slkLocalID.Filter = CriteriaOperator.Parse("StoreID = ?", cmbStoreID.Text)
    End Sub

#End Region

#Region "Employee"

#Region "Filter"
    Private Sub slkEmp1ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp1ID.BeforePopup
        ' All four employee lookups use the same filter, showing only employees whose DepartID3
        ' matches the selected department.
        slkEmp1ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", slkDepartID.Text)
    End Sub

    Private Sub slkEmp2ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp2ID.BeforePopup
        slkEmp2ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", slkDepartID.Text)
    End Sub

    Private Sub slkEmp3ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp3ID.BeforePopup
        slkEmp3ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", slkDepartID.Text)
    End Sub

    Private Sub slkEmp4ID_BeforePopup(sender As Object, e As EventArgs) Handles slkEmp4ID.BeforePopup
        slkEmp4ID.Filter = CriteriaOperator.Parse("DepartID3 = ?", slkDepartID.Text)
    End Sub
#End Region

#End Region

#Region "Setup"

    Private Sub grbOrder_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grbOrder.CustomButtonClick
        'Kiểm tra quyền...
        Dim allow As New JS_MenuAllow
        With allow
            .MenuID = "ADS"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
            If Not .IsRun Then
                JS_MsgBox("Anh/Chị không có quyền sử dụng chức năng này.")
                Exit Sub
            End If
        End With
        'Sau khi xong quyền
        Dim frmSetup As New SS_frmSetup1 With {.MenuAllow = allow}
        frmSetup.ShowDialog()
        ' Reloads settings after the dialog closes so later checks of Setup use the edited values.
        Setup.DataGet()
    End Sub

#End Region

#Region "ActionBar"

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The button stays disabled during the save so it cannot be run twice. Any exception is
        ' shown to the user, and the button is always re-enabled.
        JS_ActionBar1.AddEnable = False
        Try
            SaveAndNew()
        Catch ex As Exception
            JS_MsgBox(ex.Message)
        End Try
        JS_ActionBar1.AddEnable = True
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = False
        Try
            ' Printing and the OK result happen only when IdentitySave reports success. Setting
            ' DialogResult closes the form when it is shown as a dialog.
            If IdentitySave() Then
                Print(List.IdentityID)
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            JS_MsgBox(ex.Message)
        End Try
        JS_ActionBar1.SaveEnable = True
    End Sub

    Private Sub JS_ActionBar1_ClickClose(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickClose
        ' Closes with whatever result DlgResult currently holds.
        DialogResult = DlgResult
    End Sub

#End Region


End Class
