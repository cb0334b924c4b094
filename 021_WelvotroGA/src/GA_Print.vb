' Opens the ledger for a drill-down request. The request's iReturn is set to 1, and for GA12 the
' user's run permission is checked across all branches before the ledger form is reused or
' created.
Option Compare Text
Imports Welvotro.Libs

Public Module GA_Print
  Public Sub FR_Call(ByVal _ParaFR As JS_ParaFR)
    _ParaFR.iReturn = 1

    Select Case _ParaFR.MenuID
      Case "GA12"
        Call GA_Ledger(_ParaFR)
    End Select
  End Sub

  Public Sub GA_Ledger(_ParaFR As JS_ParaFR)
    Dim Para As New JS_MenuAllow

    With Para
      .MenuID = "GA12"
      .UserID = JS_LoginID
      .BranchID = "%"
      .AllowLoad()
      If Not .IsRun Then
        Exit Sub
      End If
    End With

    Dim fr = JS_GetOpenedForm("GA_rptLedger")
    If fr Is Nothing Then
      fr = New GA_rptLedger
    End If
    With fr
      .MenuAllow = Para
      .ParaFR = _ParaFR
      ' IsThrilldown is true only while Show and Activate run, so code they trigger can recognise
      ' the drill-down.
      .ParaFR.IsThrilldown = True
      .MdiParent = JS_MainForm
      .Show()
      .Activate()
      .ParaFR.IsThrilldown = False
    End With

  End Sub
End Module
