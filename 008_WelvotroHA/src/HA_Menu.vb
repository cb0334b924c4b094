' Maps menu IDs to the HA module's forms and opens them. HA_MenuMdi opens list and report forms as
' MDI children of JS_MainForm and passes any ID it does not match to HA_MenuDlg, which opens
' calculation forms as modal dialogs. An audit entry is written through Func.AP_AuditLog only when
' a form is actually shown. LangGet separately creates each form in the Welvotro.HA assembly and
' runs its Lang GetText, LangDel and LangSave steps.
Imports DevExpress.XtraEditors
Imports System.Reflection
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.AP

Public Module HA_Menu

    Public Sub HA_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)


        Dim Frm As JS_Form = Nothing

        ' Each matched ID creates a new form instance before the check for an already open form.
        Select Case _MenuAllow.MenuID

            Case "HAS" : Frm = New HA_frmShiftList     ' 排班表
            Case "HAP" : Frm = New HA_frmPayment       ' 薪資發放

            Case "HA41" : Frm = New HA_rptScanSheet    ' 出勤掃描單
            Case "HA51" : Frm = New HA_rptTimeSheet1   ' 員工工時統計(出缺勤統計單)
            Case "HA52" : Frm = New HA_rptTimeSheet2   ' 員工工時統計(班表)
            Case "HA58" : Frm = New HA_rptTimeDiff     ' 考勤表
            Case "HA61" : Frm = New HA_rptSalaryTime   ' 加班時數單
            Case "HA62" : Frm = New HA_rptSalaryItem   ' 加給明細單
            Case "HA63" : Frm = New HA_rptSalaryBoth   ' 薪資單(時數+加給)
            Case "HA64" : Frm = New HA_rptAllowanceA   ' 津貼單
            Case "HA65" : Frm = New HA_rptPitSheet     ' 扣押單
            Case "HA71" : Frm = New HA_rptSalarySumM   ' 薪資總表[月]
            Case "HA72" : Frm = New HA_rptSalarySumY   ' 年度薪資總表
            Case "HA75" : Frm = New HA_rptSalaryCard   ' 規費相關
            Case "HA73" : Frm = New HA_rptPaymentB     ' 薪資發放表
            Case "HA74" : Frm = New HA_rptPaymentC     ' 獎金發放單
            Case "HA77" : Frm = New HA_rptPaymentD     ' 離職結算金
            Case "HA76" : Frm = New HA_rptSalaryDiff   ' 薪資異動單

            Case Else
                ' An ID not matched here leaves Frm as Nothing, so after the dialog path returns
                ' this method ends in the Sleep branch. For example, "HAZ1" shows
                ' HA_frmMaster1_Calc modally and then sleeps 100 ms.
                HA_MenuDlg(_MenuAllow)
        End Select

        If Frm IsNot Nothing Then

            ' If a form with this name is already open for the menu entry, the new instance is
            ' disposed without being shown and no audit entry is written.
            If JS_IsOpenedForm(Frm.Name, _MenuAllow) Then

                JS_WaitFormClose()

                Frm.Dispose()

            Else
                With Frm
                    .MenuAllow = _MenuAllow
                    .MdiParent = JS_MainForm
                    .Show()
                End With

                ' 記錄LOG
                Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0)
            End If


        Else
            System.Threading.Thread.Sleep(100)

        End If

    End Sub


    Private Sub HA_MenuDlg(ByVal _MenuAllow As JS_MenuAllow)
        Dim Frm As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case "HAZ1" : Frm = New HA_frmMaster1_Calc
            Case "HAZ2" : Frm = New HA_frmMaster2_Calc
            Case "HAZ3" : Frm = New HA_frmAllowance_Calc
            Case "HAZ4" : Frm = New HA_frmPit_Calc

        End Select


        If Frm IsNot Nothing Then
            With Frm
                .MenuAllow = _MenuAllow
                ' ShowDialog blocks until the user closes the form, so the audit entry below is
                ' written only after that.
                .ShowDialog(JS_MainForm)

            End With

            ' 記錄LOG
            Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0)

        Else
            System.Threading.Thread.Sleep(100)

        End If
    End Sub


    Public Sub LangGet()

        Dim Asm As Assembly = Assembly.Load("Welvotro.HA")
        Dim Type As Type
        For Each Type In Asm.GetTypes
            ' Only types whose direct base class is JS_Form qualify. Forms that derive from a
            ' subclass of JS_Form are skipped.
            If Type.BaseType Is GetType(JS_Form) Then
                Dim Frm As JS_Form = Nothing
                Try

                    ' If the type lookup by full name or the constructor fails, the empty Catch
                    ' swallows the exception and the loop moves to the next type.
                    Frm = TryCast(Activator.CreateInstance(System.Type.GetType(Type.FullName)), JS_Form)
                    With Frm.Lang
                        .GetText(Frm)

                        ' A False result from LangDel or LangSave stops the whole scan, not just
                        ' this form. Finally still disposes the current instance.
                        If Not .LangDel() Then Exit Sub
                        If Not .LangSave() Then Exit Sub

                    End With

                    Frm.Close()


                Catch ex As Exception

                Finally
                    If Frm IsNot Nothing Then Frm.Dispose()
                End Try
            End If

        Next

    End Sub

End Module
