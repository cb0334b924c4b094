' Extends three DevExpress controls, a tab page, a tab navigation page and a split container, each
' with two plain string properties, Text1 and Text2, that the code here only stores.
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation

Public Class JS_XtraTabPage
    Inherits XtraTabPage
    Public Property Text1 As String
    Public Property Text2 As String

End Class

Public Class JS_TabNavigationPage
    Inherits TabNavigationPage
    Public Property Text1 As String
    Public Property Text2 As String
    ''' <summary>
    ''' Shadows hides the base Text, so setting Text through this type changes the Caption shown on
    ''' the tab header; calls made through a TabNavigationPage reference still reach the base Text.
    ''' </summary>
    Public Shadows Property Text As String
        Get
            Return MyBase.Caption
        End Get
        Set(value As String)
            MyBase.Caption = value
        End Set
    End Property
End Class

Public Class JS_SplitContainerControl
    Inherits SplitContainerControl
    Public Property Text1 As String
    Public Property Text2 As String
End Class
