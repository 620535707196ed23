' Stand-in for the editor's TEWrapper library: the text editor of an article, put in a panel by its
' window handle. A working replacement: a text box whose text is the article's HTML, where bold,
' italic, underline and links wrap the selection in tags.
Imports System.Text.RegularExpressions

Namespace TEWrapper

    Public Class CLMTE
        Private ReadOnly m_box As New TextBox
        Private Shared ReadOnly LinkTag As New Regex("^<a href=(""[^""]*"")>(.*)</a>$", RegexOptions.Singleline)

        Public Sub Init(ByVal panel As IntPtr, ByVal fontFace As String)
            m_box.Multiline = True
            m_box.ScrollBars = ScrollBars.Vertical
            m_box.Dock = DockStyle.Fill
            m_box.Font = New Font(fontFace, 10)
            Dim host As Control = Control.FromHandle(panel)
            host.Controls.Add(m_box)
            m_box.BringToFront()
        End Sub

        Public Property Text As String
            Get
                Return m_box.Text
            End Get
            Set(ByVal value As String)
                m_box.Text = value
            End Set
        End Property

        Public Function IsTextSelect() As Boolean
            Return m_box.SelectionLength > 0
        End Function

        Public Sub ToggleBold()
            Toggle("b")
        End Sub

        Public Sub ToggleItalic()
            Toggle("i")
        End Sub

        Public Sub ToggleUnderline()
            Toggle("u")
        End Sub

        ''' <summary>The href of the link that the selection is, quoted; "" when it is none.</summary>
        Public Function GetLink() As String
            Dim m As Match = LinkTag.Match(m_box.SelectedText)
            Return If(m.Success, m.Groups(1).Value, "")
        End Function

        ''' <summary>Makes the selection a link to href (quoted), or, with "", takes its link away.</summary>
        Public Sub SetLink(ByVal href As String)
            If Not IsTextSelect() Then Return
            Dim m As Match = LinkTag.Match(m_box.SelectedText)
            Dim inner As String = If(m.Success, m.Groups(2).Value, m_box.SelectedText)
            Replace(If(href = "", inner, "<a href=" & href & ">" & inner & "</a>"))
        End Sub

        Public Sub Close()
            m_box.Dispose()
        End Sub

        Private Sub Toggle(ByVal tag As String)
            If Not IsTextSelect() Then Return
            Dim open As String = "<" & tag & ">", close As String = "</" & tag & ">"
            Dim sel As String = m_box.SelectedText
            If sel.Length >= open.Length + close.Length AndAlso sel.StartsWith(open) AndAlso sel.EndsWith(close) Then
                Replace(sel.Substring(open.Length, sel.Length - open.Length - close.Length))
            Else
                Replace(open & sel & close)
            End If
        End Sub

        ''' <summary>Puts text in place of the selection and selects it.</summary>
        Private Sub Replace(ByVal text As String)
            Dim start As Integer = m_box.SelectionStart
            m_box.SelectedText = text
            m_box.Select(start, text.Length)
        End Sub
    End Class

End Namespace
