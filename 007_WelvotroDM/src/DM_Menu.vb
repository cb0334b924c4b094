' Turns a menu ID into a new form and shows it as a child of the main window, and reads and saves
' each form's screen text. DM_MenuMdi logs each form it opens through Func.YY_ActionLogs. If a
' form with the same name is already open for these menu rights, it throws the new instance away.
' LangGet loads the Welvotro.DM assembly, creates each form type that derives directly from
' JS_Form, and lets its Lang object collect and save the text. Option Compare Text makes the
' Select Case matches on MenuID case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.AP

Public Module DM_Menu
#Region "Dinh nghia Menu"
    Public Sub DM_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)
        Dim vForm As JS_Form = Nothing
        Select Case _MenuAllow.MenuID
            Case "DM"
                vForm = New DM_frmDebtList
            Case "DMC"
                vForm = New DM_frmCredit
            Case "DML"
                vForm = New DM_frmObjectLimit
            Case "DMI"
                vForm = New DM_frmInterest
            Case "DZA"
                vForm = New DM_frmEvaluate
            Case "DZC"
                vForm = New DM_frmClean
                '------- Báo cáo
            Case "DM11"
                vForm = New DM_rptARAged
            Case "DM12"
                vForm = New DM_rptARDebtLedger
            Case "DM13"
                vForm = New DM_rptARLedger
            Case "DM14"
                vForm = New DM_rptARCompared
            Case "DM15"
                vForm = New DM_rptARDebtStaff
            Case "DM16"
                vForm = New DM_rptARDebtTrial
            Case "DM17"
                vForm = New DM_rptARConfirm
            Case "DM18"
                vForm = New DM_rptARschd
            Case "DM19"
                vForm = New DM_rptARDue
                'AP
            Case "DM30"
                vForm = New DM_rpt30Appro
            Case "DM31"
                vForm = New DM_rptAPAged
            Case "DM32"
                vForm = New DM_rptAPDebtLedger
            Case "DM33"
                vForm = New DM_rptAPLedger
            Case "DM34"
                vForm = New DM_rptAPCompared
            Case "DM35"
                vForm = New DM_rptAPDebtStaff
            Case "DM36"
                vForm = New DM_rptAPDebtTrial
            Case "DM37"
                vForm = New DM_rptAPConfirm
            Case "DM38"
                vForm = New DM_rptAPschd
            Case "DM39"
                vForm = New DM_rptAPDue
                'Other
            Case "DM51"
                vForm = New DM_rpt51Credit
            Case "DM52"
                vForm = New DM_rpt52Interest
                'Obj
            Case "DM71"
                vForm = New DM_rptObjTrial
            Case "DM72"
                vForm = New DM_rptObjDebtTrial
            Case "DM73"
                vForm = New DM_rptObjLedger
            Case "DM74"
                vForm = New DM_rptObjCompared
            Case "DM77"
                vForm = New DM_rptObjConfirm
                'Func
            Case "DZT"
                vForm = New DM_frmChecking
            Case Else
        End Select

        ' An unknown menu ID creates no form and logs nothing; the sub waits 100 ms and returns.
        If vForm Is Nothing Then Threading.Thread.Sleep(100) : Exit Sub

        ' The form has to be built first so its Name can be checked; when it is already open, the
        ' new instance is disposed without ever being shown.
        If JS_Funs.JS_IsOpenedForm(vForm.Name, _MenuAllow) = True Then
            JS_Funs.JS_WaitFormClose()
            vForm.Dispose()
        Else
            With vForm
                ' MenuAllow and MdiParent are set before Show, so code that runs while the form is
                ' being shown already sees them.
                .MenuAllow = _MenuAllow
                .MdiParent = JS_Common.JS_MainForm
                .Show()
            End With

            ' Only forms that are actually opened get a log entry, with "Run" in both CustomText
            ' and OptionText.
            Dim vParaFR As New JS_ParaFR()
            With vParaFR
                .MenuID = _MenuAllow.MenuID
                .CustomText = "Run"
                .OptionText = "Run"
            End With

            Func.YY_ActionLogs(vParaFR)
        End If
    End Sub
    '--- Language Get
    Public Sub LangGet()
        Dim vAssembly As System.Reflection.Assembly = Reflection.Assembly.Load("Welvotro.DM")
        Dim vasTypes() As Type = vAssembly.GetTypes()
        Dim vType As Type
        For Each vType In vasTypes
            ' BaseType compares only the direct parent, so a form that inherits from another
            ' JS_Form subclass is skipped.
            If vType.BaseType Is GetType(JS_Form) Then
                Dim Obj As JS_Form = Nothing
                Try
                    ' Any exception while creating or processing one form goes to the empty Catch,
                    ' and the loop moves on to the next type.
                    Obj = TryCast(Activator.CreateInstance(Type.GetType(vType.FullName)), JS_Form)
                    With Obj.Lang
                        .GetText(Obj)
                        ' A False from LangDel or LangSave ends the whole scan, so the remaining
                        ' forms are not processed; the Finally block still disposes the current
                        ' form.
                        If .LangDel = False Then Exit Sub
                        If .LangSave = False Then Exit Sub
                    End With
                    Obj.Close()
                Catch Ex As Exception
                Finally
                    If Obj IsNot Nothing Then Obj.Dispose()
                End Try
            End If
        Next
    End Sub
#End Region
End Module
