''' <summary>
''' Asks the address of the link that the selected text of an article becomes. The caller reads
''' tbLink after OK. f, the editor tab that opens it, is taken as FormBlogName takes it.
''' </summary>
Public Class FormLink
    Public Sub New(ByRef f As Object)
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
