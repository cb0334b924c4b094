' Opens application screens by menu ID and writes an audit entry for each launch, and collects
' form texts for language storage. CS_MenuMdi maps CS menu IDs to MDI child forms and passes any
' other ID to HA_MenuDlg, which shows a modal dialog. LangGet scans the Welvotro.HA assembly and
' hands each form to its Lang helper.
Imports System.Reflection
Imports Welvotro.AP
Imports Welvotro.Libs

Public Module CS_Menu
    Public Sub CS_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)
        Dim _Form As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "CSJ"
                _Form = New Welvotro.CS.CS_frmJobList
            Case "CSC"
                _Form = New Welvotro.CS.CS_frmCostList
            Case "CSS"
                _Form = New Welvotro.CS.CS_frmStageList
            Case "CSIC"
                _Form = New Welvotro.CS.CS_frmColorList
            Case "CSIZ"
                _Form = New Welvotro.CS.CS_frmSizeList
            Case "CSG"
                _Form = New Welvotro.CS.CS_frmItemGrp
            Case "CSI"
                _Form = New Welvotro.CS.CS_frmItemList
            Case "CSU"
                _Form = New Welvotro.CS.CS_frmItemUM
            Case "CSOG"
                _Form = New Welvotro.CS.CS_frmObjectGrp
            Case "CSO"
                _Form = New Welvotro.CS.CS_frmObjectList
            Case "CSN"
                _Form = New Welvotro.CS.CS_frmNorm
            Case "CSDG"
                _Form = New Welvotro.CS.CS_frmTransferFlow
            ' For an unmatched ID, _Form stays Nothing, so this method returns early after the
            ' dialog path runs.
            Case Else
                HA_MenuDlg(_MenuAllow)
        End Select

        If IsNothing(_Form) Then
            System.Threading.Thread.Sleep(100)
            Exit Sub
        End If
        ' If a form with this name is already open for the menu entry, the new instance is
        ' disposed instead of shown.
        If JS_IsOpenedForm(_Form.Name, _MenuAllow) Then
            JS_WaitFormClose()
            _Form.Dispose()
        Else
            With _Form
                .MenuAllow = _MenuAllow
                .MdiParent = JS_Common.JS_MainForm
                .Show()
            End With
            AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
        End If
    End Sub
    Private Sub HA_MenuDlg(ByVal _MenuAllow As JS_MenuAllow)
        Dim _Form As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "HAZ1"
        End Select

        If IsNothing(_Form) Then
            System.Threading.Thread.Sleep(100)
            Exit Sub
        End If
        With _Form
            .MenuAllow = _MenuAllow
            ' The dialog is modal, so the audit entry below is written only after it closes.
            .ShowDialog(JS_Common.JS_MainForm)
        End With
        AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
    End Sub

    Public Sub LangGet()
        Dim _Asm As [Assembly] = [Assembly].Load("Welvotro.HA")
        Dim _Types As Type() = _Asm.GetTypes()
        For Each _Type In _Types
            ' Only types whose direct base is JS_Form match, so forms derived from a JS_Form
            ' subclass are skipped.
            If _Type.BaseType = GetType(JS_Form) Then
                Try
                    ' A type with no parameterless constructor throws here, and the empty Catch
                    ' skips it.
                    Dim _Form As JS_Form = TryCast(Activator.CreateInstance(_Type), JS_Form)
                    With _Form.Lang
                        .GetText(_Form)
                        ' Old text is deleted before the new text is saved, and either failing
                        ' ends the whole scan.
                        If .LangDel() = False Then Exit Sub
                        If .LangSave() = False Then Exit Sub
                    End With
                    _Form.Close()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
