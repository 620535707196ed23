''' <summary>The blog editor tab, TabBlogViewerElement, driven as a user does.</summary>
Public Class EditorTests

    <Fact> Public Sub OpeningListsTheBlogsAndLoadsTheObjectsBlog()
        Using site As New Site
            site.WriteBlog("news", "News feed", True)
            site.WriteBlog("diary", "My diary")
            site.View.m_blogname = "news"
            site.OpenEditor()
            Dim combo = site.Ctl(Of ComboBox)("ComboBlog")
            Assert.Equal({"diary", "news"}, combo.Items.Cast(Of String).OrderBy(Function(s) s))
            Assert.Equal("news", combo.SelectedItem)
            Assert.Equal("News feed", site.Ctl(Of TextBox)("tbRSSTilte").Text)
            Assert.Equal("https://example.org/", site.Ctl(Of TextBox)("tbRSSLink").Text)
            Assert.Equal("5", site.Ctl(Of TextBox)("tbRSSMaxEntries").Text)
            Assert.Equal("60", site.Ctl(Of TextBox)("tbRSSTTL").Text)
            Assert.True(site.Ctl(Of CheckBox)("CheckBoxRSS").Checked)
            Assert.True(site.Ctl(Of Button)("ButAddArticle").Enabled)
            Assert.True(site.Ctl(Of Button)("ButDeleteArticle").Enabled)
        End Using
        Using site As New Site
            site.OpenEditor()
            Assert.Empty(site.Ctl(Of ComboBox)("ComboBlog").Items)
            Assert.False(site.Ctl(Of Button)("ButAddArticle").Enabled)
            Assert.False(site.Ctl(Of Button)("ButDeleteArticle").Enabled)
        End Using
    End Sub

End Class
