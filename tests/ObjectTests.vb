Imports KernFileIO

''' <summary>The jobs that the editor calls on OBJBView: create, save and load.</summary>
Public Class ObjectTests

    <Fact> Public Sub InitTakesFontsFromTheKernelAndLoadsTheImages()
        Using site As New Site
            Dim view As New OBJBView
            site.Kernel.TextFont = "Verdana"
            view.Init(site.Obj)
            For Each lf In {view.m_lfdate, view.m_lftitle, view.m_lfdescription, view.m_lfcomment}
                Assert.Equal("Verdana", lf.lfFaceName)
            Next
            Assert.Equal("Verdana,-19,700,0", view.m_lftitle.fontStr)
            Assert.Equal("Verdana,-11,400,0", view.m_lfdate.fontStr)
            Assert.Equal("Verdana,-13,400,0", view.m_lfdescription.fontStr)
            Assert.Equal("Verdana,-11,400,0", view.m_lfcomment.fontStr)
            Assert.NotNull(view.m_bmpDraw)
            Assert.NotNull(view.m_bmpThumbnail)
            Assert.IsType(Of BlogViewerPropertyClass)(view.GetPropertyClass())
            Assert.Equal("BlogViewer1", view.ObjectName)
        End Using
    End Sub

    Private Shared Function SaveToFile(ByVal view As OBJBView, ByVal path As String) As String()
        Dim fio As New KernFileIO.KernFileIO(path, True)
        Assert.True(view.Save(fio))
        fio.Close()
        Return IO.File.ReadAllLines(path)
    End Function

    Private Shared Function LoadFromFile(ByVal view As OBJBView, ByVal path As String) As Boolean
        Dim fio As New KernFileIO.KernFileIO(path, False)
        Try
            Return view.Load(fio)
        Finally
            fio.Close()
        End Try
    End Function

    <Fact> Public Sub SaveThenLoadGivesBackEveryField()
        Using site As New Site
            Dim v = site.View
            v.m_blogname = ""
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
            Dim lines = SaveToFile(v, site.FilePath("obj.dat"))
            Assert.Equal("NULL", lines(0))
            Assert.Equal("1 0 0 0", lines.Last())

            Dim other As New OBJBView
            other.Init(site.Obj)
            other.m_blogname = "stale"
            Assert.True(LoadFromFile(other, site.FilePath("obj.dat")))
            Assert.Equal("", other.m_blogname)
            Assert.Equal("Comments", other.m_textcomment)
            Assert.Equal("me@example.org", other.m_mailto)
            Assert.Equal({"Color3", "GlobalColor2", "Color1", "Color4", "Color7", "ARGB:FF102030"}, _
                         {other.m_color_bkc_objet, other.m_color_bkc_item, other.m_color_tc_date, other.m_color_tc_title, other.m_color_tc_description, other.m_color_tc_comment})
            Assert.Equal({"Courier,-12,400,1", "Times,-24,700,0", "Verdana,-14,400,0", "Georgia,-10,700,1"}, _
                         {other.m_lfdate.fontStr, other.m_lftitle.fontStr, other.m_lfdescription.fontStr, other.m_lfcomment.fontStr})
            Assert.True(other.m_item_border)
            Assert.False(other.m_thumbnail_border)
        End Using
    End Sub

    <Fact> Public Sub LoadRefusesARecordCutShortOrBroken()
        Using site As New Site
            Dim lines = SaveToFile(site.View, site.FilePath("obj.dat"))
            File.WriteAllLines(site.FilePath("short.dat"), lines.Take(lines.Length - 1))
            Dim view As New OBJBView
            view.Init(site.Obj)
            Assert.False(LoadFromFile(view, site.FilePath("short.dat")))
            lines(lines.Length - 1) = "yes no"
            File.WriteAllLines(site.FilePath("broken.dat"), lines)
            Assert.False(LoadFromFile(view, site.FilePath("broken.dat")))
        End Using
    End Sub

End Class
