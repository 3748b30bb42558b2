' Stand-in for the host editor's LMHypPageWRP10: its wrapper of a page.
Namespace LMHypPageWRP10
    Public Class CLMPage
        ' The page's language code, like "FR".
        Public WebResLang As String = ""
    End Class
End Namespace
