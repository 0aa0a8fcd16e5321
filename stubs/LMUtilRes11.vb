' Stand-in for the host's utility library (LMUtilRes11); the plug-in only creates its tool class.
Namespace LMUtilRes11

    Public Class ClassTool
    End Class

End Namespace
