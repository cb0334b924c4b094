''' <summary>
''' The start: connects, logs in, checks who is online and the licence, loads what the screens
''' expect loaded, and runs the main window.
''' </summary>
Public Module Program

    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        JS_DesignMode = False
        If Not JS_SVR.IsConnected Then
            JS_Funs.JS_MsgBox("Không kết nối được cơ sở dữ liệu.", MsgBoxStyle.OkOnly, JS_MsgImage.StopOrQuit, JS_MsgButton.OKOnly)
            Return
        End If
        Using login As New frmLogin
            If login.ShowDialog() <> DialogResult.OK Then Return
        End Using
        Dim online As New AD_clsOnline
        online.ListLoad()
        If Not online.IsLoginCount() OrElse Not online.IsLicensed() Then Return
        SetupLoad()
        Application.Run(New frmMain)
    End Sub

    ''' <summary>The settings, combos, find bars, module setups and object list that every screen reads.</summary>
    Public Sub SetupLoad()
        JS_SetupAP = New AP_clsSetup
        AD_Menu.AD_Setup1_Load()
        AD_Menu.AD_Setup2_Load()
        Call New CL.CL_slkObjectList().DataLoad()
        ' The shared lists that screens read before they create a list of their own (IST the items, DZA the currencies,
        ' accounts, projects, jobs and cost items): each loader fills its list on creation while it is still empty.
        Dim loaders As Object() = {New CL.CL_slkItemList(), New CL.CL_cmbForgList(), New CL.CL_cmbAccountList(),
                                   New CL.CL_slkProjList(), New CL.CL_slkJobList(), New CL.CL_slkCostList()}
    End Sub

End Module
