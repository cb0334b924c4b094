' Opens the HR window that matches a menu entry's MenuID. Because of Option Compare Text, the
' Select Case matching ignores case, so "hre" opens the same window as "HRE". HR_MenuMdi shows
' non-modal MDI children. Any ID it does not know goes to HR_MenuDlg, which shows modal dialogs.
' Each path writes one "Run" action log, and only after a window has actually been shown. LangGet
' loads the HR assembly and asks each matching form to collect and store its text.
Option Compare Text
Option Explicit On

Imports DevExpress.XtraBars
Imports Welvotro.AP
Imports Welvotro.Libs

Public Module HR_Menu
    ''' <summary>
    ''' Builds the form first and checks for a duplicate afterwards. The duplicate check is by form
    ''' Name, so the instance must exist before the check can run.
    ''' </summary>
    Public Sub HR_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim objFrm As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "HRE"
                objFrm = New HR_frmEmpList()
            Case "HRA"
                ' HRA and HRG share one form class but get different Names. JS_IsOpenedForm
                ' therefore treats them as two separate windows. HRG also takes its caption from
                ' the menu's name.
                objFrm = New HR_frmAllowance With {.Name = "HR_frmAllowanceA"}
            Case "HRG"
                objFrm = New HR_frmAllowance With {.Name = "HR_frmAllowanceG", .Text = _MenuAllow.MenuName}
            Case "HRM"
                objFrm = New HR_frmMaternity()
            Case "HRFL"
                objFrm = New HR_frmFoodsList()
            Case "HRFU"
                objFrm = New HR_frmFoods()
            Case "HR31"
                objFrm = New HR_rptFoods()
            Case "HR35"
                objFrm = New HR_rptMaternity()
            Case "HR41"
                objFrm = New HR_rptEmpActive()
            Case "HR42"
                objFrm = New HR_rptEmpEnter()
            Case "HR43"
                objFrm = New HR_rptEmpTrial()
            Case "HR44"
                objFrm = New HR_rptEmpTrialDue()
            Case "HR45"
                objFrm = New HR_rptEmpContractDue()
            Case "HR46"
                objFrm = New HR_rptEmpSalaryDue()
            Case "HR47"
                objFrm = New HR_rptEmpSalaryInc()
            Case "HR48"
                objFrm = New HR_rptEmpContractInc()
            Case "HR49"
                objFrm = New HR_rptEmpContractCate()
            Case "HR51"
                objFrm = New HR_rptEmpBank()
            Case "HR61"
                objFrm = New HR_rptEmpPause()
            Case "HR62"
                objFrm = New HR_rptEmpQuited()
            Case "HR63"
                objFrm = New HR_rptEmpInsur()
            Case "HR64"
                objFrm = New HR_rptEmpAcciInsur()
            Case "HR65"
                objFrm = New HR_rptEmpAcciHist()
            Case "HR66"
                objFrm = New HR_rptEmpAddr()
            Case "HR67"
                objFrm = New HR_rptEmpRetire()
            Case "HR71"
                objFrm = New HR_rptEmpSeniority()
            Case "HR72"
                objFrm = New HR_rptEmpBirthday()
            Case "HR73"
                objFrm = New HR_rptEmpFamily()
            Case "HR74"
                objFrm = New HR_rptEmpAllowance()
            Case "HR76"
                objFrm = New HR_rptEmpPunish()
            Case "HR77"
                objFrm = New HR_rptEmpUniform()
            Case "HR79"
                objFrm = New HR_rptEmpCount()
            Case "HR80"
                objFrm = New HR_rptViewChange()
            Case "HRV1"
                objFrm = New HR_frmViewCheck1()
            ' HR_MenuDlg logs its own run and leaves objFrm as Nothing here, so the check below
            ' returns without logging a second time.
            Case Else
                HR_MenuDlg(_MenuAllow)
        End Select

        If objFrm Is Nothing Then
            ' A 100 ms pause happens both after a dialog has closed and when the ID is unknown.
            Threading.Thread.Sleep(100)
            Return
        End If

        ' If a window with this Name is already open, the newly built duplicate is disposed and
        ' never shown.
        If JS_IsOpenedForm(objFrm.Name, _MenuAllow) Then
            JS_WaitFormClose()
            objFrm.Dispose()
            Return
        End If

        With objFrm
            ' MenuAllow and MdiParent are set before Show, so the form's Load handlers already see
            ' both values.
            .MenuAllow = _MenuAllow
            .MdiParent = JS_MainForm
            .Show()
        End With
        Dim _ParaFR As New JS_ParaFR With {.MenuID = _MenuAllow.MenuID, .CustomText = "Run", .OptionText = "Run"}
        Call Func.YY_ActionLogs(_ParaFR)
    End Sub

    ''' <summary>
    ''' Only "HRF" is handled here. ShowDialog blocks until the dialog closes, so the action log is
    ''' written after the user finishes with it.
    ''' </summary>
    Private Sub HR_MenuDlg(_MenuAllow As JS_MenuAllow)
        Dim objFrm As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "HRF"
                objFrm = New HR_frmFoodsCalc()
        End Select

        If objFrm Is Nothing Then
            Threading.Thread.Sleep(100)
            Return
        End If

        With objFrm
            .MenuAllow = _MenuAllow
            ' The form is given an owner instead of an MDI parent, because a modal form cannot be
            ' an MDI child.
            .ShowDialog(JS_MainForm)
        End With
        Dim _ParaFR As New JS_ParaFR With {.MenuID = _MenuAllow.MenuID, .CustomText = "Run", .OptionText = "Run"}
        Call Func.YY_ActionLogs(_ParaFR)
    End Sub

    Public Sub LangGet()
        Dim asm As Reflection.Assembly = Reflection.Assembly.Load("Welvotro.HR")
        For Each thistype In asm.GetTypes()
            ' BaseType compares only the direct base class. A form that inherits from another
            ' JS_Form subclass is not visited.
            If thistype.BaseType Is GetType(JS_Form) Then
                ' The Try block catches any type that throws while being created or processed.
                ' Such a type is skipped and the loop goes on to the next one.
                Try
                    ' Activator.CreateInstance的参数是类的全名称，包括名字空间
                    Dim obj As JS_Form = TryCast(Activator.CreateInstance(Type.GetType(thistype.FullName)), JS_Form)
                    With obj.Lang
                        .GetText(obj)
                        ' If LangDel or LangSave returns False, the whole pass ends and every
                        ' remaining type is left unprocessed.
                        If Not .LangDel() Then
                            Return
                        End If
                        If Not .LangSave() Then
                            Return
                        End If
                    End With
                    obj.Close()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
