''' <summary>
''' The part's setup screen (menu YPZS): the settings dialog YP_frmSetup1 over YP_clsSetup, under the
''' name the menu opens.
''' </summary>
Public Class YP_frmSetup
    Inherits YP_frmSetup1
End Class
