''' <summary>
''' Checks the RSS name typed into txtRSSName when the box loses focus, using message strings from
''' the parent form's m_ResMan. Retry keeps focus in the box by cancelling validation, while Cancel
''' undoes the last edit.
''' </summary>
Public Class FormRSSName
    Dim m_formparent As Object

    Public Sub New(ByRef f As Object)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_formparent = f
    End Sub

    Private Sub txtRSSName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRSSName.Validating
        Dim sval As String = txtRSSName.Text
        Dim i As Integer
        If sval = "" Then
            Dim ret As MsgBoxResult = MsgBox(m_formparent.m_ResMan.GetString("RES_ERROREMPTY"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_formparent.m_ResMan.GetString("RES_ERROR"))
            If ret = MsgBoxResult.Cancel Then
                txtRSSName.Undo()
            Else
                e.Cancel = True
            End If
            Exit Sub
        End If
        ' Mid is 1-based, so i runs from 1 to Length. Only ASCII letters, digits, underscore,
        ' period and hyphen pass, and the loop stops at the first other character so only one
        ' message shows.
        For i = 1 To sval.Length
            Dim c As Char = Mid(sval, i, 1)
            If (c >= "0" And c <= "9") Or (c >= "a" And c <= "z") Or (c >= "A" And c <= "Z") Or (c = "_") Or (c = ".") Or (c = "-") Then
            Else
                Dim ret As MsgBoxResult = MsgBox(m_formparent.m_ResMan.GetString("RES_INVALIDNAME"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_formparent.m_ResMan.GetString("RES_ERROR"))
                If ret = MsgBoxResult.Cancel Then
                    txtRSSName.Undo()
                Else
                    e.Cancel = True
                End If
                Exit For
            End If
        Next
    End Sub
End Class
