''' <summary>
''' What the editor makes for an object: a kernel on a new web folder, the object and its OBJBView,
''' Init'ed; and, when a test opens it, the blog editor tab in a shown window.
''' </summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Folder As String
    Public ReadOnly Kernel As CLMKernel
    Public ReadOnly Obj As CLMObject
    Public ReadOnly View As New OBJBView
    Public Window As Form
    Public Editor As TabBlogViewerElement

    ''' <summary>The web folder's name starts with name.</summary>
    Public Sub New(Optional ByVal name As String = "blogsite")
        Folder = Path.Combine(Path.GetTempPath(), name & "-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Folder)
        Kernel = New CLMKernel(Folder)
        Obj = New CLMObject(Kernel, "BlogViewer1")
        View.Init(Obj)
    End Sub

    ''' <summary>Gives every setting of the object a value other than its default.</summary>
    Public Sub ChangeEverySetting()
        Dim v = View
        v.m_blogname = "news"
        v.m_textcomment = "Comments"
        v.m_mailto = "me@example.org"
        v.m_color_bkc_objet = "Color3"
        v.m_color_bkc_item = "GlobalColor2"
        v.m_color_tc_date = "Color1"
        v.m_color_tc_title = "Color4"
        v.m_color_tc_description = "Color7"
        v.m_color_tc_comment = "ARGB:FF102030"
        v.m_lfdate.fontStr = "Courier,-12,400,1"
        v.m_lftitle.fontStr = "Times,-24,700,0"
        v.m_lfdescription.fontStr = "Verdana,-14,400,0"
        v.m_lfcomment.fontStr = "Georgia,-10,700,1"
        v.m_item_border = True
        v.m_thumbnail_border = False
    End Sub

    ''' <summary>Every setting of an object, as text.</summary>
    Public Shared Function Settings(ByVal v As OBJBView) As String()
        Return {v.m_blogname, v.m_textcomment, v.m_mailto, v.m_color_bkc_objet, v.m_color_bkc_item, v.m_color_tc_date, v.m_color_tc_title, _
                v.m_color_tc_description, v.m_color_tc_comment, v.m_lfdate.fontStr, v.m_lftitle.fontStr, v.m_lfdescription.fontStr, _
                v.m_lfcomment.fontStr, v.m_item_border.ToString(), v.m_thumbnail_border.ToString()}
    End Function

    Public Function FilePath(ByVal name As String) As String
        Return Folder & name
    End Function

    ''' <summary>Writes a blog settings file as the editor saves it.</summary>
    Public Sub WriteBlog(ByVal name As String, ByVal title As String, Optional ByVal rss As Boolean = False)
        File.WriteAllText(FilePath(name & ".blog"), "<rss_feed><MaxEntries>5</MaxEntries><GenerateRSS>" & rss & "</GenerateRSS>" & _
                          "<title><![CDATA[" & title & "]]></title><link><![CDATA[https://example.org/]]></link><ttl>60</ttl></rss_feed>")
    End Sub

    ''' <summary>Writes a month archive "blog_MM_YYYY.xml" with an item for each title, on days 1, 2, ...</summary>
    Public Sub WriteArchive(ByVal blog As String, ByVal month As Integer, ByVal year As Integer, ByVal ParamArray titles As String())
        Dim items = titles.Select(Function(t, i) "<item><title>" & t & "</title><link>./page.html</link><description>Text of " & t & "</description>" & _
                                      "<pubDate>" & New DateTime(year, month, i + 1, 10, 0, 0).ToString("r") & "</pubDate></item>")
        File.WriteAllText(FilePath(blog & "_" & month.ToString("00") & "_" & year & ".xml"), "<blog><channel>" & String.Concat(items) & "</channel></blog>")
    End Sub

    ''' <summary>Lets the window's messages and timers run for a while, or until done says so.</summary>
    Public Shared Sub Pump(ByVal milliseconds As Integer, Optional ByVal done As Func(Of Boolean) = Nothing)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until AndAlso (done Is Nothing OrElse Not done())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Shows the blog editor tab as the editor does, through ShowTabElement.</summary>
    Public Function OpenEditor() As TabBlogViewerElement
        Window = New Form With {.ClientSize = New Size(460, 640)}
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        Dim page As New TabPage("Blog")
        tabs.TabPages.Add(page)
        Window.Controls.Add(tabs)
        View.ShowTabElement(page)
        Window.Show()
        ' The first tick of the editor's timer fills the blog list anew and reloads the blog: let it pass.
        Pump(300)
        Editor = CType(page.Controls(0), TabBlogViewerElement)
        Return Editor
    End Function

    ''' <summary>The control of the editor with that name.</summary>
    Public Function Ctl(Of T As Control)(ByVal name As String) As T
        Return CType(Editor.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Closes the editor as the host does when the object goes: Destroy.</summary>
    Public Sub CloseEditor()
        View.Destroy()
        Window.Dispose()
        Window = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Window IsNot Nothing Then CloseEditor()
        Directory.Delete(Folder, True)
    End Sub
End Class
