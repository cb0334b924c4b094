' Maps a menu ID to the HI form it opens, shows that form, then writes an audit entry. HI_MenuMdi
' opens MDI child forms and passes any ID it does not match to HI_MenuDlg, which shows calculation
' forms modally. LangGet walks the Welvotro.HI assembly and creates each form type so that its
' text can be gathered and stored.
Imports System.Reflection
Imports Welvotro.FR
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.AP

Public Module HI_Menu
    Public Sub HI_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim _Form As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case "HII"      '保险计算
                _Form = New HI_frmInsurCalc
            Case "HIP"      '新个税计算
                _Form = New HI_frmPITCalc
            Case "HIUF"     '工会工费
                _Form = New HI_frmUnionFee

            Case "HIPT"     '个税表维护
                _Form = New HI_frmPITTable

                '报表
            Case "HI31"     '社会保险月报表
                _Form = New HI_rptInsurMonthly
            Case "HI41"     '个税月报表
                _Form = New HI_rptPitMonthly
            Case "HI42"     '个税年报表
                _Form = New HI_rptPitYearly
            Case "HI43"     '个税累计专项附加扣除明细表
                _Form = New HI_rptPitFamily

            Case Else
                ' IDs not matched here go to the dialog handler, and _Form stays Nothing, so the
                ' code below only sleeps for 100 ms.
                HI_MenuDlg(_MenuAllow)
        End Select

        If _Form Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            ' If a form with this name is already open for the menu, the new instance is disposed
            ' after JS_WaitFormClose instead of being shown, and no audit entry is written.
            If JS_IsOpenedForm(_Form.Name, _MenuAllow) Then
                JS_WaitFormClose()
                _Form.Dispose()
            Else
                With _Form
                    .MenuAllow = _MenuAllow
                    .MdiParent = JS_MainForm
                    .Show()
                End With
                'Log
                AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
            End If
        End If
    End Sub

    Private Sub HI_MenuDlg(_MenuAllow As JS_MenuAllow)
        Dim _Form As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case "HI91"     '保险计算
                _Form = New HI_frmInsurCalc_Calc
            Case "HI92"     '新个税计算
                _Form = New HI_frmPITCalc_Calc

        End Select

        If _Form Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            With _Form
                .MenuAllow = _MenuAllow
                ' ShowDialog blocks until the dialog closes, so the audit entry is written after
                ' the user finishes.
                .ShowDialog(JS_MainForm)
            End With

            AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
        End If
    End Sub
#Region "Language"
    Public Sub LangGet()
        Dim _Asm As Assembly
        _Asm = Assembly.Load("Welvotro.HI")
        For Each _Type In _Asm.GetTypes
            ' Only types whose immediate base type is JS_Form qualify, so forms that derive
            ' through another class are skipped.
            If _Type.BaseType Is GetType(JS_Form) Then
                Try
                    Dim _Form As JS_Form
                    _Form = TryCast(Activator.CreateInstance(Type.GetType(_Type.FullName)), JS_Form)
                    With _Form.Lang
                        .GetText(_Form)

                        ' A failed delete or save ends the whole scan and leaves later forms
                        ' unprocessed, while an exception from any one form is swallowed and the
                        ' loop moves on.
                        If .LangDel = False Then Exit Sub
                        If .LangSave = False Then Exit Sub
                    End With
                    _Form.Close()
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub
#End Region
End Module
