' Routes a menu ID to the form or report that serves it, shows that form as an MDI child of
' JS_Common.JS_MainForm, and records the run through YY_ActionLogs. A second routine walks the
' Welvotro.PM assembly to rebuild each form's language text. Option Compare Text makes the Select
' Case matches case-insensitive, so a MenuID of "pm11" opens the same report as "PM11".
Option Compare Text

Imports Welvotro.Libs

Public Module PM_Menu
    Public Sub PM_MenuMdi(ByVal _MenuAllow As Welvotro.Libs.JS_MenuAllow)
        Dim frm As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "PR" : frm = New PM_frmRequest()
            Case "PC" : frm = New PM_frmCompare()
            Case "PO" : frm = New PM_frmOrder()
            Case "PI" : frm = New PM_frmReceive()
            Case "PT" : frm = New PM_frmReturn()
            Case "PV" : frm = New PM_frmInvoice()

            Case "PP" : frm = New PM_frmPriceMatrix()
            'Price
            Case "PM11" : frm = New PM_rptJournal
            Case "PM12" : frm = New PM_rptItemDetail
            Case "PM13" : frm = New PM_rptItemSum
            Case "PM15" : frm = New PM_rptReturn
            Case "PM21" : frm = New PM_rptPriceNearest
            Case "PM22" : frm = New PM_rptPriceAvg
            Case "PM29" : frm = New PM_rptPriceCalc
            Case "PM56" : frm = New PM_rptViewPivot

            'Purchase Request
            Case "PM59" : frm = New PM_rptAnalysis
            Case "PM61" : frm = New PM_rptPRtrack
            Case "PM62" : frm = New PM_rptPRcomp
            Case "PM63" : frm = New PM_rptPRorder
            Case "PM69" : frm = New PM_rptPPmatrix
            'Purchase Order
            Case "PM81" : frm = New PM_rptPOTrial
            Case "PM83" : frm = New PM_rptPOLogs
            Case "PM84" : frm = New PM_rptPOSchd
            Case "PM85" : frm = New PM_rptPOparent
            Case "PM86" : frm = New PM_rptPOservice
            Case "PM89" : frm = New PM_rptPOAssess

            'Utilities
            Case "PMZ1" : frm = New PM_frmPriceReset
            Case Else
        End Select

        ' An unmatched ID returns after a 100 ms pause, so no form is shown and nothing is logged.
        If frm Is Nothing Then System.Threading.Thread.Sleep(100) : Exit Sub
        ' When JS_IsOpenedForm reports true, the new instance has not been shown yet, so it is
        ' disposed and the call returns without logging.
        If Welvotro.Libs.JS_Funs.JS_IsOpenedForm(frm.Name, _MenuAllow) Then Welvotro.Libs.JS_Funs.JS_WaitFormClose() : frm.Dispose() : Exit Sub
        With frm
            .MenuAllow = _MenuAllow
            .MdiParent = Welvotro.Libs.JS_Common.JS_MainForm
            .Show()
        End With

        ' Logging is reached only after a form is shown, so unmatched or already-open IDs are
        ' never logged.
        Dim cls As New Welvotro.Libs.JS_ParaFR()
        With cls
            .MenuID = _MenuAllow.MenuID : .CustomText = "Run" : .OptionText = "Run"
        End With
        Welvotro.AP.Func.YY_ActionLogs(cls)
    End Sub
    Public Sub LangGet()
        Dim assemblyCallFR As System.Reflection.Assembly = System.Reflection.Assembly.Load("Welvotro.PM")
        Dim types() As Type = assemblyCallFR.GetTypes()
        For Each selectType In types
            ' Only types whose direct base is JS_Form qualify, so a class deriving from a JS_Form
            ' subclass is skipped.
            If selectType.BaseType Is GetType(Welvotro.Libs.JS_Form) Then
                Dim frm As Welvotro.Libs.JS_Form = Nothing
                Try
                    frm = TryCast(Activator.CreateInstance(Type.GetType(selectType.FullName)), Welvotro.Libs.JS_Form)
                    With frm.Lang
                        .GetText(frm)
                        ' A false from LangDel or LangSave ends the whole scan, not just this
                        ' form, though Finally still disposes the current form.
                        If Not .LangDel() Then Exit Sub
                        If Not .LangSave() Then Exit Sub
                    End With
                    frm.Close()
                Catch ex As Exception
                Finally
                    If frm IsNot Nothing Then frm.Dispose()
                End Try
            End If
        Next
    End Sub

End Module
