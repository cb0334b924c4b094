' Opens report windows from menu IDs. FR_Call picks a routine by the menu ID in the JS_ParaFR it
' gets, and each routine follows the same steps. It loads the current user's permission for its
' fixed menu ID and stops if the run is not allowed. It then reuses the named report form if one
' is already open, or creates it otherwise. It hands that form the permission object and the
' caller's parameters, and shows it as a child of the main window. IsThrilldown on the parameters
' is raised only while the form is shown and activated.
Option Compare Text

Imports DevExpress.Utils
Imports Welvotro.Libs

''' <summary>
''' Every routine here is public, so each can also be called directly and skip FR_Call; each still
''' does its own permission check.
''' </summary>
Public Module MM_Print
    ''' <summary>
    ''' Dispatches on _ParaFR.MenuID. An ID with no matching case, such as "MM84", falls through the
    ''' Select and opens nothing.
    ''' </summary>
    Public Sub FR_Call(ByVal _ParaFR As JS_ParaFR)
        ' iReturn is set to 1 before dispatch. It keeps that value when no case matches or when
        ' the chosen routine exits on a failed permission check, because none of the routines here
        ' change it.
        _ParaFR.iReturn = 1

        ' Under Option Compare Text this string match ignores case, so a MenuID of "mm61" reaches
        ' MPTrial just as "MM61" does.
        Select Case _ParaFR.MenuID
            Case "MM61"
                MPTrial(_ParaFR)
            Case "MM62"
                MPProgr(_ParaFR)
            Case "MM63"
                MPallo1(_ParaFR)
            Case "MM64"
                MPallo2(_ParaFR)
            Case "MM68"
                MPclosed(_ParaFR)
            Case "MM69"
                MPSch(_ParaFR)
            Case "MM71"
                MRTrial(_ParaFR)
            Case "MM81"
                MOTrialF(_ParaFR)
            Case "MM82"
                MOTrialM(_ParaFR)
            Case "MM83"
                MOBalM(_ParaFR)
            Case "MM85"
                MOListME(_ParaFR)
            Case "MM86"
                MOListMFM(_ParaFR)
            Case "MM87"
                MOListMFF(_ParaFR)
            Case "MM88"
                MOclosed(_ParaFR)
            Case "MM89"
                MOTrial(_ParaFR)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the MM61 report. The later routines repeat these steps and differ only in the menu ID
    ''' and the form they use.
    ''' </summary>
    Public Sub MPTrial(ByVal _ParaFR As JS_ParaFR)
        ' The permission object is kept and later given to the form, so the form gets the same
        ' rights that passed the check here.
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM61"
            ' The permission is looked up for the logged-in user from JS_LoginID, not for any user
            ' carried in _ParaFR.
            .UserID = JS_LoginID
            ' The branch is given as "%" instead of one specific branch.
            .BranchID = "%"

            ' AllowLoad must run before IsRun is read, because IsRun is the result the next line
            ' tests.
            .AllowLoad()
            ' Denied access ends the routine before any form is looked up or created, so no window
            ' appears and no open form is changed.
            If .IsRun = False Then Exit Sub
        End With

        ' A form that is already open is reused, so the report gets a single window and opening
        ' the menu again brings that window forward.
        Dim _Form = JS_GetOpenedForm("MM_rptMPTrial")
        If _Form Is Nothing Then
            ' A new instance is created only when the lookup returns Nothing.
            _Form = New MM_rptMPTrial
        End If
        With _Form
            ' On a reused form these two assignments replace the permission and parameters the
            ' form held before, so the latest call's values apply.
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            ' The flag is True only while Show and Activate run below, so whatever the form does
            ' during those calls sees it set.
            .ParaFR.IsThrilldown = True
            ' The MDI parent is set before Show, so the form opens inside the main window.
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            ' Resetting the flag after showing means anything reading this parameter object later
            ' sees False again.
            .ParaFR.IsThrilldown = False
        End With

        ' Clearing the local variables does not close anything. The form stays open as an MDI
        ' child and keeps its own reference to _MA.
        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM62. It checks that menu's permission and shows MM_rptMPProgr, reusing an open
    ''' instance.
    ''' </summary>
    Public Sub MPProgr(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM62"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMPProgr")
        If _Form Is Nothing Then
            _Form = New MM_rptMPProgr
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM63. The permission check uses "MM63" before any form work.
    ''' </summary>
    Public Sub MPallo1(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM63"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        ' The lookup name here is "MM_rptMPallocated1", while the type created below is
        ' MM_rptMPallocatedR.
        Dim _Form = JS_GetOpenedForm("MM_rptMPallocated1")
        If _Form Is Nothing Then
            _Form = New MM_rptMPallocatedR
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM64. The lookup name is "MM_rptMPallocated2", and when nothing is found an
    ''' MM_rptMPallocatedO is created.
    ''' </summary>
    Public Sub MPallo2(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM64"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMPallocated2")
        If _Form Is Nothing Then
            _Form = New MM_rptMPallocatedO
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM68 and opens MM_rptMPclosed. A denied MM68 permission leaves any open instance
    ''' untouched.
    ''' </summary>
    Public Sub MPclosed(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM68"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMPclosed")
        If _Form Is Nothing Then
            _Form = New MM_rptMPclosed
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM69. The form is looked up as "MM_rptMPschd" and created as MM_rptMPschd.
    ''' </summary>
    Public Sub MPSch(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM69"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMPschd")
        If _Form Is Nothing Then
            _Form = New MM_rptMPschd
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM71. The lookup uses "MM_rptMRTrial" and the type created is MM_rptMRtrial; they
    ''' differ only in letter case.
    ''' </summary>
    Public Sub MRTrial(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM71"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMRTrial")
        If _Form Is Nothing Then
            _Form = New MM_rptMRtrial
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM88 and opens MM_rptMOclosed through the same permission, reuse and show steps.
    ''' </summary>
    Public Sub MOclosed(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM88"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOclosed")
        If _Form Is Nothing Then
            _Form = New MM_rptMOclosed
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM89. It is the last case in FR_Call and opens MM_rptMOTrial.
    ''' </summary>
    Public Sub MOTrial(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM89"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOTrial")
        If _Form Is Nothing Then
            _Form = New MM_rptMOTrial
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub

    ''' <summary>
    ''' Handles MM81 and opens MM_rptMOTrialF, checking the MM81 permission for the logged-in user
    ''' first.
    ''' </summary>
    Public Sub MOTrialF(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM81"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOTrialF")
        If _Form Is Nothing Then
            _Form = New MM_rptMOTrialF
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub

    ''' <summary>
    ''' Handles MM82 and opens MM_rptMOTrialM. The IsThrilldown flag is raised and cleared around
    ''' Show and Activate here too.
    ''' </summary>
    Public Sub MOTrialM(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM82"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOTrialM")
        If _Form Is Nothing Then
            _Form = New MM_rptMOTrialM
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM83 and opens MM_rptMOBalM, passing the same _ParaFR object the caller gave to
    ''' FR_Call.
    ''' </summary>
    Public Sub MOBalM(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM83"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOBalM")
        If _Form Is Nothing Then
            _Form = New MM_rptMOBalM
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Opens MM_rptMOschd for MM84 with the same steps as MPTrial.
    ''' </summary>
    Public Sub MOschd(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            ' Permission is checked under MM84, so a user without that menu right gets no window
            ' from this routine.
            .MenuID = "MM84"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOschd")
        If _Form Is Nothing Then
            _Form = New MM_rptMOschd
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM87. The routine name ends in FF, but the form it finds or creates is
    ''' MM_rptMOListMF.
    ''' </summary>
    Public Sub MOListMFF(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM87"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOListMF")
        If _Form Is Nothing Then
            _Form = New MM_rptMOListMF
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM86. The routine name ends in MFM, but the form it uses is MM_rptMOListMU.
    ''' </summary>
    Public Sub MOListMFM(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM86"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOListMU")
        If _Form Is Nothing Then
            _Form = New MM_rptMOListMU
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
    ''' <summary>
    ''' Handles MM85 and opens MM_rptMOListME. Like the others, it clears only its local references
    ''' at the end.
    ''' </summary>
    Public Sub MOListME(ByVal _ParaFR As JS_ParaFR)
        Dim _MA As New JS_MenuAllow
        With _MA
            .MenuID = "MM85"
            .UserID = JS_LoginID
            .BranchID = "%"

            .AllowLoad()
            If .IsRun = False Then Exit Sub
        End With

        Dim _Form = JS_GetOpenedForm("MM_rptMOListME")
        If _Form Is Nothing Then
            _Form = New MM_rptMOListME
        End If
        With _Form
            .MenuAllow = _MA
            .ParaFR = _ParaFR

            .ParaFR.IsThrilldown = True
            .MdiParent = JS_MainForm
            .Show()
            .Activate()
            .ParaFR.IsThrilldown = False
        End With

        _Form = Nothing

        _MA = Nothing
    End Sub
End Module
