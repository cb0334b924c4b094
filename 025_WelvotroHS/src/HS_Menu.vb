' Maps HS menu IDs to forms. HS_MenuMdi opens a matching form as an MDI child of the main form and
' hands any other ID to HS_MenuDlg, which runs the modal calculation dialogs. Either path writes
' an audit entry with the menu ID once a form is shown. LangGet walks the Welvotro.HS assembly and
' builds each direct JS_Form subclass to collect and save its text.
Imports Welvotro.AP
Imports Welvotro.Libs

Public Module HS_Menu
    'MenuId Run
    Public Sub HS_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim frm As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            ' HSA and HSG share one form class but get different Names, so the open-form check
            ' treats them as separate windows; HSG also takes its caption from the menu name.
            Case "HSA" : frm = New HS_frmAllowance With {.Name = "HS_frmAllowanceA"}
            Case "HSG" : frm = New HS_frmAllowance With {.Name = "HS_frmAllowanceG", .Text = _MenuAllow.MenuName}
            Case "HSP" : frm = New HS_frmPayment
            Case "HSB" : frm = New HS_frmBonusYear
            Case "HSV" : frm = New HS_frmAdvanceEdit
            Case "HSL" : frm = New HS_frmLoan
            Case "HS31" : frm = New HS_rptSalarySumM
            Case "HS32" : frm = New HS_rptSalarySumY
            Case "HS33" : frm = New HS_rptSalaryTime
            Case "HS34" : frm = New HS_rptSalaryItem
            Case "HS35" : frm = New HS_rptSalaryBoth
            Case "HS36" : frm = New HS_rptSalaryCard
            Case "HS37" : frm = New HS_rptSalaryPay
            Case "HS40" : frm = New HS_rptSalaryDebt
            Case "HS41" : frm = New HS_rptAllowanceA
            Case "HS42" : frm = New HS_rptSalaryPay
            Case "HS69" : frm = New HS_rptBonusYear
            Case "HS81" : frm = New HS_rptAllowanceG
            Case "HS82" : frm = New HS_rptLoan
            Case "HS87" : frm = New HS_rptAnalysisCost
            Case "HS88" : frm = New HS_rptAnalysisItem
            Case "HS89" : frm = New HS_rptAnalysisSala

            ' The dialog runs while frm stays Nothing, so the check below exits after it returns.
            Case Else
                '似乎没有窗体打开则是对话框
                HS_MenuDlg(_MenuAllow)
        End Select

        If frm Is Nothing Then
            System.Threading.Thread.Sleep(100)
            Exit Sub
        End If

        ' A duplicate instance is disposed instead of shown; otherwise MenuAllow is set before
        ' Show so the form can read it.
        If JS_IsOpenedForm(frm.Name, _MenuAllow) Then
            JS_WaitFormClose()
            frm.Dispose()
        Else
            With frm
                .MenuAllow = _MenuAllow
                .MdiParent = JS_Common.JS_MainForm
                .Show()
            End With

            '记录日志
            AP.Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0)
        End If
    End Sub

    Private Sub HS_MenuDlg(_MenuAllow As JS_MenuAllow)
        Dim frm As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case "HS92" : frm = New HS_frmAllowance_Calc
            Case "HS93" : frm = New HS_frmAdvance_Calc
            Case "HS94" : frm = New HS_frmPayment_Calc
            Case "HS95" : frm = New HS_frmBonusYear_Calc
            ' HS99 and HS98 open the same form class and differ only in the MenuAllow passed.
            Case "HS99" : frm = New HS_frmMaster_Calc
            Case "HS98" : frm = New HS_frmMaster_Calc
            Case Else
        End Select

        If frm Is Nothing Then
            System.Threading.Thread.Sleep(100)
        Else
            With frm
                .MenuAllow = _MenuAllow
                ' ShowDialog blocks, so the audit entry is written only after the dialog closes.
                .ShowDialog(JS_Common.JS_MainForm)
            End With

            '记录日志
            AP.Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0)
        End If
    End Sub

    Public Sub LangGet()
        Dim _myAssembly As Reflection.Assembly
        Dim _myTypes() As Type

        _myAssembly = Reflection.Assembly.Load("Welvotro.HS")
        _myTypes = _myAssembly.GetTypes

        For Each _myType As Type In _myTypes
            If _myType.BaseType Is GetType(JS_Form) Then
                Try
                    Dim _frm As JS_Form
                    ' The empty Catch below swallows any failure here, including a null instance,
                    ' and the loop moves on to the next type.
                    _frm = TryCast(Activator.CreateInstance(Type.GetType(_myType.FullName)), JS_Form)

                    With _frm.Lang
                        .GetText(_frm)
                        ' A failed delete or save ends the whole scan, not just this form.
                        If Not .LangDel Then Exit Sub
                        If Not .LangSave Then Exit Sub
                    End With

                    _frm.Close()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
