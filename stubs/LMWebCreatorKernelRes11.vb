' Stand-in for the host's shared resources library (LMWebCreatorKernelRes11): the property-grid base,
' string and control helpers, and the host's file dialogs.
Imports LMHypKernelWrp11

Namespace LMWebCreatorKernelRes11

    ''' <summary>Base of a plug-in's property-grid object: the common properties of its host object.</summary>
    Public Class ClassBasePropertiesObject
        Private m_object As CLMObject

        Public Sub SetObjectBase(ByVal objet As CLMObject)
            m_object = objet
        End Sub

        Public ReadOnly Property Width() As Integer
            Get
                Return m_object.w
            End Get
        End Property

        Public ReadOnly Property Height() As Integer
            Get
                Return m_object.h
            End Get
        End Property

        Public Property Maximize() As Boolean
        Public Property ToolTip() As String = ""
        Public Property RollOver() As String = ""
    End Class

    ''' <summary>A hyperlink set on an object.</summary>
    Public Class CLink
    End Class

    Public Module VBHelpers
        Public Function LMSplitString(ByVal s As String, ByVal separator As String) As String()
            Return Split(s, separator)
        End Function

        ''' <summary>Gives the controls the host's look; the stand-in keeps them as designed.</summary>
        Public Sub LMInitControls(ByVal controls As Control.ControlCollection)
        End Sub
    End Module

    ''' <summary>The host's dialogs that pick a file to add to the site.</summary>
    Public Class ClassOpenFile
        Public m_kernel As CLMKernel

        Public Function GetImageFile(ByVal owner As IWin32Window, ByVal filename As String, ByVal multiselect As Boolean) As String
            Return OpenFile(owner, filename, multiselect, "Images (*.jpg,*.gif,*.png,*.bmp)|*.jpg;*.jpeg;*.gif;*.png;*.bmp|(*.*)|*.*")
        End Function

        Public Function GetPodcastFile(ByVal owner As IWin32Window, ByVal filename As String, ByVal multiselect As Boolean) As String
            Return OpenFile(owner, filename, multiselect, "Audio, video (*.mp3,*.mp4,*.m4a,*.mov,*.avi,*.wmv)|*.mp3;*.mp4;*.m4a;*.m4v;*.mov;*.avi;*.wmv|(*.*)|*.*")
        End Function

        ''' <summary>The chosen file, or "" when cancelled.</summary>
        Private Function OpenFile(ByVal owner As IWin32Window, ByVal filename As String, ByVal multiselect As Boolean, ByVal filter As String) As String
            Using dlg As New OpenFileDialog
                dlg.Filter = filter
                dlg.Multiselect = multiselect
                dlg.InitialDirectory = If(filename <> "", Path.GetDirectoryName(filename), m_kernel.WebPath)
                dlg.FileName = If(filename <> "", Path.GetFileName(filename), "")
                If dlg.ShowDialog(owner) <> DialogResult.OK Then Return ""
                Return dlg.FileName
            End Using
        End Function
    End Class

    Public Class Util
        ''' <summary>Asks for a new page file in the page folder; its web extension comes in ext.</summary>
        Public Function GetNewPageFromLibrairie(ByVal owner As IWin32Window, ByRef filename As String, ByRef ext As String) As Boolean
            Using dlg As New SaveFileDialog
                dlg.Filter = "Pages (*.scn)|*.scn"
                dlg.DefaultExt = "scn"
                dlg.InitialDirectory = LMWebCreatorCommon.Context.DocumentContext.m_kernel.ScnPath
                If dlg.ShowDialog(owner) <> DialogResult.OK Then Return False
                filename = dlg.FileName
                ext = ".html"
                Return True
            End Using
        End Function
    End Class

End Namespace
