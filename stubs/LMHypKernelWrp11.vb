' Stand-in for the host's kernel wrapper (LMHypKernelWrp11): the document kernel of one page and the
' objects placed on it.
Namespace LMHypKernelWrp11

    ''' <summary>The kernel of one page document: its site web folder and folder of page files.</summary>
    Public Class CLMKernel
        Public WebPath As String
        Public ScnPath As String
        Friend m_pagefile As String
        Friend m_page As New LMHypPageWRP11.CLMPage

        Public Sub New(ByVal webfolder As String, ByVal pagefolder As String)
            WebPath = Path.GetFullPath(webfolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            ScnPath = Path.GetFullPath(pagefolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            LMWebCreatorCommon.Context.DocumentContext.m_kernel = Me
        End Sub

        Public Sub GetAppliactionLanguage(ByRef lang As String)
            lang = "en-US"
        End Sub

        Public Function GetObjTextFont() As Font
            Return SystemFonts.DefaultFont
        End Function

        ''' <summary>The path of a file relative to the web folder, in web form ("sub/a.png").</summary>
        Public Function FileToRelatifPathWeb(ByVal filename As String) As String
            Return Uri.UnescapeDataString(New Uri(WebPath).MakeRelativeUri(New Uri(Path.GetFullPath(filename))).ToString)
        End Function

        ''' <summary>A kernel for another page file of the same site, not opened in the editor.</summary>
        Public Function GetTempKernel(ByVal pagefile As String) As CLMKernel
            Dim k As CLMKernel = CType(MemberwiseClone(), CLMKernel)
            k.m_pagefile = pagefile
            k.m_page = New LMHypPageWRP11.CLMPage
            Return k
        End Function

        Public Function GetPageObjectName() As String
            Return m_page.name
        End Function

        Public Sub GetObjectFromName(ByVal name As String, ByRef obj As Object)
            obj = If(name = m_page.name, m_page, Nothing)
        End Sub
    End Class

    ''' <summary>One object placed on a page: its name, stored size and the plug-in that draws it.</summary>
    Public Class CLMObject
        Public objectname As String
        Public dllname As String
        Public w As Integer
        Public h As Integer
        Private m_kernel As CLMKernel

        Public Sub New(ByVal kernel As CLMKernel, ByVal name As String, ByVal dll As String, ByVal width As Integer, ByVal height As Integer)
            m_kernel = kernel
            objectname = name
            dllname = dll
            w = width
            h = height
        End Sub

        Public Sub GetKernel(ByRef kernel As CLMKernel)
            kernel = m_kernel
        End Sub
    End Class

End Namespace
