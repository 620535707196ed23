' Stand-in for the editor's LMHypPageWrp11 library: a page of the site.
Namespace LMHypPageWrp11

    Public Class CLMPage
        ''' <summary>Extension of the page once published, such as ".html".</summary>
        Public WebExtension As String = ".html"

        Public Sub SetWebExtension(ByVal extension As String)
            WebExtension = extension
        End Sub
    End Class

End Namespace
