''' <summary>The blog editor tab, TabBlogViewerElement, driven as a user does.</summary>
Public Class EditorTests

    ''' <summary>
    ''' Message texts are looked up by name in the resources of the assembly that holds OBJBView, so
    ''' each assertion compares with the exact text a message box showed and Dialogs.Messages
    ''' recorded.
    ''' </summary>
    Private Shared ReadOnly Strings As New Resources.ResourceManager("CalviRen.strings", GetType(OBJBView).Assembly)

    Private Shared Function Res(ByVal name As String) As String
        Return Strings.GetString(name)
    End Function

    ''' <summary>
    ''' A blog passed True to WriteBlog opens with its RSS box checked; a site with no blog file
    ''' leaves the list empty and both article buttons disabled.
    ''' </summary>
    <Fact> Public Sub OpeningListsTheBlogsAndLoadsTheObjectsBlog()
        Using site As New Site
            site.WriteBlog("news", "News feed", True)
            site.WriteBlog("diary", "My diary")
            site.View.m_blogname = "news"
            site.OpenEditor()
            Dim combo = site.Ctl(Of ComboBox)("ComboBlog")
            ' The items are sorted before comparing, so the test does not depend on the order in
            ' which the blog files are listed.
            Assert.Equal({"diary", "news"}, combo.Items.Cast(Of String).OrderBy(Function(s) s))
            Assert.Equal("news", combo.SelectedItem)
            ' These are the values the editor shows for a blog written by Site.WriteBlog.
            Assert.Equal("News feed", site.Ctl(Of TextBox)("tbRSSTilte").Text)
            Assert.Equal("https://example.org/", site.Ctl(Of TextBox)("tbRSSLink").Text)
            Assert.Equal("5", site.Ctl(Of TextBox)("tbRSSMaxEntries").Text)
            Assert.Equal("60", site.Ctl(Of TextBox)("tbRSSTTL").Text)
            Assert.True(site.Ctl(Of CheckBox)("CheckBoxRSS").Checked)
            Assert.True(site.Ctl(Of Button)("ButAddArticle").Enabled)
            Assert.True(site.Ctl(Of Button)("ButDeleteArticle").Enabled)
        End Using
        ' A second, empty site shows the editor with no blog loaded.
        Using site As New Site
            site.OpenEditor()
            Assert.Empty(site.Ctl(Of ComboBox)("ComboBlog").Items)
            Assert.False(site.Ctl(Of Button)("ButAddArticle").Enabled)
            Assert.False(site.Ctl(Of Button)("ButDeleteArticle").Enabled)
        End Using
    End Sub
    ''' <summary>Types a name in the dialog that asks it and clicks OK.</summary>
    Private Shared Sub TypeName(ByVal dialog As Form, ByVal name As String)
        ' Find searches nested containers too, and Single fails unless exactly one match exists;
        ' Dialogs.Click moves the focus first, so the name box is validated before OK is clicked.
        dialog.Controls.Find("txtBlogName", True).Single().Text = name
        Dialogs.Click(CType(dialog.Controls.Find("ButOk", True).Single(), Button))
    End Sub

    ''' <summary>
    ''' The first Dialogs has no answers, so any dialog would be cancelled and noted; its empty
    ''' Messages proves that the first blog is made without asking anything.
    ''' </summary>
    <Fact> Public Sub NewMakesTheFirstBlogThenAsksANameAndRefusesBadOnes()
        Using site As New Site
            site.OpenEditor()
            Using none As New Dialogs()
                Dialogs.Click(site.Ctl(Of Button)("ButNew"))
                Assert.Empty(none.Messages)
            End Using
            Assert.Equal("blog", site.View.m_blogname)
            Dim blog = IO.File.ReadAllText(site.FilePath("blog.blog"))
            ' A new blog is written with default settings: 10 entries, no RSS, a placeholder link,
            ' language en and a TTL of 1140, which the TTL box then shows.
            For Each setting In {"<MaxEntries>10</MaxEntries>", "<GenerateRSS>False</GenerateRSS>", "<link><![CDATA[https://your_web_site.com/]]></link>", "<language>en</language>", "<ttl>1140</ttl>"}
                Assert.Contains(setting, blog)
            Next
            Assert.Equal("1140", site.Ctl(Of TextBox)("tbRSSTTL").Text)

            ' d is declared before it is assigned so that the lambdas can call d.Reply; they read
            ' d only when they run, after the constructor has returned.
            Dim d As Dialogs = Nothing
            d = New Dialogs(Sub(f)
                                ' One answer drives the name dialog three times: each refused name
                                ' opens a message box modally inside the click, the next queued
                                ' answer replies Retry, and the click returns with the name dialog
                                ' still open.
                                TypeName(f, "")
                                TypeName(f, "my blog")
                                TypeName(f, "second")
                            End Sub, Sub(f) d.Reply(DialogResult.Retry)(f), Sub(f) d.Reply(DialogResult.Retry)(f))
            Using d
                Dialogs.Click(site.Ctl(Of Button)("ButNew"))
                ' All three answers were used, and only the two refusals produced message texts.
                Assert.Equal(0, d.Pending)
                Assert.Equal({Res("RES_ERROREMPTY"), Res("RES_INVALIDNAME")}, d.Messages)
            End Using
            Assert.Equal("second", site.View.m_blogname)
            Assert.True(IO.File.Exists(site.FilePath("second.blog")))
        End Using
    End Sub
    <Fact> Public Sub SwitchingBlogsAsksToSaveChangesAndShowsTheMonthsNewestFirst()
        Using site As New Site
            site.WriteBlog("news", "News feed")
            site.WriteBlog("diary", "My diary")
            ' WriteArchive takes the month, the year and article titles; the tree must list months
            ' newest first, so March 2024 comes before January 2024 and December 2023.
            site.WriteArchive("news", 1, 2024, "January")
            site.WriteArchive("news", 3, 2024, "March")
            site.WriteArchive("news", 12, 2023, "December")
            site.View.m_blogname = "news"
            site.OpenEditor()
            Dim tree = site.Ctl(Of TreeView)("TreeView1")
            Assert.Equal({"03 2024", "01 2024", "12 2023"}, tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            ' An article node reads day, " - ", title.
            Assert.Equal("01 - March", tree.Nodes(0).Nodes(0).Text)

            ' Editing the title marks the blog as changed, so switching blogs asks RES_NOTSAVE.
            site.Ctl(Of TextBox)("tbRSSTilte").Text = "Latest news"
            Dim combo = site.Ctl(Of ComboBox)("ComboBlog")
            Dim d As Dialogs = Nothing
            d = New Dialogs(Sub(f) d.Reply(DialogResult.Cancel)(f), Sub(f) d.Reply(DialogResult.Yes)(f))
            Using d
                ' Cancel keeps the blog loaded, and the list shows it again.
                combo.SelectedItem = "diary"
                ' Cancel puts the combo back on the loaded blog and keeps the unsaved title.
                Assert.Equal({"news", "news", "Latest news"}, {combo.SelectedItem, site.View.m_blogname, site.Ctl(Of TextBox)("tbRSSTilte").Text})
                Assert.Single(d.Messages)
                combo.SelectedItem = "diary"
                ' Yes saves the changed blog and then loads diary, which has no archives, so the
                ' tree empties.
                Assert.Equal({Res("RES_NOTSAVE"), Res("RES_NOTSAVE")}, d.Messages)
            End Using
            Assert.Contains("<![CDATA[Latest news]]>", IO.File.ReadAllText(site.FilePath("news.blog")))
            Assert.Equal("diary", site.View.m_blogname)
            Assert.Equal("My diary", site.Ctl(Of TextBox)("tbRSSTilte").Text)
            Assert.Empty(tree.Nodes)
        End Using
    End Sub
    <Fact> Public Sub ArticlesAreAddedEditedAndDeleted()
        Using site As New Site
            ' A blog name with a space has its archives under the name made valid for FTP.
            site.WriteBlog("my news", "News feed")
            ' The archives are written under "my_news", the underscored form of the blog name, and
            ' the editor must find them there.
            site.WriteArchive("my_news", 1, 2024, "January")
            site.WriteArchive("my_news", 2, 2024, "February")
            site.View.m_blogname = "my news"
            site.OpenEditor()
            Dim tree = site.Ctl(Of TreeView)("TreeView1")
            Dim delete = site.Ctl(Of Button)("ButDeleteArticle")
            Dim d As Dialogs = Nothing
            d = New Dialogs(Sub(f) d.Reply(DialogResult.No)(f), Sub(f) d.Reply(DialogResult.Yes)(f))
            Using d
                ' Nodes(1) is the older month, January; deleting a month asks RES_DELETEARCHVES,
                ' and No keeps it while Yes removes it.
                tree.SelectedNode = tree.Nodes(1)
                delete.PerformClick()
                Assert.Equal({"02 2024", "01 2024"}, tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                delete.PerformClick()
                Assert.Equal({Res("RES_DELETEARCHVES"), Res("RES_DELETEARCHVES")}, d.Messages)
            End Using
            Assert.Equal({"02 2024"}, tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

            ' Two adds create the current month's node, which sorts above February 2024 and
            ' becomes Nodes(0).
            site.Ctl(Of Button)("ButAddArticle").PerformClick()
            site.Ctl(Of Button)("ButAddArticle").PerformClick()
            Dim month = tree.Nodes(0)
            Assert.Equal(DateTime.Now.ToString("MM yyyy"), month.Text)
            ' Substring(5) skips the "DD - " day prefix, leaving the default title of each new
            ' article.
            Assert.Equal({"New article", "New article"}, month.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text.Substring(5)))
            ' The newest article is selected, so the edits below go to month.Nodes(0).
            Assert.Same(month.Nodes(0), tree.SelectedNode)
            site.Ctl(Of TextBox)("tbItemTitle").Text = "Second"
            site.Ctl(Of Panel)("PanelTE").Controls.OfType(Of TextBox).Single().Text = "Hello <b>world</b>"
            site.Ctl(Of TextBox)("tbItemLink").Text = "./page.html"
            ' Each pair sets the box named tbItem plus the part before the colon, for instance
            ' tbItemDay gets "10".
            For Each field In {"Year:2024", "Month:2", "Day:10", "Hour:09", "Min:30", "Sec:00"}
                site.Ctl(Of TextBox)("tbItem" & field.Split(":"c)(0)).Text = field.Split(":"c)(1)
            Next
            ' Selecting another node commits the edits, so the edited node is relabelled "10 -
            ' Second".
            tree.SelectedNode = month.Nodes(1)
            Assert.Equal("10 - Second", month.Nodes(0).Text)
            ' No Dialogs is active here, so deleting an article must open no question.
            delete.PerformClick()
            Assert.Equal({"10 - Second"}, month.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

            ' Deleting the only article of February 2024 also removes its month node, leaving just
            ' the current month.
            tree.SelectedNode = tree.Nodes(1).Nodes(0)
            delete.PerformClick()
            Assert.Equal({month}, tree.Nodes.Cast(Of TreeNode))

            site.CloseEditor()
            ' After closing, the emptied month has no archive file, and the current month's file
            ' holds the single remaining article.
            Assert.False(IO.File.Exists(site.FilePath("my_news_02_2024.xml")))
            Dim saved As New Xml.XmlDocument
            saved.Load(site.FilePath("my_news_" & DateTime.Now.ToString("MM_yyyy") & ".xml"))
            Dim item = saved.SelectSingleNode("/blog/channel/item")
            Assert.Single(saved.SelectNodes("//item"))
            ' pubDate is written in RFC 1123 form from the local time entered, converted to UTC.
            Assert.Equal({"Second", "Hello <b>world</b>", "./page.html", New DateTime(2024, 2, 10, 9, 30, 0).ToUniversalTime().ToString("r")}, _
                         {"title", "description", "link", "pubDate"}.Select(Function(n) item.SelectSingleNode(n).InnerText))
        End Using
    End Sub
    <Fact> Public Sub ArticleLinksPicturesAndTextFormats()
        Using site As New Site, outside As New Site
            site.WriteBlog("news", "News feed")
            site.WriteArchive("news", 1, 2024, "January")
            site.View.m_blogname = "news"
            site.OpenEditor()
            Dim tree = site.Ctl(Of TreeView)("TreeView1")
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            Dim link = site.Ctl(Of TextBox)("tbItemLink")
            IO.File.WriteAllText(outside.FilePath("page.html"), "")
            Directory.CreateDirectory(site.FilePath("sub"))
            IO.File.WriteAllText(site.FilePath("sub/page.html"), "")
            Dim d As Dialogs = Nothing
            ' The first pick is outside the site and is refused with RES_BADLINKPATH, answered OK,
            ' leaving the link as it was; the second, inside the site, is stored relative to the
            ' site folder.
            d = New Dialogs(Dialogs.PickFile(outside.FilePath("page.html")), Sub(f) d.Reply(DialogResult.OK)(f), Dialogs.PickFile(site.FilePath("sub/page.html")))
            Using d
                site.Ctl(Of Button)("ButItemLink").PerformClick()
                Assert.Equal({Res("RES_BADLINKPATH")}, d.Messages)
                Assert.Equal("./page.html", link.Text)
                site.Ctl(Of Button)("ButItemLink").PerformClick()
                Assert.Equal("./sub/page.html", link.Text)
            End Using

            Using bmp As New Bitmap(300, 400)
                bmp.Save(outside.FilePath("pic.png"), Imaging.ImageFormat.Png)
            End Using
            Using bmp As New Bitmap(200, 100)
                bmp.Save(outside.FilePath("shot.bmp"), Imaging.ImageFormat.Bmp)
            End Using
            Dim item = CType(tree.SelectedNode.Tag, Xml.XmlNode)
            ' Each chosen picture is copied into the site.
            Using New Dialogs(Dialogs.PickFile(outside.FilePath("pic.png")), Dialogs.PickFile(outside.FilePath("shot.bmp")))
                site.Ctl(Of Button)("ButItemThumbnail").PerformClick()
                Assert.Equal("./pic.png", site.Ctl(Of TextBox)("tbItemThumbnail").Text)
                Assert.True(IO.File.Exists(site.FilePath("pic.png")))
                ' The thumbnail sizes fit a 120 by 90 box keeping the aspect ratio: 300x400 scales
                ' by 90/400 = 0.225 to 67.5, rounded to 68, by 90.
                Assert.Equal({"68", "90"}, {item.SelectSingleNode("thumbnailW").InnerText, item.SelectSingleNode("thumbnailH").InnerText})
                site.Ctl(Of Button)("ButItemThumbnail").PerformClick()
                ' A BMP is saved as a JPEG under the same base name; 200x100 scales by 120/200 =
                ' 0.6 to 120 by 60.
                Assert.Equal("./shot.jpg", site.Ctl(Of TextBox)("tbItemThumbnail").Text)
                Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, Image.FromFile(site.FilePath("shot.jpg")).RawFormat.Guid)
                Assert.Equal({"120", "60"}, {item.SelectSingleNode("thumbnailW").InnerText, item.SelectSingleNode("thumbnailH").InnerText})
            End Using

            Dim text = site.Ctl(Of Panel)("PanelTE").Controls.OfType(Of TextBox).Single()
            text.Text = "hello world"
            ' Select(6, 5) takes "world", so Bold wraps exactly that word in b tags.
            text.Select(6, 5)
            site.Ctl(Of Button)("ButBold").PerformClick()
            Assert.Equal("hello <b>world</b>", text.Text)
            text.Select(0, 5)
            Dim butLink = site.Ctl(Of Button)("ButLink")
            ' The link button follows the selection only after the editor's timer has run, so the
            ' test pumps messages until it is enabled.
            Site.Pump(2000, Function() butLink.Enabled)
            Using New Dialogs(Sub(f)
                                  f.Controls.Find("tbLink", True).Single().Text = "page.html"
                                  Dialogs.Click(CType(f.Controls.Find("ButOk", True).Single(), Button))
                              End Sub)
                butLink.PerformClick()
            End Using
            ' The href is stored quoted, and the earlier bold tags are kept.
            Assert.Equal("<a href=""page.html"">hello</a> <b>world</b>", text.Text)
        End Using
    End Sub
    <Fact> Public Sub TheTimerKeepsTheBlogListAndPanelsCurrent()
        Using site As New Site
            site.OpenEditor()
            ' With no blog loaded, the settings panel and the RSS box stay disabled.
            Site.Pump(300)
            Assert.False(site.Ctl(Of Panel)("PanelSettings").Enabled)
            Assert.False(site.Ctl(Of CheckBox)("CheckBoxRSS").Enabled)
            ' The blog file is written on disk after the editor is open; only the editor's timer
            ' can pick it up, so the test pumps up to two seconds for it.
            site.WriteBlog("news", "News feed", True)
            site.View.m_blogname = "news"
            Dim combo = site.Ctl(Of ComboBox)("ComboBlog")
            Site.Pump(2000, Function() combo.Items.Count = 1)
            Assert.Equal({"news"}, combo.Items.Cast(Of String))
            Assert.Equal("news", combo.SelectedItem)
            Assert.Equal("News feed", site.Ctl(Of TextBox)("tbRSSTilte").Text)
            Assert.True(site.Ctl(Of Panel)("PanelSettings").Enabled)
            Assert.True(site.Ctl(Of Panel)("PanelRSS").Enabled)
            site.WriteBlog("diary", "My diary")
            ' A blog added later joins the list without changing the loaded blog or its title.
            Site.Pump(2000, Function() combo.Items.Count = 2)
            Assert.Equal({"diary", "news"}, combo.Items.Cast(Of String).OrderBy(Function(s) s))
            Assert.Equal("news", site.View.m_blogname)
            Assert.Equal("News feed", site.Ctl(Of TextBox)("tbRSSTilte").Text)
        End Using
    End Sub
    <Fact> Public Sub RssSettingsAreChecked()
        Using site As New Site
            site.WriteBlog("news", "News feed", True)
            site.View.m_blogname = "news"
            site.OpenEditor()
            ' The RSS tab is selected first so that its boxes are shown and can take the focus.
            site.Ctl(Of TabControl)("TabControl1").SelectedTab = site.Ctl(Of TabPage)("TabRSS")
            Dim title = site.Ctl(Of TextBox)("tbRSSTilte")
            Dim stayed As New List(Of Boolean)
            Dim d As Dialogs = Nothing
            d = New Dialogs(Enumerable.Repeat(Of Action(Of Form))(Sub(f) d.Reply(DialogResult.Retry)(f), 4).ToArray())
            Using d
                ' Each entry names a box and the text typed into it; moving the focus to the title
                ' validates the box, and a refused value keeps the focus there after its message
                ' is answered Retry.
                For Each entry In {"tbRSSMaxEntries:ten", "tbRSSMaxEntries:10", "tbRSSTTL:x", "tbRSSTTL:60", "tbRSSLink:", "tbRSSLink:example.org/", "tbRSSLink:https://example.org"}
                    Dim box = site.Ctl(Of TextBox)(entry.Split(":"c)(0))
                    box.Focus()
                    box.Text = entry.Substring(entry.IndexOf(":"c) + 1)
                    title.Focus()
                    stayed.Add(Dialogs.Active(site.Window) Is box)
                Next
                Assert.Equal({"RES_BADMAXENTRIES", "RES_BADTTL", "RES_BADRSSLINK", "RES_BADLINK"}.Select(AddressOf Res), d.Messages)
            End Using
            ' Only "ten", "x", the empty link and the link without a scheme are refused;
            ' "example.org/" fails with RES_BADLINK after the empty one failed with
            ' RES_BADRSSLINK.
            Assert.Equal({True, False, True, False, True, True, False}, stayed)
            ' The accepted link gets a trailing slash.
            Assert.Equal("https://example.org/", site.Ctl(Of TextBox)("tbRSSLink").Text)
        End Using
    End Sub

    <Fact> Public Sub EachDisplayChangeUpdatesTheObjectAndItsPreview()
        Using site As New Site
            site.WriteBlog("news", "News feed")
            site.View.m_blogname = "news"
            site.OpenEditor()
            Dim repaints = 0
            ' Each PropertyChanged from the kernel counts as one repaint of the preview.
            AddHandler site.Kernel.PropertyChanged, Sub(name) repaints += 1
            Dim steps = site.Kernel.UndoSteps
            site.Ctl(Of TabControl)("TabControl1").SelectedTab = site.Ctl(Of TabPage)("TabDisplay")

            ' Picking a palette name in the inner combo raises SettingChanged, which sets the
            ' object's background colour and pushes one undo step.
            site.Ctl(Of LMWebCreatorKernelRes11.UCLibColorCombo)("UcLibColorBKC_Object").Controls.OfType(Of ComboBox).Single().SelectedItem = "Color3"
            Assert.Equal("Color3", site.View.m_color_bkc_objet)
            Assert.Equal({1, 1}, {steps.Count, repaints})

            Using New Dialogs(Sub(f)
                                  ' These lines reach Mono's font dialog through its private
                                  ' fields, choose size 24 and click OK.
                                  Dim dialog = f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                                  Dim field = Function(n As String) dialog.GetType().GetField(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog)
                                  Dim sizes = CType(field("fontsizeListBox"), ListBox)
                                  sizes.SelectedIndex = sizes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToList().IndexOf("24")
                                  CType(field("okButton"), Button).PerformClick()
                              End Sub)
                site.Ctl(Of Button)("ButFontDate").PerformClick()
            End Using
            ' ChooseFontNoColorStr stores the height in pixels at 96 dpi as a negative number: 24
            ' * 96 / 72 = 32, so -32.
            Assert.Equal(-32, site.View.m_lfdate.lfHeight)
            ' A font pushes no undo step of its own; colours, borders and the comment do.
            Assert.Equal({1, 2}, {steps.Count, repaints})

            ' Unchecking the border pushes the second undo step and the third repaint.
            site.Ctl(Of CheckBox)("CheckBoxBorder").Checked = False
            Assert.False(site.View.m_item_border)
            Assert.Equal({2, 3}, {steps.Count, repaints})

            site.Ctl(Of TabControl)("TabControl1").SelectedTab = site.Ctl(Of TabPage)("TabEntries")
            Dim comment = site.Ctl(Of TextBox)("TextComment")
            Dim d As Dialogs = Nothing
            d = New Dialogs(Sub(f) d.Reply(DialogResult.Retry)(f))
            Using d
                ' The comment box is validated when the focus leaves it: "Write to us" is
                ' accepted, while the empty text is refused with RES_BADTEXTCOMMENT and the kept
                ' value stays.
                For Each value In {"Write to us", ""}
                    comment.Focus()
                    comment.Text = value
                    site.Ctl(Of TreeView)("TreeView1").Focus()
                Next
                Assert.Equal({Res("RES_BADTEXTCOMMENT")}, d.Messages)
            End Using
            Assert.Equal("Write to us", site.View.m_textcomment)
            Assert.Equal(3, steps.Count)
        End Using
    End Sub
    <Fact> Public Sub ClosingTheEditorSavesTheBlogItsArchivesAndItsFeed()
        ' The site's name given here contains a space.
        Using site As New Site("blog site")
            site.WriteBlog("news", "News feed", True)
            site.WriteArchive("news", 3, 2024, "A1", "A2", "A3", "A4")
            site.WriteArchive("news", 2, 2024, "B1", "B2", "B3")
            site.View.m_blogname = "news"
            site.OpenEditor()
            ' The blog file is deleted while the editor is open, so its presence afterwards proves
            ' that closing writes it again.
            IO.File.Delete(site.FilePath("news.blog"))
            site.CloseEditor()
            Assert.Contains("<GenerateRSS>True</GenerateRSS>", IO.File.ReadAllText(site.FilePath("news.blog")))
            Dim count = Function(file As String, path As String)
                            Dim doc As New Xml.XmlDocument
                            doc.Load(site.FilePath(file))
                            Return doc.SelectNodes(path).Count
                        End Function
            Assert.Equal({4, 3}, {count("news_03_2024.xml", "//item"), count("news_02_2024.xml", "//item")})
            Dim feed As New Xml.XmlDocument
            feed.Load(site.FilePath("news_brss.xml"))
            Assert.Equal("News feed", feed.SelectSingleNode("/rss/channel/title").InnerText)
            ' The feed holds five items, newest month first: all four March articles, then the
            ' first of February.
            Assert.Equal({"A1", "A2", "A3", "A4", "B1"}, feed.SelectNodes("//item/title").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText))
            ' An article's relative link is joined to the blog's link in the feed.
            Assert.Equal("https://example.org/page.html", feed.SelectSingleNode("//item/link").InnerText)
        End Using
        Using site As New Site
            site.WriteBlog("diary", "My diary")
            ' A blog without RSS has any stale feed file removed on close, while its own file is
            ' kept.
            IO.File.WriteAllText(site.FilePath("diary_brss.xml"), "<rss/>")
            site.View.m_blogname = "diary"
            site.OpenEditor()
            site.CloseEditor()
            Assert.False(IO.File.Exists(site.FilePath("diary_brss.xml")))
            Assert.True(IO.File.Exists(site.FilePath("diary.blog")))
        End Using
    End Sub

End Class
