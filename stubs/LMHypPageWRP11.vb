' Stand-in for the host's page wrapper (LMHypPageWRP11): the page object of a page document.
Namespace LMHypPageWRP11

    Public Class CLMPage
        Public name As String = "Page"
        Public webextension As String = ".html"

        Public Sub SetWebExtension(ByVal ext As String)
            webextension = ext
        End Sub
    End Class

End Namespace
