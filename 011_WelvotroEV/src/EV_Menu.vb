' Dispatches invoice-module menu actions: EV_InvPrint and EV_InvNo choose a provider-specific form
' or push object for a branch, and EV_MenuMdi maps a menu ID to a form and opens it. The provider
' is chosen from the ApiID value that EV_clsApiWS returns after ApiLoad, so ApiLoad has to run
' before ApiGet is read. EV_MenuMdi passes menu IDs it does not know to EV_MenuDlg, which shows
' its form modally. Both paths record a "Run" entry through YY_ActionLogs once a form has been
' shown.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Module EV_Menu
    ''' <summary>
    ''' Returns True only when the chosen print dialog closes with OK; any other dialog result, or
    ''' an ApiID that matches neither provider, gives False.
    ''' </summary>
    Public Function EV_InvPrint(ByVal mnuAllow As JS_MenuAllow, ByVal gaMRowID As String, ByVal branchID As String) As Boolean
        ' A setting of 1 uses EV_prtInvoicePub without loading any API configuration for the
        ' branch.
        If JS_Common.JS_SetupAP.iInvVatE = 1 Then
            Dim x As EV_prtInvoicePub : x = New EV_prtInvoicePub
            Using x
            With x
                .MenuAllow = mnuAllow
                .GAMRowID = gaMRowID
                .BranchID = branchID
                If .ShowDialog = DialogResult.OK Then : Return True
                Else : Return False
                End If
            End With
            End Using
        Else
            Dim api = New EV_clsApiWS With {.BranchID = branchID}
            api.ApiLoad()
            ' The ApiID match is a case-sensitive substring test, and BKAV is tested first, so an
            ' ID containing both texts opens the BKAV form.
            If api.ApiGet()("ApiID").Contains("BKAV") Then
                Dim x As EV_prtInvoiceBkav : x = New EV_prtInvoiceBkav
                Using x
                With x
                    .MenuAllow = mnuAllow
                    .GAMRowID = gaMRowID
                    .BranchID = branchID
                    If .ShowDialog = DialogResult.OK Then : Return True
                    Else : Return False
                    End If
                End With
                End Using
            ElseIf api.ApiGet()("ApiID").Contains("HILO") Then
                Dim x As EV_prtInvoiceHilo : x = New EV_prtInvoiceHilo
                Using x
                With x
                    .MenuAllow = mnuAllow
                    .GAMRowID = gaMRowID
                    .BranchID = branchID
                    If .ShowDialog = DialogResult.OK Then : Return True
                    Else : Return False
                    End If
                End With
                End Using
            Else : Return False
            End If

        End If
    End Function

    ''' <summary>
    ''' Returns the result of InvInfoGet from the provider push object; InvStatus runs first, after
    ''' BranchID and GAMRowID have been set. Unknown providers return False.
    ''' </summary>
    Public Function EV_InvNo(ByVal gaMRowID As String, ByVal branchID As String) As Boolean
        Dim api = New EV_clsApiWS With {.BranchID = branchID}
        api.ApiLoad()
        If api.ApiGet()("ApiID").Contains("BKAV") Then
            Dim x As Bkav_Push : x = New Bkav_Push
            With x
                .BranchID = branchID
                .InvPub.GAMRowID = gaMRowID
                .InvPub.InvStatus()
                Return .InvInfoGet()
            End With
        ElseIf api.ApiGet()("ApiID").Contains("HILO") Then
            Dim x As Hilo_Push : x = New Hilo_Push
            With x
                .BranchID = branchID
                .InvPub.GAMRowID = gaMRowID
                .InvPub.InvStatus()
                Return .InvInfoGet()
            End With
        Else : Return False
        End If

    End Function

    Public Sub EV_MenuMdi(ByVal allow As JS_MenuAllow)
        Dim vForm As JS_Form = Nothing
        Select Case allow.MenuID
            Case "EVU" : vForm = New EV_frmLoginList
            Case "EVA" : vForm = New EV_frmInvList

            Case "EV31" : vForm = New EV_rptInvoiceTrial
            Case "EV36" : vForm = New EV_rptInvoiceDel
            Case "EV39" : vForm = New EV_rptInvoiceList

            Case Else : EV_MenuDlg(allow)
        End Select

        ' This is reached both for IDs that EV_MenuDlg has already handled and for IDs with no
        ' form, so nothing is logged here.
        If vForm Is Nothing Then
            Threading.Thread.Sleep(100)
            Exit Sub
        End If

        ' If the form is already open, the new instance is disposed rather than shown, and no log
        ' entry is written.
        If JS_IsOpenedForm((vForm.Name), allow) = True Then
            JS_WaitFormClose()
            vForm.Dispose()
            Exit Sub
        End If

        With vForm
            .MenuAllow = allow
            .MdiParent = JS_Common.JS_MainForm
            .Show()
        End With

        Dim vLogs As New JS_ParaFR
        With vLogs
            .MenuID = allow.MenuID
            .CustomText = "Run"
            .OptionText = "Run"
        End With
        YY_ActionLogs(vLogs)
    End Sub

    ''' <summary>
    ''' Only EV99 has a form here; it is shown modally, owned by the main form, and disposed as soon
    ''' as it closes, before logging.
    ''' </summary>
    Private Sub EV_MenuDlg(ByVal allow As JS_MenuAllow)
        Dim vForm As JS_Form = Nothing
        Select Case allow.MenuID
            Case "EV99" : vForm = New EV_frmApiWS
        End Select

        If vForm Is Nothing Then
            Threading.Thread.Sleep(100)
            Exit Sub
        End If

        With vForm
            .MenuAllow = allow
            .ShowDialog(JS_Common.JS_MainForm)
            .Dispose()
        End With

        Dim vLogs As New JS_ParaFR
        With vLogs
            .MenuID = allow.MenuID
            .CustomText = "Run"
            .OptionText = "Run"
        End With
        YY_ActionLogs(vLogs)
    End Sub

End Module
