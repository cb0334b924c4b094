' Turns a menu ID into an equipment form or report and opens it inside the main MDI window,
' logging each opening through Func.YY_ActionLogs; IDs matching no case go to EM_MenuDlg, which
' would show its form modally instead. Option Compare Text makes the Select Case matches ignore
' letter case, so "em" opens the same form as "EM". LangGet is a separate pass over the
' Welvotro.EM assembly that runs the language text routines of each form type.
Option Compare Text
Imports System.Threading
Imports Welvotro.AP
Imports Welvotro.Libs

Public Module EM_Menu
    Public Sub EM_MenuMdi(_MenuAllow As JS_MenuAllow)
        Dim _Dlg As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "EM" : _Dlg = New EM_frmMaster
            Case "EO" : _Dlg = New EM_frmOrder
            Case "ER" : _Dlg = New EM_frmResult
            Case "EMR" : _Dlg = New EM_frmMachineRun
            Case "EMC" : _Dlg = New EM_frmCategory
            Case "EML" : _Dlg = New EM_frmModel
            Case "EMLS" : _Dlg = New EM_frmStructure
            Case "EMG" : _Dlg = New EM_frmProdLine
            Case "EEL" : _Dlg = New EM_frmMachine
            Case "EJL" : _Dlg = New EM_frmService
            Case "ESL" : _Dlg = New EM_frmSpot
            Case "EWL" : _Dlg = New EM_frmWork
            Case "EM41" : _Dlg = New EM_rptMaster
            Case "EM42" : _Dlg = New EM_rptHistory
            Case "EM43" : _Dlg = New EM_rptMaterial
            Case "EM44" : _Dlg = New EM_rptLifetime
            Case "EM47" : _Dlg = New EM_rptAlertW
            Case "EM48" : _Dlg = New EM_rptAlertM
            Case "EM49" : _Dlg = New EM_rptOrder
            ' An unmatched ID leaves _Dlg as Nothing here, so once EM_MenuDlg returns, this method
            ' only pauses for 100 ms.
            Case Else : EM_MenuDlg(_MenuAllow)
        End Select
        If (_Dlg Is Nothing) Then
            Thread.Sleep(100)
        Else
            ' When JS_IsOpenedForm reports true, the new instance is never shown: JS_WaitFormClose
            ' is called and the instance is disposed.
            If JS_IsOpenedForm(_Dlg.Name, _MenuAllow) Then
                JS_WaitFormClose()
                _Dlg.Dispose()
            Else
                With _Dlg
                    .MenuAllow = _MenuAllow
                    .MdiParent = JS_MainForm
                    .Show()
                End With
                Dim _para As New JS_ParaFR
                With _para
                    .MenuID = _MenuAllow.MenuID
                    .CustomText = "Run"
                    .OptionText = "Run"
                End With
                Func.YY_ActionLogs(_para)
            End If
        End If
    End Sub
    Private Sub EM_MenuDlg(_MenuAllow As JS_MenuAllow)
        Dim _Dlg As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "MZ13"
        End Select
        If (_Dlg Is Nothing) Then
            Thread.Sleep(100)
        Else
            With _Dlg
                .MenuAllow = _MenuAllow
                ' ShowDialog blocks until the dialog closes, so the log entry below is written
                ' only afterwards, unlike EM_MenuMdi, which logs right after Show.
                .ShowDialog(JS_MainForm)
            End With
            Dim _para As New JS_ParaFR
            With _para
                .MenuID = _MenuAllow.MenuID
                .CustomText = "Run"
                .OptionText = "Run"
            End With
            Func.YY_ActionLogs(_para)
        End If
    End Sub
    Public Sub LangGet()
        Dim eAssem = System.Reflection.Assembly.Load("Welvotro.EM")
        Dim etypes = eAssem.GetTypes()
        For Each etyp As Type In etypes
            ' BaseType Is matches only direct subclasses of JS_Form; a form derived from another
            ' form class is skipped.
            If (etyp.BaseType Is GetType(JS_Form)) Then
                Try
                    Dim _Dlg As JS_Form
                    _Dlg = TryCast(Activator.CreateInstance(Type.GetType(etyp.FullName)), JS_Form)
                    With _Dlg.Lang
                        .GetText(_Dlg)
                        ' A False result from either call ends LangGet entirely, leaving later
                        ' types unprocessed and this instance open; an exception instead is
                        ' swallowed by the Catch and the loop moves on to the next type.
                        If Not .LangDel Then Return
                        If Not .LangSave Then Return
                    End With
                    _Dlg.Close()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

End Module
