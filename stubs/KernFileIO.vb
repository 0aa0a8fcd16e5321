' Stand-in for the host's file writer and reader (KernFileIO): page files and exported web files are
' written one string a line, and a page file is read back in the order it was written.
Namespace KernFileIO

    Public Class KernFileIO
        Private m_filename As String
        Private m_lines As Queue(Of String)

        ''' <summary>With create, the file is started empty for writing.</summary>
        Public Sub New(ByVal filename As String, Optional ByVal create As Boolean = False)
            m_filename = filename
            If create Then File.WriteAllText(filename, "")
        End Sub

        Public Sub WriteString(ByVal s As String)
            File.AppendAllText(m_filename, s & vbLf)
        End Sub

        ''' <summary>Reads the next string; throws past the last one.</summary>
        Public Sub LoadStringW(ByRef s As String)
            If m_lines Is Nothing Then m_lines = New Queue(Of String)(File.ReadAllLines(m_filename))
            s = m_lines.Dequeue()
        End Sub
    End Class

End Namespace
