' Routes a menu selection, keyed by its MenuID string, to the form it opens. HT_MenuMdi maps most
' IDs to a new form shown as an MDI child of JS_MainForm, and passes any unmatched ID to
' HT_MenuDlg, which maps a few more IDs to modal dialogs. Both paths attach the caller's
' JS_MenuAllow to the form and write a "Run" entry through YY_ActionLogs only when a form is
' actually shown. LangGet is separate: it walks the assembly's form types by reflection to refresh
' their stored language text.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.HR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Module HT_Menu

#Region "@@@@@ 功能表单 @@@@@"

    ''' <summary>
    ''' A fresh form instance is built before the duplicate check, because that check needs the new
    ''' instance's Name.
    ''' </summary>
    Public Sub HT_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)
        Dim _frmChild As JS_Form = Nothing
        ' Each Case yields exactly one form type, and no two IDs here share a form.
        Select Case _MenuAllow.MenuID
                '------------------------------ 单据 ------------------------------
            Case "HTH"
                _frmChild = New HT_frmTimeHori
            Case "HTV"
                _frmChild = New HT_frmTimeVert
            Case "HTB"
                _frmChild = New HT_frmTimeBonus
            Case "HTA"
                _frmChild = New HT_frmTimeAbs

            Case "HT21"
                _frmChild = New HT_frmItemHori
            Case "HT22"
                _frmChild = New HT_frmItemVert
            Case "HT24"
                _frmChild = New HT_frmItemGroup1
            Case "HT25"
                _frmChild = New HT_frmItemGroup2

            Case "HT31"
                _frmChild = New HT_frmMachineTime1Sql
            Case "HT35"
                _frmChild = New HT_frmMachineTime1Edit
            Case "HT36"
                _frmChild = New HT_frmMachineTime1View

            Case "HTS"
                _frmChild = New HT_frmShiftList
            Case "HT42"
                _frmChild = New HT_frmShiftDefault
            Case "HTW"
                _frmChild = New HT_frmShiftVert

                '------------------------------ 查询 ------------------------------
            Case "HTO"
                _frmChild = New HT_frmTimeOver
            Case "HTP"
                _frmChild = New HT_frmItemPrice

                '------------------------------ 维护 ------------------------------
            Case "HTCI"
                _frmChild = New HT_frmConvertItem
            Case "HTCS"
                _frmChild = New HT_frmConvertSeries
            Case "HT49"
                _frmChild = New HT_frmPeriodList
            Case "HT58"
                _frmChild = New HT_frmSeniorAdj
            Case "HT59"
                _frmChild = New HT_frmSeniorDay


                '------------------------------ 报表 ------------------------------
            Case "HT61"
                _frmChild = New HT_rptTimeSheet1
            Case "HT62"
                _frmChild = New HT_rptTimeSheet2
            Case "HT63"
                _frmChild = New HT_rptTimeOverT
            Case "HT64"
                _frmChild = New HT_rptTimeOverR
            Case "HT65"
                _frmChild = New HT_rptTimeShift
            Case "HT66"
                _frmChild = New HT_rptTimeOff
            Case "HT67"
                _frmChild = New HT_rptShiftOut

            Case "HT68"
                _frmChild = New HT_rpt68TimeRule

            Case "HT72"
                _frmChild = New HT_rptTimeCard
            Case "HT73"
                _frmChild = New HT_rptItemCard
            Case "HT71"
                _frmChild = New HT_rptItemSheet
            Case "HT76"
                _frmChild = New HT_rptItemConvert
            Case "HT77"
                _frmChild = New HT_rptItemStore
            Case "HT78"
                _frmChild = New HT_rptItemPriceList
            Case "HT79"
                _frmChild = New HT_rptItemPriceSet
            Case "HT81"
                _frmChild = New HT_rptDayOff


                '------------------------------ 其他 ------------------------------
            Case "HT91"
                _frmChild = New HT_frmViewCheck1

            Case "HT92"
                _frmChild = New HT_frmViewCheck2

            ' Dialog IDs fall through to here. HT_MenuDlg shows and disposes its own form, so
            ' _frmChild stays Nothing and the early-exit path below still runs, adding another 100
            ' ms pause.
            Case Else
                HT_MenuDlg(_MenuAllow)
        End Select

        ' This is reached both for IDs that no method matches and after a dialog has already
        ' closed. In either case this method writes no log entry.
        If _frmChild Is Nothing Then
            Call System.Threading.Thread.Sleep(100)
            Exit Sub
        End If

        ' When a form with the same Name is already open for this menu entry, the freshly created
        ' instance is disposed without being shown and no action is logged.
        If JS_IsOpenedForm(_frmChild.Name, _MenuAllow) Then
            JS_WaitFormClose()
            _frmChild.Dispose()
        Else
            With _frmChild
                ' MenuAllow is assigned before Show, so it is already set when Show raises the
                ' form's Load event.
                .MenuAllow = _MenuAllow
                ' Setting MdiParent before Show makes the form open inside the main window rather
                ' than as a separate top-level window.
                .MdiParent = JS_MainForm
                .Show()
            End With
            Dim _ParaFR As New JS_ParaFR With {
                    .MenuID = _MenuAllow.MenuID,
                    .CustomText = "Run",
                    .OptionText = "Run"
                }
            Call YY_ActionLogs(_ParaFR)
        End If
    End Sub
    ''' <summary>
    ''' This is the second lookup for IDs that HT_MenuMdi did not match. "HT98" and "HT99" both open
    ''' the same form type.
    ''' </summary>
    Private Sub HT_MenuDlg(ByVal _MenuAllow As JS_MenuAllow)
        Dim _frmDlg As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case "HT39"
                _frmDlg = New HT_frmMachineCalc
            Case "HT98", "HT99"
                _frmDlg = New HT_frmMasterCalc
        End Select

        If _frmDlg Is Nothing Then
            Call System.Threading.Thread.Sleep(100)
            Exit Sub
        End If

        With _frmDlg
            .MenuAllow = _MenuAllow
            ' ShowDialog blocks until the dialog closes, so Dispose and the log entry run only
            ' afterward. The entry is written however the user closed the dialog.
            _frmDlg.ShowDialog(JS_MainForm)
            _frmDlg.Dispose()
        End With
        Dim _ParaFR As New JS_ParaFR With {
                .MenuID = _MenuAllow.MenuID,
                .CustomText = "Run",
                .OptionText = "Run"
            }
        Call YY_ActionLogs(_ParaFR)
    End Sub

    ''' <summary>
    ''' Collects the UI text of every form in the Welvotro.HT assembly and replaces its stored
    ''' language entries.
    ''' </summary>
    Public Sub LangGet()
        Dim _Dir As System.Reflection.Assembly
        Dim Da As Type

        _Dir = System.Reflection.Assembly.Load("Welvotro.HT")
        ' Only types whose direct base type is JS_Form qualify, so forms that derive through an
        ' intermediate class are skipped.
        For Each Da In _Dir.GetTypes
            If Da.BaseType = GetType(JS_Form) Then
                Try
                    ' Each form is instantiated only to read its text. If any step throws for one
                    ' type, the exception is swallowed and the loop moves on to the next type.
                    Dim My_Form As JS_Form = TryCast(Activator.CreateInstance(Type.GetType(Da.FullName)), JS_Form)
                    With My_Form.Lang
                        Call .GetText(My_Form)
                        ' LangDel runs before LangSave, so the stored entries are replaced rather
                        ' than appended to. A False from either call ends the whole scan and
                        ' leaves the later forms unprocessed.
                        If Not .LangDel() Then Exit For
                        If Not .LangSave() Then Exit For
                    End With
                    Call My_Form.Close()
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

#End Region

End Module
