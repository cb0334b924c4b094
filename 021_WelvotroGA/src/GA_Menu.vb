' Opens the accounting module's screens from a menu code. GA_MenuMdi maps each code to a form and
' shows it as an MDI child of JS_MainForm, handing any code it does not know to GA_MenuDlg, which
' covers three codes shown as modal dialogs. Each path writes a "Run" entry through AP_AuditLog
' only after a form has actually been shown. Option Compare Text makes the Select Case matching of
' menu codes case-insensitive. LangGet is separate: it creates the assembly's forms so each form's
' Lang object can store its texts.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP
Public Module GA_Menu
  Public Sub GA_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)
    Dim frm As JS_Form = Nothing

    Select Case _MenuAllow.MenuID
      Case "GJ"
        frm = New GA_frmEntry
      Case "GCE"
        frm = New GA_frmClosing
      Case "GCK"
        frm = New GA_frmChecking

      Case "GIN"
        frm = New GA_frmInvRank
      Case "GIS"
        frm = New GA_frmInvSearch

      Case "GRR"
        frm = New GA_frmReRank
      Case "GAS"
        frm = New GA_frmAllocate

      Case "GA11"
        frm = New GA_rptTrial
      Case "GA12"
        frm = New GA_rptLedger
      Case "GA13"
        frm = New GA_rptOffset1
      Case "GA14"
        frm = New GA_rptOffset2
      Case "GA15"
        frm = New GA_rptJournal

      Case "GA21"
        frm = New GA_rptCosting1
      Case "GA22"
        frm = New GA_rptCosting2
      Case "GA29"
        frm = New GA_rptCosting9

      Case "GA31"
        frm = New GA_rptInvIn
      Case "GA32"
        frm = New GA_rptInvOut
      Case "GA33"
        frm = New GA_rptInvInt

      Case "GA34"
        frm = New GA_rptInvStatusPM
      Case "GA35"
        frm = New GA_rptInvStatusOM
      Case "GA36"
        frm = New GA_rptInvStatusSM

      Case "GA37"
        frm = New GA_rptInvInPay
      Case "GA38"
        frm = New GA_rptInvOutPay
      Case "GA39"
        frm = New GA_rptInvCheck
      Case "GA40"
        frm = New GA_rptInvInVerified

      Case "GA41"
        frm = New GA_rptFReportBS
      Case "GA42"
        frm = New GA_rptFReportPL
      Case "GA43"
        frm = New GA_rptFReportCF

      Case "GA91"
        frm = New GA_rptFReportPLX
      Case "GA95"
        frm = New GA_rptFReportIX1
      Case "GA96"
        frm = New GA_rptFReportIX2
      Case "GA97"
        frm = New GA_rptFReportBSA
      Case "GA98"
        frm = New GA_rptFReportCFA
      Case "GA99"
        frm = New GA_rptFReportPLA


      ' Unknown codes go to the dialog path. frm stays Nothing here, so the check below exits and
      ' the dialog's audit entry is not written twice.
      Case Else
        GA_MenuDlg(_MenuAllow)
    End Select

    If frm Is Nothing Then
      System.Threading.Thread.Sleep(100)
      Exit Sub
    End If

    ' If a form of this name is already open for this menu, the new instance is disposed instead
    ' of a duplicate being opened.
    If JS_IsOpenedForm(frm.Name, _MenuAllow) Then
      JS_WaitFormClose()
      frm.Dispose()
      Exit Sub
    End If

    With frm
      .MenuAllow = _MenuAllow
      .MdiParent = JS_MainForm
      .Show()
    End With

    Call AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
  End Sub

  Private Sub GA_MenuDlg(ByVal _MenuAllow As JS_MenuAllow)
    Dim frm As JS_Form = Nothing

    Select Case _MenuAllow.MenuID
      Case "GRP"
        frm = New GA_frmRePost
      Case "GRB"
        frm = New GA_frmReCalc
      Case "GAR"
        frm = New GA_frmAlloCalc

      Case Else
    End Select


    If frm Is Nothing Then
      System.Threading.Thread.Sleep(100)
      Exit Sub
    End If


    With frm
      .MenuAllow = _MenuAllow
      .ShowDialog(JS_MainForm)
    End With

    Call AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
  End Sub

  Public Sub LangGet()
    Dim asm As Reflection.Assembly = Reflection.Assembly.Load("Welvotro.GA")
    For Each tp As Type In asm.GetTypes()
      ' Only types whose direct base is JS_Form are picked, so a form derived from another form
      ' class is skipped.
      If tp.BaseType Is GetType(JS_Form) Then
        Try
          Dim frm As JS_Form = TryCast(System.Activator.CreateInstance(System.Type.GetType(tp.FullName)), JS_Form)
          With frm.Lang
            .GetText(frm)
            ' A failed delete or save stops the whole scan and leaves later forms unprocessed,
            ' while an exception from one form is swallowed and the loop moves on.
            If Not .LangDel() Then Exit Sub
            If Not .LangSave() Then Exit Sub
          End With
          frm.Close()
        Catch ex As Exception
        End Try
      End If
    Next tp
  End Sub
End Module
