' Stand-in for the host's plug-in base class (KernelManageObject): the host creates one object of a
' plug-in for each element on a page and calls these members; a plug-in overrides them.
Imports FileIO = KernFileIO.KernFileIO

Namespace KernelManageObject

    Public Class CLMManageObject
        ''' <summary>The host's object (a CLMObject) that this plug-in object stands for.</summary>
        Public m_privateobjectwrp As Object
        ''' <summary>True for an object that is drawn by its plug-in only.</summary>
        Public IsVirtual As Boolean
        ''' <summary>The editor tab of each plug-in, by dll name, shared by all its objects.</summary>
        Public Shared m_tabelems As New Hashtable

        Public Overridable Sub Init(ByVal objet As Object)
            m_privateobjectwrp = objet
        End Sub

        Public Overridable ReadOnly Property ObjectName() As String
            Get
                Return ""
            End Get
        End Property

        Public Overridable Function Load(ByVal fio As FileIO) As Boolean
            Return True
        End Function

        Public Overridable Function Save(ByVal fio As FileIO) As Boolean
            Return True
        End Function

        Public Overridable Function SetPageMarkerTag() As String
            Return ""
        End Function

        Public Overridable Sub Draw(ByVal graf As Graphics, ByVal xi As Integer, ByVal yi As Integer, ByVal wi As Integer, ByVal hi As Integer)
        End Sub

        Public Overridable Sub DrawThumbnail(ByVal graf As Graphics, ByVal wi As Integer, ByVal hi As Integer)
        End Sub

        Public Overridable Function ExportDHTMLOtherScriptPre(ByVal fio As FileIO, ByVal zindex As Integer, ByVal fiojs As FileIO) As Boolean
            Return False
        End Function

        ''' <summary>Writes the object's CSS rule and, when the object has a frame, the frame's rule.</summary>
        Public Overridable Function ExportCSSObject(ByVal fio As FileIO, ByVal strCSSObj As String, ByVal strCSSFrame As String, ByVal userid As String, ByVal zindex As Integer, ByVal visible As Boolean, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean
            fio.WriteString(strCSSObj)
            If strCSSFrame <> "" Then fio.WriteString(strCSSFrame)
            Return True
        End Function

        Public Overridable Function ExportHTMLLayoutObjectPre(ByVal fio As FileIO, ByVal strFrameStart As String, ByVal strFrameEnd As String, ByVal alt As String, ByVal userid As String, ByRef tab As Integer) As Boolean
            Return False
        End Function

        Public Overridable Function ExportToDHTML(ByVal fio As FileIO, ByVal userid As String, ByVal strBaseParam As String) As Boolean
            Return False
        End Function

        Public Overridable Function GetPresetName() As String
            Return ""
        End Function

        Public Overridable Function GetPropertyClass() As Object
            Return Nothing
        End Function

        Public Overridable Function GetInfo() As String
            Return ""
        End Function

        Public Overridable Sub ShowTabElement(ByVal tab As TabPage)
        End Sub

        Public Overridable Sub SetTabOptions(ByVal tab As Object)
        End Sub

        Public Overridable Sub SetTabPosition(ByVal tab As Object)
        End Sub

        Public Overridable Sub CopyFrom(ByVal obj As CLMManageObject)
        End Sub

        Public Overridable Sub GetDefaultWH(ByRef w As Integer, ByRef h As Integer)
        End Sub

        Public Overridable Function WantDefaultMouseEvents() As Boolean
            Return True
        End Function

        Public Overridable Function WantDefaultControlBarActions() As Boolean
            Return True
        End Function

        Public Overridable Sub GetAnchorFlags(ByRef bMove As Boolean, ByRef bForceProportional As Boolean, ByRef bLeft As Boolean, ByRef bTop As Boolean, ByRef bRight As Boolean, ByRef bBottom As Boolean)
        End Sub
    End Class

End Namespace
