' Opens budget-module screens from menu entries and refreshes form translation text. BM_MenuMdi
' maps a menu ID to a new form. If that form is already open, it waits and then disposes the new
' copy. Otherwise it attaches the menu allowance, shows the form as a child of the shared main
' window and writes an audit entry. LangGet loads the Welvotro.BM assembly and creates an instance
' of each form type in it so the language texts can be read, deleted and saved.
Imports Welvotro.Libs
Imports Welvotro.AP
#Region "HO Menu"
Public Module BM_Menu

#Region "MDI"
    Sub BM_MenuMdi(ByVal _Allow As JS_MenuAllow)
        Dim mForm As JS_Form = Nothing
        ' An unknown menu ID leaves mForm as Nothing, so the method only pauses for 100 ms and
        ' nothing opens.
        Select Case _Allow.MenuID
            Case "BMP"
                mForm = New BM_frmPurchase
            Case "BMS"
                mForm = New BM_frmSales
            Case "BMC"
                mForm = New BM_frmCash
            Case "BME"
                mForm = New BM_frmCost
            Case "BM52"
                mForm = New BM_rptSalesBudget
            Case "BM54"
                mForm = New BM_rptCashBudget
            Case "BM55"
                mForm = New BM_rptCostBudget
            Case "BM62"
                mForm = New BM_rptSalesActual
            Case "BM64"
                mForm = New BM_rptCashActual
            Case "BM65"
                mForm = New BM_rptCostActual
          
            Case Else
        End Select

        If mForm Is Nothing Then
            Threading.Thread.Sleep(100)
        Else
            ' When a matching open form is found, the instance just built is never shown; it is
            ' disposed after JS_WaitFormClose returns.
            If JS_Funs.JS_IsOpenedForm(mForm.Name, _Allow) Then
                JS_Funs.JS_WaitFormClose()
                mForm.Dispose()
            Else
                With mForm
                    ' MenuAllow and MdiParent are assigned before Show, so the form already has
                    ' its allowance and parent when it first appears.
                    .MenuAllow = _Allow
                    .MdiParent = JS_Common.JS_MainForm
                    .Show()
                End With
                ' The audit entry is written only when a form is actually shown, not for
                ' duplicates or unknown IDs.
                AP_AuditLog(_Allow.MenuID, "Run", "", "", 0)
            End If
        End If
    End Sub
#End Region

#Region "Language"
    ' Translate Language
    Sub LangGet()
        Dim ns As System.Reflection.Assembly = System.Reflection.Assembly.Load("Welvotro.BM")
        Dim types() As Type = ns.GetTypes()
        For Each ty As Type In types
            ' Only types whose immediate base is JS_Form are matched; forms that inherit through
            ' an intermediate class are not processed.
            If ty.BaseType = GetType(JS_Form) Then
                Try
                    ' Any exception from building or translating one form is caught and ignored,
                    ' so the loop moves on to the next type.
                    Dim _Form As JS_Form = TryCast(Activator.CreateInstance(Type.GetType(ty.FullName)), JS_Form)
                    With _Form.Lang
                        .GetText(_Form)

                    ' If LangDel or LangSave returns False, the whole method exits, so the
                    ' remaining types are not processed and this instance is not closed.
                    If Not .LangDel Then Exit Sub
                    If Not .LangSave Then Exit Sub
                    End With
                    _Form.Close()
                Catch ex As Exception

                End Try
            End If
        Next

    End Sub
#End Region

End Module
#End Region
