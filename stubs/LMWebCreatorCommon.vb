' Stand-in for the host's common library (LMWebCreatorCommon): path helpers and the open document.
Imports LMHypKernelWrp11

Namespace LMWebCreatorCommon

    Public Class PathUtilities
        ''' <summary>Replaces each character that is unsafe in a server file name with "_".</summary>
        Public Shared Function ValidateNameForFTP(ByVal folder As String, ByVal name As String) As String
            Return folder & Regex.Replace(name, "[^A-Za-z0-9._/-]", "_")
        End Function

        ''' <summary>The path of a file relative to a folder, in the ".\sub\a.scn" form.</summary>
        Public Shared Function FileToRelatifPath(ByVal folder As String, ByVal filename As String) As String
            Dim rel As String = New Uri(folder).MakeRelativeUri(New Uri(Path.GetFullPath(filename))).ToString
            Return ".\" & Uri.UnescapeDataString(rel).Replace("/", "\")
        End Function
    End Class

End Namespace

Namespace LMWebCreatorCommon.Context

    Public Class DocumentContext
        ''' <summary>The kernel of the document open in the editor.</summary>
        Friend Shared m_kernel As CLMKernel

        ''' <summary>Writes the page file of a kernel: its page object's web extension.</summary>
        Public Shared Sub SavePage(ByVal kernel As CLMKernel)
            Dim fio As New KernFileIO.KernFileIO(kernel.m_pagefile, True)
            fio.WriteString(kernel.m_page.name)
            fio.WriteString(kernel.m_page.webextension)
        End Sub
    End Class

End Namespace
