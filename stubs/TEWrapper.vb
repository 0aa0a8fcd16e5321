' Stand-in for the host's text editor (TEWrapper): an HTML text box put into a window of the plug-in,
' whose buttons wrap the selection in tags.
Namespace TEWrapper

    Public Class CLMTE
        Private m_box As TextBox
        Private Shared ReadOnly LinkPattern As New Regex("^<a href=(""[^""]*"")>(.*)</a>$", RegexOptions.Singleline)

        Public Sub Init(ByVal handle As IntPtr, ByVal font As Font)
            m_box = New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .Font = font}
            Control.FromHandle(handle).Controls.Add(m_box)
        End Sub

        Public Property Text() As String
            Get
                Return m_box.Text
            End Get
            Set(ByVal value As String)
                m_box.Text = value
            End Set
        End Property

        Public Sub ToggleBold()
            ToggleTag("b")
        End Sub

        Public Sub ToggleItalic()
            ToggleTag("i")
        End Sub

        Public Sub ToggleUnderline()
            ToggleTag("u")
        End Sub

        ''' <summary>Wraps the selection in the tag, or unwraps a selection that it already wraps.</summary>
        Private Sub ToggleTag(ByVal tag As String)
            Dim sel As String = m_box.SelectedText
            Dim open As String = "<" & tag & ">"
            Dim close As String = "</" & tag & ">"
            If sel.Length >= open.Length + close.Length AndAlso sel.StartsWith(open) AndAlso sel.EndsWith(close) Then
                ReplaceSelection(sel.Substring(open.Length, sel.Length - open.Length - close.Length))
            Else
                ReplaceSelection(open & sel & close)
            End If
        End Sub

        ''' <summary>The target of the selected link in double quotes, or "".</summary>
        Public Function GetLink() As String
            Dim m As Match = LinkPattern.Match(m_box.SelectedText)
            Return If(m.Success, m.Groups(1).Value, "")
        End Function

        ''' <summary>Links the selection to a target given in double quotes; "" removes the link.</summary>
        Public Sub SetLink(ByVal target As String)
            Dim m As Match = LinkPattern.Match(m_box.SelectedText)
            Dim inner As String = If(m.Success, m.Groups(2).Value, m_box.SelectedText)
            ReplaceSelection(If(target = "", inner, "<a href=" & target & ">" & inner & "</a>"))
        End Sub

        Public Function IsTextSelect() As Boolean
            Return m_box.SelectionLength > 0
        End Function

        Public Sub Close()
            m_box.Parent.Controls.Remove(m_box)
            m_box.Dispose()
        End Sub

        Private Sub ReplaceSelection(ByVal s As String)
            Dim start As Integer = m_box.SelectionStart
            m_box.SelectedText = s
            m_box.Select(start, s.Length)
        End Sub
    End Class

End Namespace
