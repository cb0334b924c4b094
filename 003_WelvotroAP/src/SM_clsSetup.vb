' Keeps the SM setup record and checks invoice numbers for duplicates. DataGet and DataSave work
' like PM_clsSetup: the first row of SM_tblSetup fills the properties, and DataSave sends all of
' them with the login ID to SM_spSetup_Save. InvCheck2 passes a series and number to
' GA_spEntryDev_Inv2, treats any returned row as a duplicate, asks the user, and can show those
' rows in AP_frmShowData.
Option Strict Off
Imports Welvotro.Libs
Public Class SM_clsSetup
    Public Property IsDisPost As Boolean
    Public Property IsCRS As Boolean
    Public Property IsUseSPM As Boolean
    Public Property IsUseSPD As Boolean
    Public Property IsOverSO As Boolean
    Public Property IsMonSVI As Boolean
    Public Property iEarlySVI As Byte
    Public Property NoneVatAcctID As String
    Public Property ComExpAcctID As String

    Public Sub New()
        IsDisPost = False
        IsCRS = False
        IsUseSPM = False
        IsUseSPD = False
        IsOverSO = False
        IsMonSVI = False
        iEarlySVI = 0
        NoneVatAcctID = ""
        ComExpAcctID = ""
    End Sub

    Public Sub DataGet()
        ' The New table is discarded once the query result is assigned below.
        Dim DT As New DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT TOP(1) * FROM SM_tblSetup"
            .SqlParaClear()
            DT = .ReturnDataTable()
        End With

        ' No row leaves the constructor values; iEarlySVI takes a Byte, so a stored value must lie
        ' in 0 to 255.
        If DT.Rows.Count > 0 Then
            IsDisPost = DT.Rows(0)("IsDisPost")
            IsCRS = DT.Rows(0)("IsCRS")
            IsUseSPM = DT.Rows(0)("IsUseSPM")
            IsUseSPD = DT.Rows(0)("IsUseSPD")
            IsOverSO = DT.Rows(0)("IsOverSO")
            IsMonSVI = DT.Rows(0)("IsMonSVI")
            iEarlySVI = DT.Rows(0)("iEarlySVI")
            NoneVatAcctID = DT.Rows(0)("NoneVatAcctID")
            ComExpAcctID = DT.Rows(0)("ComExpAcctID")
        End If
    End Sub

    Public Function DataSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@IsDisPost", IsDisPost)
            .SqlParaAdd("@IsCRS", IsCRS)
            .SqlParaAdd("@IsUseSPM", IsUseSPM)
            .SqlParaAdd("@IsUseSPD", IsUseSPD)
            .SqlParaAdd("@IsOverSO", IsOverSO)
            .SqlParaAdd("@IsMonSVI", IsMonSVI)
            .SqlParaAdd("@iEarlySVI", iEarlySVI)
            .SqlParaAdd("@NoneVatAcctID", NoneVatAcctID)
            .SqlParaAdd("@ComExpAcctID", ComExpAcctID)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            DataSave = .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Returns True only when rows came back and the message box returned DialogResult.OK, after
    ''' the dialog closes; every other path returns False.
    ''' </summary>
    Public Function InvCheck2(invSeri As String, invNo As String, iSave As Byte) As Boolean
        ' Only iSave = 2 runs the check; for example iSave = 1, or an empty series or number,
        ' returns False without querying.
        If Not (iSave = 2) Then Return False
        If invSeri.Equals("") Then Return False
        If invNo.Equals("") Then Return False

        Dim b As Boolean = False
        Dim dt As New DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spEntryDev_Inv2"
            .SqlParaClear()
            .SqlParaAdd("@InvSeri", invSeri)
            .SqlParaAdd("@InvNo", invNo)
            dt = .ReturnDataTable()
        End With

        ' The prompt says the invoice number is duplicated and asks whether to check it again.
        If (Not dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
            If JS_MsgBox("Số hóa đơn bị trùng. Anh/Chị có muốn kiểm tra lại.",
                         vbYesNo, JS_MsgImage.Question, JS_MsgButton.Button1) = DialogResult.OK Then

                ' ShowDialog is modal, so the method waits until the form closes; the rows found
                ' are passed as Data with GridID "INVDUP".
                With New AP_frmShowData
                    .GridID = "INVDUP"
                    .Msg = "Số hóa đơn bị trùng. Vui lòng kiểm tra lại."
                    .Data = dt
                    .ShowDialog()
                End With

                b = True
            End If
        End If

        Return b
    End Function
End Class
