' Opens the module's screens by menu ID. MZ_MenuMdi maps each known ID to a JS_Form and shows it
' as an MDI child of JS_MainForm, and hands any other ID to MZ_MenuDlg, which maps three more IDs
' to modal dialogs owned by the same main form. Both paths assign the caller's JS_MenuAllow to the
' form before showing it, then log a "Run" action through AP.Func.YY_ActionLogs. LangGet walks the
' Welvotro.MZ assembly, creates each form type and passes it to its Lang object's GetText, LangDel
' and LangSave in that order.
Option Compare Text

Imports Welvotro.Libs

Public Module MZ_Menu
    Public Sub MZ_MenuMdi(ByVal allow As JS_MenuAllow)
        Dim Child As JS_Form = Nothing
        ' Option Compare Text makes these matches case-insensitive, so "mz11" opens the same form
        ' as "MZ11".
        Select Case allow.MenuID
            Case "MZJ"
                Child = New MZ_frmJobAllo
            Case "MZR"
                Child = New MZ_frmUnfinishedR
            Case "MZ11"
                Child = New MZ_frmUnfinishedF
            Case "MZ12"
                Child = New MZ_frmInputUnit
            Case "MZ51"
                Child = New MZ_rptRealCost
            Case "MZ52"
                Child = New MZ_rptRealCard
            Case "MZ53"
                Child = New MZ_rptNormReal
            Case "MZ54"
                Child = New MZ_rptUnfinished
            Case "MZ56"
                Child = New MZ_rptCosting
            Case "MZ57"
                Child = New MZ_rptItemM
            Case "MZ58"
                Child = New MZ_rptItemF
            Case "MZ59"
                Child = New MZ_rptPeriodic
            Case "MZ61"
                Child = New MZ_rptNormCost
            Case "MZ62"
                Child = New MZ_rptNormCard
            Case "MZ72"
                Child = New MZ_rptFullCard
            Case "MZ93"
                Child = New MZ_frmClosing

            Case Else
                ' Child stays Nothing on this branch, so the 100 ms sleep below also runs after
                ' MZ_MenuDlg returns, including after its dialog closes.
                MZ_MenuDlg(allow)
        End Select
        If Child Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            ' When JS_IsOpenedForm reports the form is already open, the new instance is disposed
            ' without being shown, and no run log is written.
            If JS_IsOpenedForm(Child.Name, allow) Then
                JS_WaitFormClose()
                Child.Dispose()
            Else
                With Child
                    .MenuAllow = allow
                    .MdiParent = JS_MainForm
                    .Show()
                End With
                '紀錄程式執行
                Dim Para As New JS_ParaFR
                With Para
                    .MenuID = allow.MenuID
                    .CustomText = "Run"
                    .OptionText = "Run"
                End With
                AP.Func.YY_ActionLogs(Para)
            End If
        End If
    End Sub
    Private Sub MZ_MenuDlg(ByVal allow As JS_MenuAllow)
        Dim Dlg As JS_Form = Nothing

        Select Case allow.MenuID
            Case "MZ91"
                Dlg = New MZ_frmNormCost
            Case "MZ92"
                Dlg = New MZ_frmRealCost
            Case "MZ94"
                Dlg = New MZ_frmEnding
        End Select
        If Dlg Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            With Dlg
                .MenuAllow = allow
                ' ShowDialog blocks until the dialog closes, so the run log below is written only
                ' after the user leaves the dialog.
                .ShowDialog(JS_MainForm)
            End With
            '紀錄程式執行
            Dim Para As New JS_ParaFR
            With Para
                .MenuID = allow.MenuID
                .CustomText = "Run"
                .OptionText = "Run"
            End With
            AP.Func.YY_ActionLogs(Para)
        End If
    End Sub
    Public Sub LangGet()
        Dim Dll As System.Reflection.Assembly = System.Reflection.Assembly.Load("Welvotro.MZ")
        Dim Types() As Type = Dll.GetTypes
        For Each t As Type In Types
            ' Comparing BaseType matches only direct subclasses of JS_Form, so forms that derive
            ' from another form class are skipped.
            If t.BaseType = GetType(JS_Form) Then
                Try
                    ' If the type cannot be created or is not a JS_Form, frm is Nothing and the
                    ' With below throws; the empty Catch then skips just that type and the loop
                    ' goes on.
                    Dim frm As JS_Form = TryCast(Activator.CreateInstance(System.Type.GetType(t.FullName)), JS_Form)
                    With frm.Lang
                        .GetText(frm)
                        ' A False from LangDel or LangSave ends the whole scan, so later form
                        ' types are not processed.
                        If Not .LangDel() Then Exit Sub
                        If Not .LangSave() Then Exit Sub
                    End With
                    Call frm.Close()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
