Imports System.ComponentModel
Imports System.Diagnostics

''' <summary>What the editor asks of OBJBView on a page: preview, publish, properties, duplicate, queries.</summary>
Public Class PublishTests

    ''' <summary>
    ''' The size matches GetDefaultWH, and the black fill means any pixel the view leaves unpainted
    ''' reads as black.
    ''' </summary>
    Private Shared Function Render(ByVal site As Site) As Bitmap
        Dim bmp As New Bitmap(320, 450)
        Using g = Graphics.FromImage(bmp)
            g.Clear(Color.Black)
            site.View.Draw(g, 0, 0, 320, 450)
        End Using
        Return bmp
    End Function

    <Fact> Public Sub DrawFillsThePaletteColoursAndShowsTheFeedIconOnlyWithAFeed()
        Using site As New Site
            site.View.m_blogname = "news"
            site.View.m_color_bkc_objet = "Color3"
            site.View.m_color_bkc_item = "GlobalColor2"
            Dim bmp = Render(site)
            ' The pixel at (100,20) shows the object colour from Color3, and the one at (200,150)
            ' shows an item filled with GlobalColor2. The corner at (5,5) matches the object
            ' colour while no feed icon is drawn, and drawing creates no blog file.
            Assert.Equal(Color.FromArgb(&HC0, &H39, &H2B).ToArgb(), bmp.GetPixel(100, 20).ToArgb())
            Assert.Equal(Color.FromArgb(&HDC, &HE6, &HF0).ToArgb(), bmp.GetPixel(200, 150).ToArgb())
            Assert.Equal(bmp.GetPixel(100, 20), bmp.GetPixel(5, 5))
            Assert.False(File.Exists(site.FilePath("news.blog")))

            ' The icon needs both the feed file and <GenerateRSS>True in the blog file.
            File.WriteAllText(site.FilePath("news_brss.xml"), "<rss/>")
            ' With GenerateRSS False the feed file alone leaves the corner unchanged. True turns
            ' it white, and deleting the feed file hides the icon again.
            File.WriteAllText(site.FilePath("news.blog"), "<rss_feed><GenerateRSS>False</GenerateRSS></rss_feed>")
            Assert.Equal(bmp.GetPixel(100, 20), Render(site).GetPixel(5, 5))
            File.WriteAllText(site.FilePath("news.blog"), "<rss_feed><GenerateRSS>True</GenerateRSS></rss_feed>")
            Assert.Equal(Color.White.ToArgb(), Render(site).GetPixel(5, 5).ToArgb())
            File.Delete(site.FilePath("news_brss.xml"))
            Assert.Equal(bmp.GetPixel(100, 20), Render(site).GetPixel(5, 5))

            ' An unknown colour leaves the background as it was.
            site.View.m_color_bkc_objet = "NoSuchColor"
            Assert.Equal(Color.Black.ToArgb(), Render(site).GetPixel(100, 20).ToArgb())

            Dim thumb As New Bitmap(100, 80)
            Using g = Graphics.FromImage(thumb)
                g.Clear(Color.Black)
                ' The thumbnail is drawn into 60 by 40, so (55,35) lies inside and must be white,
                ' while (70,50) lies outside and stays black.
                site.View.DrawThumbnail(g, 60, 40)
            End Using
            Assert.Equal(Color.White.ToArgb(), thumb.GetPixel(55, 35).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), thumb.GetPixel(70, 50).ToArgb())
        End Using
    End Sub

    ''' <summary>
    ''' Every call writes to the same page.out, and the lines are read only after Close.
    ''' </summary>
    Private Shared Function Export(ByVal site As Site, ByVal write As Action(Of KernFileIO.KernFileIO)) As String()
        Dim fio As New KernFileIO.KernFileIO(site.FilePath("page.out"), True)
        write(fio)
        fio.Close()
        Return File.ReadAllLines(site.FilePath("page.out"))
    End Function

    <Fact> Public Sub ExportWritesTheCssRulesAndTheLayout()
        Using site As New Site
            site.View.m_color_bkc_objet = "Color3"
            ' The Inner rule is one pixel narrower than the outer one (319 for 320). It ends with
            ' the object's background colour when the colour name is known.
            Dim css = Export(site, Sub(f) site.View.ExportCSSObject(f, "", "", "obj1", 4, True, 10, 20, 320, 450))
            Assert.Equal({"#obj1 {position:absolute;left:10px;top:20px;width:320px;height:450px;z-index:4;visibility:visible;}", _
                          "#obj1Inner {visibility:inherit;overflow:auto;position:relative;z-index:4;width:319px;height:450px;background-color:#C0392B;}"}, css)
            site.View.m_color_bkc_objet = "NoSuchColor"
            ' With an unknown colour the background-color declaration is left out, so the Inner
            ' rule ends right after the height.
            css = Export(site, Sub(f) site.View.ExportCSSObject(f, "", "", "obj1", 4, False, 10, 20, 320, 450))
            Assert.EndsWith("height:450px;}", css(1))

            Dim tabs As Integer
            ' The wrapper strings become lines of their own around the inner div, which is
            ' indented by two spaces. When both are empty, no wrapper lines are written.
            Dim html = Export(site, Sub(f) site.View.ExportHTMLLayoutObjectPre(f, "<span>", "</span>", "", "obj1", tabs))
            Assert.Equal({"<div id='obj1'>", "<span>", "  <div id=obj1Inner></div>", "</span>", "</div>"}, html)
            html = Export(site, Sub(f) site.View.ExportHTMLLayoutObjectPre(f, "", "", "", "obj1", tabs))
            Assert.Equal({"<div id='obj1'>", "  <div id=obj1Inner></div>", "</div>"}, html)
        End Using
    End Sub

    ''' <summary>Runs the exported line in node with a LMBlogViewer that prints its arguments as JSON.</summary>
    Private Shared Function RunScriptCall(ByVal site As Site) As String
        ' The export must be a single line, and the string 1,2,3,4,5,6,7 must come through as the
        ' call's first seven arguments.
        Dim line = Export(site, Sub(f) site.View.ExportToDHTML(f, "obj1", "1,2,3,4,5,6,7"))
        Assert.Single(line)
        File.WriteAllText(site.FilePath("call.js"), "var LMObjects = [], objindex = 0;" & vbLf & _
            "function LMBlogViewer() { console.log(JSON.stringify(Array.prototype.slice.call(arguments))); }" & vbLf & line(0))
        ' Standard error becomes the assertion message, so a line node cannot parse fails with
        ' node's own error text.
        Dim info As New ProcessStartInfo("node", site.FilePath("call.js")) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            Dim errors = p.StandardError.ReadToEnd()
            p.WaitForExit()
            Assert.True(p.ExitCode = 0, errors)
            Return output.Trim()
        End Using
    End Function

    <Fact> Public Sub ExportToDHTMLWritesAScriptCallThatParses()
        Using site As New Site
            Dim v = site.View
            site.ChangeEverySetting()
            v.m_color_tc_title = "NoSuchColor"
            ' After the seven numbers come the blog name, then the item, date, title, description
            ' and comment colours, with the unknown title colour giving "". Next are the two
            ' border flags as 1 and 0, then four fonts as face, size, weight flag and fourth
            ' field. For example, "Courier,-12,400,1" becomes "Courier",9,0,1 and
            ' "Times,-24,700,0" becomes "Times",18,1,0. The comment text and mail address follow,
            ' then two numbers.
            Assert.Equal("[1,2,3,4,5,6,7,""news"",""#DCE6F0"",""#000000"","""",""#2E8B57"",""#102030"",1,0,""Courier"",9,0,1," & _
                         """Times"",18,1,0,""Verdana"",10,0,0,""Georgia"",8,1,1,""Comments"",""me@example.org"",0,0]", RunScriptCall(site))

            v.m_blogname = ""
            v.m_textcomment = ""
            v.m_mailto = ""
            ' Cleared settings are still passed as "", so the positions of the later arguments do
            ' not move.
            Assert.StartsWith("[1,2,3,4,5,6,7,"""",", RunScriptCall(site))
            Assert.EndsWith(","""","""",0,0]", RunScriptCall(site))
            v.m_textcomment = "Say ""hi"" \o/" & vbCrLf & "now"
            ' Quotes, the backslash and CR LF must be escaped for the call to parse and for node
            ' to print the text back unchanged.
            Assert.EndsWith(",""Say \""hi\"" \\o/\r\nnow"","""",0,0]", RunScriptCall(site))

            ' The feed of a blog name with a space is saved under the name made valid for FTP.
            v.m_blogname = "my news"
            ' With the feed file and a GenerateRSS True blog file both present, the next-to-last
            ' argument becomes 1.
            File.WriteAllText(site.FilePath("my_news_brss.xml"), "<rss/>")
            File.WriteAllText(site.FilePath("my news.blog"), "<rss_feed><GenerateRSS>True</GenerateRSS></rss_feed>")
            Assert.EndsWith(",1,0]", RunScriptCall(site))
        End Using
    End Sub

    <Fact> Public Sub ThePropertyGridShowsNoneOfTheHiddenSettings()
        Using site As New Site
            Dim props = site.View.GetPropertyClass()
            ' Only properties marked Browsable(Yes) are listed, as a property grid would show
            ' them. The hidden ones must still answer, Link with Nothing and Event_Action with "".
            Dim shown = TypeDescriptor.GetProperties(props, {BrowsableAttribute.Yes}).Cast(Of PropertyDescriptor).Select(Function(p) p.Name).ToList()
            For Each hidden In {"Maximize", "ToolTip", "RollOver", "Link", "Event_Action"}
                Assert.DoesNotContain(hidden, shown)
            Next
            Assert.Null(props.Link)
            Assert.Equal("", props.Event_Action)
        End Using
    End Sub

    <Fact> Public Sub CopyFromTakesEverySetting()
        Using site As New Site
            site.ChangeEverySetting()
            Dim copy As New OBJBView
            ' The copy belongs to a second object, so matching Settings shows CopyFrom moved every
            ' listed setting across objects.
            copy.Init(New CLMObject(site.Kernel, "BlogViewer2"))
            copy.CopyFrom(site.View)
            Assert.Equal(Site.Settings(site.View), Site.Settings(copy))
        End Using
    End Sub

    <Fact> Public Sub AnswersTheEditorsQueriesAndFillsItsTabs()
        Using site As New Site
            Dim v = site.View
            v.m_blogname = "news"
            Assert.Equal("Blog viewer", v.GetPresetName())
            Assert.Equal("news", v.GetInfo())
            Assert.Equal("news", v.GetBlogName())
            Assert.Equal("BlogViewer {", v.SetPageMarkerTag())
            Dim w, h As Integer
            v.GetDefaultWH(w, h)
            Assert.Equal({320, 450}, {w, h})
            Assert.Equal(0, v.WantLink())
            Assert.Equal({False, True, False}, {v.WantDefaultMouseEvents(), v.WantDefaultVisualActions(), v.WantDefaultControlBarActions()})

            ' Both tabs start hidden; each set call must show its tab and write a text that names
            ' BlogViewer1.
            Dim options As New HostTabs.TabOptions With {.Visible = False}
            v.SetTabOptions(options)
            Assert.Equal("Options of BlogViewer1, kind BView", options.Text)
            Assert.True(options.Visible)
            Dim position As New HostTabs.TabPosition With {.Visible = False}
            v.SetTabPosition(position)
            Assert.Equal("Position of BlogViewer1: True True True False False True True True True", position.Text)
            Assert.True(position.Visible)
        End Using
    End Sub

End Class
