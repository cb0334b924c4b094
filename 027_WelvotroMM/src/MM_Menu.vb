' Turns a menu ID into the matching form and opens it, either as an MDI child of the main form or,
' for IDs not handled here, as a modal dialog. Both paths write a "Run" audit entry once a form
' has actually been opened. LangGet is separate: it builds every form in an assembly to regenerate
' its stored language text. Option Compare Text makes the Select Case ID matching
' case-insensitive, so "mn" opens the same form as "MN".
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.Libs

Public Module MM_Menu
    ''' <summary>
    ''' Builds the form for the ID, skips it if a form with the same name is already open, and
    ''' otherwise shows it inside the main window and logs the run.
    ''' </summary>
    Public Sub MM_MenuMdi(_MenuAllow As JS_MenuAllow)
        'Khai bao bien
        Dim _frm As JS_Form = Nothing
        'Gan gia tri
        Select Case _MenuAllow.MenuID
            Case "MN"
                _frm = New MM_frmNorm
            Case "MNE"
                _frm = New MM_frmNormEdit
            Case "MNT"
                _frm = New MM_frmNormTrial
            Case "MMC"
                _frm = New MM_frmCapacity
            Case "MNR"
                _frm = New MM_frmMargin
            Case "MP"
                _frm = New MM_frmMaster
            Case "MS"
                _frm = New MM_frmMachineScheV
            Case "MR"
                _frm = New MM_frmRequire
            Case "MO"
                _frm = New MM_frmOrder
            Case "ME"
                _frm = New MM_frmMaterialME
            Case "MI"
                _frm = New MM_frmMaterialMI
            Case "MM"
                _frm = New MM_frmMoveM
            Case "MF"
                _frm = New MM_frmProduct
            Case "MW"
                _frm = New MM_frmStatistic
            Case "MM41"
                _frm = New MM_rptProduct
                ' The same report class serves two menu IDs, so a distinct Name lets the open-form
                ' check tell the two apart. The title suffix marks which variant is shown.
                _frm.Name = "MM_rptProduct1"
                _frm.Text &= ": Chi tiết"
            Case "MM42"
                _frm = New MM_rptProduct
                _frm.Name = "MM_rptProduct2"
                _frm.Text &= ": Tổng hợp"
            Case "MM43"
                _frm = New MM_rptMaterialX
                _frm.Name = "MM_rptMaterialX1"
                _frm.Text &= ": Chi tiết"
            Case "MM44"
                _frm = New MM_rptMaterialX
                _frm.Name = "MM_rptMaterialX2"
                _frm.Text &= ": Tổng hợp"
            Case "MM45"
                _frm = New MM_rptMaterialU
                _frm.Name = "MM_rptMaterialU1"
                _frm.Text &= ": Chi tiết"
            Case "MM46"
                _frm = New MM_rptMaterialU
                _frm.Name = "MM_rptMaterialU2"
                _frm.Text &= ": Tổng hợp"
            Case "MM47"
                _frm = New MM_rptMaterialM
            Case "MM48"
                _frm = New MM_rptEvaluation
            Case "MM49"
                _frm = New MM_rptManuTrial
            Case "MM56"
                _frm = New MM_rptMacCateCap
            Case "MM57"
                _frm = New MM_rptMachineCap
            Case "MM61"
                _frm = New MM_rptMPTrial
            Case "MM62"
                _frm = New MM_rptMPProgr
            Case "MM63"
                _frm = New MM_rptMPallocatedR
            Case "MM64"
                _frm = New MM_rptMPallocatedO
            Case "MM67"
                _frm = New MM_rptMPplan
            Case "MM68"
                _frm = New MM_rptMPclosed
            Case "MM69"
                _frm = New MM_rptMPschd
            Case "MM71"
                _frm = New MM_rptMRtrial
            Case "MM76"
                _frm = New MM_rptMRlogs
            Case "MM80"
                _frm = New MM_frmOrderFtrack
            Case "MM81"
                _frm = New MM_rptMOTrialF
            Case "MM82"
                _frm = New MM_rptMOTrialM
            Case "MM83"
                _frm = New MM_rptMOBalM
            Case "MM84"
                _frm = New MM_rptMOschd
            Case "MM85"
                _frm = New MM_rptMOListME
            Case "MM86"
                _frm = New MM_rptMOListMU
            Case "MM87"
                _frm = New MM_rptMOListMF
            Case "MM88"
                _frm = New MM_rptMOclosed
            Case "MM89"
                _frm = New MM_rptMOTrial
            Case "MM91"
                _frm = New MM_frmViewQuery1
            Case "MEQ"      'Ham
                _frm = New MM_frmEquation
            Case "MOC"
                _frm = New MM_frmMaterialClear
            ' MM80 and MOTR both open MM_frmOrderFtrack.
            Case "MOTR"
                _frm = New MM_frmOrderFtrack
            ' Unknown IDs go to the dialog menu. _frm stays Nothing here, so the check below exits
            ' and no second audit entry is written.
            Case Else
                MM_MenuDlg(_MenuAllow)
        End Select
        'An khi loi
        If _frm Is Nothing Then
            ' Nothing was built, so the method pauses briefly and returns without logging.
            Threading.Thread.Sleep(100)
            Exit Sub
        End If
        'Kiem tra trung ... Neu ok thi bo qua
        If JS_Funs.JS_IsOpenedForm(_frm.Name, _MenuAllow) Then
            JS_Funs.JS_WaitFormClose()
            _frm.Dispose()
            Exit Sub
        End If
        'Goi Form
        With _frm
            ' Menu permissions are assigned before Show so they are already set when the form
            ' first appears.
            .MenuAllow = _MenuAllow
            .MdiParent = JS_Common.JS_MainForm
            .Show()
        End With
        'De nghi luu lai
        AP.Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
    End Sub
    ''' <summary>
    ''' Menu dang dialog
    ''' </summary>
    ''' <param name="_MenuAllow"></param>
    Private Sub MM_MenuDlg(_MenuAllow As JS_MenuAllow)
        'Khai bao bien
        Dim _frm As JS_Form = Nothing
        'Gan gia tri
        Select Case _MenuAllow.MenuID
            ' MNJ is the only dialog ID; any other ID ends at the Nothing check with just the
            ' short sleep.
            Case "MNJ"
                _frm = New MM_frmNormHRM
        End Select
        'An khi loi
        If _frm Is Nothing Then
            Threading.Thread.Sleep(100)
            Exit Sub
        End If
        'Goi Form
        With _frm
            .MenuAllow = _MenuAllow
            ' ShowDialog blocks until the user closes the form, so this audit entry is written
            ' after the dialog closes. The MDI path logs right after Show.
            .ShowDialog(JS_Common.JS_MainForm)
        End With
        'De nghi luu lai
        AP.Func.AP_AuditLog(_MenuAllow.MenuID, "Run", "", "", 0D)
    End Sub
    Public Sub LangGet()
        ' Only types whose direct base type is JS_Form are handled; classes that inherit through
        ' an intermediate form class are skipped.
        Dim _asm1 = Reflection.Assembly.Load("Welvotro.MM")
        Dim _type() As Type = _asm1.GetTypes
        For Each item As Type In _type
            If item.BaseType Is GetType(JS_Form) Then
                Try
                    ' Each form is created through its parameterless constructor. Any exception in
                    ' this block is swallowed by the empty Catch, and the loop moves on to the
                    ' next type.
                    Dim frm As JS_Form = TryCast(Activator.CreateInstance(Type.GetType(item.FullName)), JS_Form)
                    Dim _jsLang As JS_clsLangForm = frm.Lang
                    _jsLang.GetText(frm)
                    'Xoa het ngon ngu truoc do
                    If _jsLang.LangDel() = False Then
                        Exit Sub
                    End If
                    'Dich thêm mới
                    If _jsLang.LangSave() = False Then
                        Exit Sub
                    End If
                    _jsLang = Nothing
                    ' The form is closed only after its text has been saved.
                    frm.Close()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
End Module
