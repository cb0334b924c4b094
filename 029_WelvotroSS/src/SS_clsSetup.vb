' Holds one user's serial-port and station settings, with defaults that stay in place until
' DataGet replaces them from SS_spSetup_Get for UserID. DataSave sends the same fields back
' through SS_spSetup_Save. Both methods clear the shared JS_SVR parameters before adding their
' own, because that helper's state carries over between calls.
Imports System.IO.Ports
Imports Welvotro.Libs.JS_Common

Public Class SS_clsSetup
    ''' <summary>
    ''' Taken from JS_LoginID when the instance is created, so a later login change has no effect
    ''' unless UserID is set again.
    ''' </summary>
    Public Property UserID As String = JS_LoginID
    Public Property PortName As String = "COM1"
    Public Property Baudrate As Integer = 1200
    Public Property Databit As Integer = 8
    ''' <summary>
    ''' The integer defaults convert to the enum members with those values: 1 is StopBits.One, and 0
    ''' is Parity.None and Handshake.None below.
    ''' </summary>
    Public Property Stopbit As StopBits = 1
    Public Property Pari As Parity = 0
    Public Property Handshake As Handshake = 0
    Public Property IsRightToLeft As Boolean = False
    Public Property TagsName As String = ""
    Public Property SplitID As String = "="
    Public Property LabelPrtID As String = ""
    Public Property iLabelPrt As Integer = 2
    Public Property iCountPrt As Integer = 2
    Public Property IsScrap As Boolean = False
    Public Property IsEmp As Boolean = True
    Public Property IsMac As Boolean = True
    Public Property IsPack As Boolean = True
    Public Property IsPause1 As Boolean = False
    Public Property IsPause2 As Boolean = False
    Public Property IsQuant As Boolean = True


    ''' <summary>
    ''' Declared without a return type, so the result comes back as Object; the characters are
    ''' reversed in a copy, so "COM1" gives "1MOC".
    ''' </summary>
    Public Function Reverse(ByVal str As String)
        Dim arr As Char() = str.ToCharArray()
        Array.Reverse(arr)
        Return New String(arr)
    End Function

    Public Sub DataGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spSetup_Get"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            ' Only the first row is read, and an empty result makes Rows(0) throw. Each column is
            ' converted implicitly to its property's type, so a DBNull value fails conversion.
            ' Handshake is not among the loaded fields.
            Dim dt As DataTable = .ReturnDataTable()
            PortName = dt.Rows(0)("PortName")
            TagsName = dt.Rows(0)("TagsName")
            Baudrate = dt.Rows(0)("Baudrate")
            Databit = dt.Rows(0)("Databit")
            Stopbit = dt.Rows(0)("Stopbit")
            Pari = dt.Rows(0)("Parity")
            IsRightToLeft = dt.Rows(0)("IsRightToLeft")
            SplitID = dt.Rows(0)("SplitID")
            LabelPrtID = dt.Rows(0)("LabelPrtID")
            iLabelPrt = dt.Rows(0)("iLabelPrt")
            iCountPrt = dt.Rows(0)("iCountPrt")
            IsScrap = dt.Rows(0)("IsScrap")
            IsEmp = dt.Rows(0)("IsEmp")
            IsMac = dt.Rows(0)("IsMac")
            IsPack = dt.Rows(0)("IsPack")
            IsPause1 = dt.Rows(0)("IsPause1")
            IsPause2 = dt.Rows(0)("IsPause2")
            IsQuant = dt.Rows(0)("IsQuant")
        End With
    End Sub

    ''' <summary>
    ''' Returns whatever ExecNonTrans reports for the save; each parameter name must match one the
    ''' stored procedure declares.
    ''' </summary>
    Public Function DataSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spSetup_Save"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@PortName", PortName)
            .SqlParaAdd("@Baudrate", Baudrate)
            .SqlParaAdd("@Databit", Databit)
            .SqlParaAdd("@Stopbit", Stopbit)
            .SqlParaAdd("@Parity", Pari)
            .SqlParaAdd("@IsRightToLeft", IsRightToLeft)
            .SqlParaAdd("@TagsName", TagsName)
            .SqlParaAdd("@SplitID", SplitID)
            .SqlParaAdd("@LabelPrtID", LabelPrtID)
            .SqlParaAdd("@iLabelPrt", iLabelPrt)
            .SqlParaAdd("@iCountPrt", iCountPrt)
            .SqlParaAdd("@IsScrap", IsScrap)
            .SqlParaAdd("@IsEmp", IsEmp)
            .SqlParaAdd("@IsMac", IsMac)
            .SqlParaAdd("@IsPack", IsPack)
            .SqlParaAdd("@IsPause1", IsPause1)
            .SqlParaAdd("@IsPause2", IsPause2)
            .SqlParaAdd("@IsQuant", IsQuant)
            Return .ExecNonTrans()
        End With
    End Function

End Class
