''' <summary>
''' Asks for the target of the link put on the description's selected text. f is the tab that opens it.
''' </summary>
Public Class FormLink
    Public Sub New(ByVal f As Object)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
