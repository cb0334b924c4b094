' Translates the captions of a JS_Form or a user control from rows stored per form, and gathers
' those captions back into rows to save. SetText loads the form's rows into LangData through
' JS_SVR, then LangLoop walks the control tree and hands each captioned control to LangSet2.
' LangSet2 keeps the design text in Text1, takes Text2 from the matching row and shows it unless
' JS_LangID is VN. GetText runs SetText, empties LangData and walks again with LangGet2, so each
' captioned control adds one row. LangSave and LangDel act on the form last set, so SetText or
' GetText must run first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab

Public Class JS_clsLangForm
    ''' <summary>
    ''' Form whose name keys every lookup and every built row; it is set only by SetText, which
    ''' GetText also calls.
    ''' </summary>
    Private Property Form As JS_Form
    ''' <summary>
    ''' Holds FormName, ContName, CtrlName, Text1 and Text2 columns; the empty table is replaced by
    ''' whatever LangLoad returns.
    ''' </summary>
    Public Property LangData As DataTable = New DataTable

    Private Sub LangLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spLangForm_Get"
            .SqlParaClear()
            .SqlParaAdd("FormName", Form.Name)
            ' Replaces any earlier rows, so each SetText starts from this form's stored rows only.
            LangData = .ReturnDataTable()
        End With
    End Sub

    Public Sub SetText(ByVal frm As JS_Form)
        Form = frm
        LangLoad()
        LangLoop(Form, False)
        ' The form's own caption is matched with ContName and CtrlName both equal to the form
        ' name.
        LangSet2(Form, Form.Name)
    End Sub
    Public Sub SetText(ByVal Uc As DevExpress.XtraEditors.XtraUserControl)
        ' ParentForm is taken as the JS_Form, so the user control must already sit on one; the
        ' form's caption is left alone and direct children use the user control's name as
        ' ContName.
        Form = Uc.ParentForm
        LangLoad()
        LangLoop(Uc, False)
    End Sub

    Public Sub GetText(ByVal frm As JS_Form)
        SetText(frm)
        ' SetText has already put each Text2 on its control, so after clearing, the second walk
        ' rebuilds the rows from the values held on the controls.
        LangData.Rows.Clear()
        LangLoop(Form, True)
        LangGet2(Form, Form.Name)
    End Sub

    Private Sub LangLoop(ByRef _Cont As Object, ByVal _IsGet As Boolean)
        If _Cont Is Nothing Then Exit Sub
        Dim lcContName As String
        ' ContName is the nearest XtraUserControl among the container, its parent and its
        ' grandparent; deeper nesting, or no user control at all, falls back to the form's name.
        If TypeOf _Cont Is JS_Form Then
            lcContName = _Cont.Name
        ElseIf TypeOf _Cont Is DevExpress.XtraEditors.XtraUserControl Then
            lcContName = _Cont.Name
        ElseIf _Cont.Parent IsNot Nothing AndAlso TypeOf _Cont.Parent Is DevExpress.XtraEditors.XtraUserControl Then
            lcContName = _Cont.Parent.Name
        ElseIf _Cont.Parent.Parent IsNot Nothing AndAlso TypeOf _Cont.Parent.Parent Is DevExpress.XtraEditors.XtraUserControl Then
            lcContName = _Cont.Parent.Parent.Name
        Else
            lcContName = Form.Name
        End If

        For Each ocntrol As Object In _Cont.Controls
            ' Grids, navigators, memo edits and find bars are skipped along with everything inside
            ' them.
            If TypeOf ocntrol Is JS_GridControl Then
            ElseIf TypeOf ocntrol Is DataNavigator Then
            ElseIf TypeOf ocntrol Is MemoEdit Then
            ElseIf TypeOf ocntrol Is JS_FindBar Then
            ElseIf ocntrol.HasChildren Then
                ' These editors have inner child controls, but they are neither walked nor
                ' translated.
                If TypeOf ocntrol Is JS_CalcEdit OrElse TypeOf ocntrol Is JS_DateEdit OrElse TypeOf ocntrol Is JS_Combo OrElse TypeOf ocntrol Is JS_TextBox Then
                ElseIf TypeOf ocntrol Is DevExpress.XtraTab.XtraTabControl Then
                    For Each ocntrol2 As XtraTabPage In ocntrol.TabPages
                        If _IsGet Then LangGet2(ocntrol2, lcContName) Else LangSet2(ocntrol2, lcContName)
                        LangLoop(ocntrol2, _IsGet)
                    Next
                    ' Header buttons are not looked up in LangData; a button with a non-empty Tag
                    ' just shows that Tag as its caption.
                    Dim licount As Integer = ocntrol.CustomHeaderButtons.Count - 1
                    For licount2 As Integer = 0 To licount
                        If Not JS_IsNull(ocntrol.CustomHeaderButtons(licount2).Tag, "").Equals("") Then
                            ocntrol.CustomHeaderButtons(licount2).Caption = ocntrol.CustomHeaderButtons(licount2).Tag
                        End If
                    Next
                ElseIf TypeOf ocntrol Is DevExpress.XtraBars.Navigation.TabPane Then
                    For Each ocntrol2 As Object In ocntrol.Pages
                        If _IsGet Then LangGet2(ocntrol2, lcContName) Else LangSet2(ocntrol2, lcContName)
                        LangLoop(ocntrol2, _IsGet)
                    Next
                ElseIf TypeOf ocntrol Is JS_GroupControl Then
                    If _IsGet Then LangGet2(ocntrol, lcContName) Else LangSet2(ocntrol, lcContName)
                    LangLoop(ocntrol, _IsGet)
                ElseIf TypeOf ocntrol Is DevExpress.XtraEditors.SplitContainerControl Then
                    If _IsGet Then LangGet2(ocntrol, lcContName) Else LangSet2(ocntrol, lcContName)
                    LangLoop(ocntrol, _IsGet)
                Else
                    ' Other containers such as panels get no caption of their own, but their
                    ' children are still walked.
                    LangLoop(ocntrol, _IsGet)
                End If
            Else
                If TypeOf ocntrol Is JS_Label Then
                    If _IsGet Then LangGet2(ocntrol, lcContName) Else LangSet2(ocntrol, lcContName)
                ElseIf TypeOf ocntrol Is JS_CheckBox Then
                    If _IsGet Then LangGet2(ocntrol, lcContName) Else LangSet2(ocntrol, lcContName)
                ElseIf TypeOf ocntrol Is JS_Button Then
                    If _IsGet Then LangGet2(ocntrol, lcContName) Else LangSet2(ocntrol, lcContName)
                ElseIf TypeOf ocntrol Is JS_RadioGroup Then
                    ' Each radio item is handled on its own, keyed by its Value because items have
                    ' no Name.
                    Dim licount As Integer = ocntrol.Properties.Items.Count - 1
                    For licount2 As Integer = 0 To licount
                        If _IsGet Then
                            LangGet2(ocntrol.Properties.Items(licount2), lcContName)
                        Else
                            LangSet2(ocntrol.Properties.Items(licount2), lcContName)
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub LangGet2(ByRef _Ctrl As Object, ByVal _ContName As String)  ' 多國語系 GET  '
        LangSet2(_Ctrl, _ContName)   ' 先將原有的存入 '
        ' A control whose Text1 is still empty after LangSet2 adds no row.
        If JS_IsNull(_Ctrl.Text1, "").Equals("") Then Exit Sub
        Dim oRow As DataRow = LangData.NewRow()
        With oRow
            .Item("FormName") = Form.Name
            .Item("ContName") = _ContName
            .Item("Text1") = JS_IsNull(_Ctrl.Text1, "")
            .Item("Text2") = JS_IsNull(_Ctrl.Text2, "")
        End With
        If TypeOf _Ctrl Is DevExpress.XtraEditors.Controls.RadioGroupItem Then
            oRow("CtrlName") = _Ctrl.Value
        Else
            oRow("CtrlName") = _Ctrl.Name
        End If
        LangData.Rows.Add(oRow)
    End Sub

    Private Sub LangSet2(ByRef _Ctrl As Object, ByVal _ContName As String)  ' MultiLanguage   '
        ' Example: a label with Text "A" and empty Text1 gets Text1 "A"; a matching row with Text2
        ' "B" sets Text2 "B" and, outside VN, Text "B"; a later call leaves Text1 as "A".
        If JS_IsNull(_Ctrl.Text, "").Equals("") Then Exit Sub
        If JS_IsNull(_Ctrl.Text1, "").Equals("") Then _Ctrl.Text1 = JS_IsNull(_Ctrl.Text, "")
        Dim lcName As String = ""
        If TypeOf _Ctrl Is DevExpress.XtraEditors.Controls.RadioGroupItem Then
            lcName = _Ctrl.Value
        Else
            lcName = _Ctrl.Name
        End If
        Dim olRows = From row In LangData
                     Let FormName = row.Field(Of String)("FormName"),
                         ContName = row.Field(Of String)("ContName"),
                         CtrlName = row.Field(Of String)("CtrlName"),
                         Text1 = row.Field(Of String)("Text1"),
                         Text2 = row.Field(Of String)("Text2")
                     Where FormName.Equals(Form.Name) AndAlso
                           ContName.Equals(_ContName) AndAlso
                           CtrlName.Equals(lcName)
                     Select Text1, Text2
        ' Only the first matching row counts; with no match Text2 keeps its earlier value.
        If olRows.Count > 0 Then _Ctrl.Text2 = olRows(0).Text2
        ' For VN the caption stays as it is, yet Text2 has still been updated so GetText can save
        ' it.
        If JS_LangID.Equals("VN") Then Exit Sub
        If JS_IsNull(_Ctrl.Text2, "").Equals("") Then Exit Sub
        _Ctrl.Text = _Ctrl.Text2
    End Sub

    Public Function LangDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spLangForm_Del"
            .SqlParaClear()
            .SqlParaAdd("FormName", Form.Name)
            ' Returns whatever ExecNonTrans reports for deleting this form's rows.
            LangDel = .ExecNonTrans()
        End With
    End Function

    Public Function LangSave() As Boolean
        For i As Integer = 0 To LangData.Rows.Count - 1
            If LangData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Rows loaded by LangLoad arrive Unchanged; marking them Added means every non-deleted
            ' row reaches TableSave in the Added state, not only those built by LangGet2.
            If LangData.Rows(i).RowState = DataRowState.Unchanged Then LangData.Rows(i).SetAdded()
            LangData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spLangForm_Save"
            .SqlParaClear()
            ' The last argument binds each parameter to the LangData column of that name, row by
            ' row.
            .SqlParaAdd("@FormName", SqlDbType.VarChar, 50, "FormName")
            .SqlParaAdd("@ContName", SqlDbType.VarChar, 50, "ContName")
            .SqlParaAdd("@CtrlName", SqlDbType.VarChar, 50, "CtrlName")
            .SqlParaAdd("@Text1", SqlDbType.NVarChar, 250, "Text1")
            .SqlParaAdd("@Text2", SqlDbType.NVarChar, 250, "Text2")
            LangSave = .TableSave(LangData)
        End With
    End Function

End Class
