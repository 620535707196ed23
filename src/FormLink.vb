''' <summary>
''' Asks the address of the link that the selected text of an article becomes. The caller reads
''' tbLink after OK.
''' </summary>
Public Class FormLink
    Private m_formparent As Object

    Public Sub New(ByRef f As Object)
        MyBase.New()
        InitializeComponent()
        m_formparent = f
    End Sub
End Class
