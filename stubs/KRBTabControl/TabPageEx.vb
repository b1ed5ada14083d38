' Stand-in for the KRBTabControl library's TabPageEx, written for MelmeNix: a plain TabPage.
' Not the real library.
Namespace KRBTabControl

    Public Class TabPageEx
        Inherits TabPage
    End Class

End Namespace
