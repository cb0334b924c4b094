' Opens a module's screens from menu IDs and captures the text of its forms. CB_MenuMdi maps a
' menu ID to a new form, shows it as a child of the main window and logs the run. If a matching
' form is already open, it disposes the new instance instead. LangGet loads the Welvotro.CB
' assembly and creates each direct JS_Form subclass once, so each form can save its text. With
' Option Compare Text, the Select Case on MenuID ignores case, so "cp" still opens the voucher
' form.
Option Compare Text

Public Module CB_Menu
#Region "Menu"
    Public Sub CB_MenuMdi(ByVal _Allow As Libs.JS_MenuAllow)
        Dim frm As Libs.JS_Form = Nothing
        Select Case _Allow.MenuID
            Case "CP", "CR", "BP", "BR"
                ' The four voucher kinds share one form class, but the name gets the menu ID as a
                ' suffix. For example, "BP" gives CB_frmVoucherBP, so the open-form check treats
                ' each kind as a separate window.
                frm = New CB_frmVoucher With {
                    .Name = "CB_frmVoucher" & _Allow.MenuID
                }
            Case "DP"
                frm = New CB_frmRequire With {
                    .Name = "CB_frmRequireDP"
                }
            Case "DR"
                frm = New CB_frmRequire With {
                    .Name = "CB_frmRequireDR"
                }
            Case "CBAJ"
                frm = New CB_frmEvaluate
            Case "CB01"
                frm = New CB_rptTranR
            Case "CB02"
                frm = New CB_rptTranP
            Case "CB03"
                frm = New CB_rptTranz
            Case "CB04"
                frm = New CB_rptTranPR
            Case "CB05"
                frm = New CB_rptProjPR
            Case "CB11"
                frm = New CB_rptLedger
            Case "CB19"
                frm = New CB_rptTrial
            Case "CB59"
                frm = New CB_rptAnalysis
            Case "CB81"
                frm = New CB_rptDPTrial
            Case "CB82"
                frm = New CB_rptDRTrial
        End Select

        ' An unknown menu ID leaves frm as Nothing, so nothing opens and the sub returns after a
        ' 100 ms pause.
        If frm Is Nothing Then
            Threading.Thread.Sleep(100)
            Exit Sub
        Else
            ' The new instance was never shown, so it is only disposed here. Which form stays open
            ' depends on JS_IsOpenedForm.
            If Libs.JS_Funs.JS_IsOpenedForm(frm.Name, _Allow) Then
                Libs.JS_Funs.JS_WaitFormClose()
                frm.Dispose()
            Else
                With frm
                    .MenuAllow = _Allow
                    .MdiParent = Libs.JS_Common.JS_MainForm
                    .Show()
                End With
                ' The run is logged only when a new form is actually shown. A rejected duplicate
                ' or an unknown ID writes no log entry.
                AP.Func.AP_AuditLog(_Allow.MenuID, "Run", "", "", 0D)
            End If
        End If
    End Sub
#End Region

#Region "LangGet"
    Public Sub LangGet()
        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.Load("Welvotro.CB")
        Dim aryType As Type() = assem.GetTypes
        For Each _Type As Type In aryType
            ' The check compares the direct base type only, so a form that inherits through
            ' another form class is skipped.
            If _Type.BaseType = GetType(Libs.JS_Form) Then
                Try
                    Using _Form As Libs.JS_Form = TryCast(Activator.CreateInstance(Type.GetType(_Type.FullName)), Libs.JS_Form)
                    With _Form.Lang
                        .GetText(_Form)
                        ' Return leaves the whole sub, not just this form, so one failed delete or
                        ' save stops processing for every later type. An exception only skips the
                        ' current type.
                        If .LangDel() <> True Then Return
                        If .LangSave() <> True Then Return
                    End With
                    _Form.Close()
                    End Using
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
#End Region

End Module
