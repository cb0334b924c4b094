' Declares an empty class, HI_clsLibs, with no members of its own.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.SVR

Public Class HI_clsLibs
End Class
