''' <summary>
''' Dialog for entering a blog name, checked when the text box loses focus: the name must not be
''' empty and may use only ASCII letters, digits, underscore, dot or hyphen. Error texts come from
''' the owning form's m_ResMan, reached late-bound through an Object reference.
''' </summary>
Public Class FormBlogName
    Private m_formparent As Object
    Public Sub New(ByRef f As Object)
        MyBase.New()
        InitializeComponent()
        m_formparent = f
    End Sub

    ''' <summary>
    ''' If the user picks Cancel on the message box, Undo reverts the text and focus may leave; any
    ''' other answer sets e.Cancel, so focus stays in the box.
    ''' </summary>
    Private Sub txtBlogName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBlogName.Validating
        Dim userres As MsgBoxResult

        Dim sBlogName As String = Me.txtBlogName.Text
        Dim i As Integer
        Dim chartmp As Char

        If sBlogName = "" Then
            userres = MsgBox(m_formparent.m_ResMan.GetString("RES_ERROREMPTY"), _
                             MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel, _
                             m_formparent.m_ResMan.GetString("RES_ERROR"))
            If userres = MsgBoxResult.Cancel Then
                Me.txtBlogName.Undo()
                Exit Sub
            End If
            e.Cancel = True
            Exit Sub
        End If

        ' Mid is 1-based, so i runs from 1 to Length; for "my blog" the space at position 3 fails
        ' the test, one message is shown and the loop stops.
        For i = 1 To sBlogName.Length
            chartmp = CChar(Mid(sBlogName, i, 1))
            If (chartmp >= "0" And chartmp <= "9") Or _
                (chartmp >= "a" And chartmp <= "z") Or _
                (chartmp >= "A" And chartmp <= "Z") Or _
                (chartmp = "_") Or _
                (chartmp = ".") Or _
                (chartmp = "-") Then
                'C'est bon, on teste la suite
            Else
                userres = MsgBox(m_formparent.m_ResMan.GetString("RES_INVALIDNAME"), _
                                 MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel, _
                                 m_formparent.m_ResMan.GetString("RES_ERROR"))
                If userres = MsgBoxResult.Cancel Then
                    Me.txtBlogName.Undo()
                    Exit Sub
                End If

                e.Cancel = True
                Exit For 'On sort : une fois suffit
            End If
        Next
    End Sub
End Class
