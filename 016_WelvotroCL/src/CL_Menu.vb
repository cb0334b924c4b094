' Opens the maintenance form chosen by a menu entry as an MDI child of the main form, and builds
' language resources for the forms in the Welvotro.CL assembly. CL_MenuMdi maps the entry's MenuID
' to a new form, shows it unless a matching form is already open, and writes a "Run" audit record.
' LangGet creates an instance of each form type to collect and store its text. With Option Compare
' Text, the MenuID matching ignores letter case, so "cla" opens the same form as "CLA".
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.AP

Public Module CL_Menu
    '----------------------------------------------------------------------------------------------------
    '   功能描述：菜单打开
    '----------------------------------------------------------------------------------------------------
    Public Sub CL_MenuMdi(ByVal _MenuAllow As JS_MenuAllow)
        ' Stays Nothing when the MenuID matches no case, which leads to the short sleep below
        ' instead of opening anything.
        Dim frm As JS_Form = Nothing

        Select Case _MenuAllow.MenuID
            Case "CLA" : frm = New CL_frmAccountList()
            Case "CLB" : frm = New CL_frmBankAcno()
            Case "CLC" : frm = New CL_frmCostList()
            Case "CLF" : frm = New CL_frmForgList()
            Case "CLJ" : frm = New CL_frmJobList()
            Case "CLPR" : frm = New CL_frmPRTypeList()
            Case "CLR" : frm = New CL_frmProjectList()
            Case "CLV" : frm = New CL_frmVatList()
            Case "CLT" : frm = New CL_frmTruckList()
            Case "CLN" : frm = New CL_frmNationList()
            Case "CLZ" : frm = New CL_frmZoneList()
            Case "CLP" : frm = New CL_frmProvinceList()
            Case "CLQ" : frm = New CL_frmDistrictList()
            Case "CLM" : frm = New CL_frmPaymentList()
            Case "CLOG" : frm = New CL_frmObjectGrp()
            Case "CLO" : frm = New CL_frmObjectList()
            Case "CLG" : frm = New CL_frmSignal()
            Case "CLXMJ" : frm = New CL_frmPMStep()
            Case "CLXMS" : frm = New CL_frmPMStage()
            Case "CLXMV" : frm = New CL_frmPMVer()
            Case "CLMP" : frm = New CL_frmPMProgr()
            Case "CLS" : frm = New CL_frmStoreList()
            Case "CLL" : frm = New CL_frmLocalList()
            Case "CLIA" : frm = New CL_frmItemAbc()
            Case "CLIP" : frm = New CL_frmItemPlan()
            Case "CLIZ" : frm = New CL_frmItemSize()
            Case "CLIL" : frm = New CL_frmItemLot()
            Case "CLIC" : frm = New CL_frmItemColor()
            Case "CLIU" : frm = New CL_frmItemUM()
            Case "CLIG" : frm = New CL_frmItemGrp()
            Case "CLID" : frm = New CL_frmItemSeries()
            Case "CLI" : frm = New CL_frmItemList()
            Case "CLIE" : frm = New CL_frmItemIEMode()
            Case "CLIPR" : frm = New CL_frmItemPro()
            Case "CLHS" : frm = New CL_frmSexList()
            Case "CLHM" : frm = New CL_frmMaritalList()
            Case "CLHR" : frm = New CL_frmReligionList()
            Case "CLHE" : frm = New CL_frmEthnicList()
            Case "CLHJ" : frm = New CL_frmJobTitle()
            Case "CLHQ" : frm = New CL_frmQuitList()
            Case "CLHA" : frm = New CL_frmAcademic()
            Case "CLHH" : frm = New CL_frmHospitalList()
            Case "CLW1" : frm = New CL_frmAuto()
            Case "CLW2" : frm = New CL_frmPlanMapping()
            Case "CLW3" : frm = New CL_frmSeriesMapping()
        End Select

        If frm Is Nothing Then
            System.Threading.Thread.Sleep(100)
        Else
            ' The check uses the new instance's Name, so the form must be constructed first. When
            ' a matching form is already open, the fresh instance is only disposed and no audit
            ' record is written.
            If JS_Funs.JS_IsOpenedForm(frm.Name, _MenuAllow) = True Then
                JS_Funs.JS_WaitFormClose()
                frm.Dispose()
            Else
                With frm
                    ' MenuAllow and MdiParent are set before Show, so they are already in place
                    ' when the form's load handling runs.
                    .MenuAllow = _MenuAllow
                    .MdiParent = JS_Common.JS_MainForm
                    .Show()
                End With
                ' Logged only after a new form has actually been shown.
                Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
            End If
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------
    '   功能描述：多语言资源生成
    '----------------------------------------------------------------------------------------------------
    Public Sub LangGet()
        Dim ass As System.Reflection.Assembly
        Dim tps() As System.Type
        Dim curfm As JS_Form
        Dim curLang As JS_clsLangForm

        ass = System.Reflection.Assembly.Load("Welvotro.CL")
        tps = ass.GetTypes()

        For Each tp As System.Type In tps
            ' Compares the direct base type only, so a form that derives from another JS_Form
            ' subclass is skipped.
            If tp.BaseType = GetType(JS_Form) Then
                curfm = Nothing
                Try
                    ' Creates the form through its parameterless constructor. If the type has no
                    ' such constructor, or the constructor throws, the error falls into the empty
                    ' Catch and the loop moves on to the next type.
                    curfm = TryCast(System.Activator.CreateInstance(System.Type.GetType(tp.FullName)), JS_Form)
                    curLang = curfm.Lang
                    curLang.GetText(curfm)
                    ' A False from LangDel or LangSave ends the whole run and leaves the later
                    ' forms unprocessed; the Finally block still disposes the current form.
                    If curLang.LangDel() = False Then Exit Sub
                    If curLang.LangSave() = False Then Exit Sub
                    curLang = Nothing
                    curfm.Close()
                Catch ex As Exception

                Finally
                    ' Runs after success, after a swallowed exception and after Exit Sub, so every
                    ' form that was created is disposed.
                    If curfm IsNot Nothing Then curfm.Dispose()
                End Try
            End If
        Next
    End Sub
End Module
