' Holds one shared instance of each module's setup class, a default-settings object for several
' modules, and print info. Module fields are created before the module is first used, so every
' screen reads and writes the same objects.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Welvotro.CB

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AD
Imports Welvotro.CL
Imports Welvotro.DM
Imports Welvotro.IM
Imports Welvotro.MM
Imports Welvotro.MZ
Imports Welvotro.OM
Imports Welvotro.PM
Imports Welvotro.SM
Imports Welvotro.FR

Public Module AP_Shared
    Public SetupAD As New AD_clsSetup
    Public SetupCB As New CB_clsSetup
    Public SetupDM As New DM_clsSetup
    Public SetupCL As New CL_clsSetup
    Public SetupIM As New IM_clsSetup
    Public SetupPM As New PM_clsSetup
    Public SetupSM As New SM_clsSetup
    Public SetupMM As New MM_clsSetup
    Public SetupOM As New OM_clsSetup
    Public SetupMZ As New MZ_clsSetup

    ''' <summary>
    ''' Default-value objects exist only for IM, MM, PM, OM and SM, a subset of the setup modules
    ''' above.
    ''' </summary>
    Public DefaultIM As New IM_clsDefault
    Public DefaultMM As New MM_clsDefault
    Public DefaultPM As New PM_clsDefault
    Public DefaultOM As New OM_clsDefault
    Public DefaultSM As New SM_clsDefault

    Public PrintInfo As New FR_clsPrintInfo

End Module
