Imports KernFileIO

''' <summary>The jobs that the editor calls on OBJBView: create, save and load.</summary>
Public Class ObjectTests

    ''' <summary>
    ''' Init should copy the kernel's text face into all four fonts and give each its own size and
    ''' weight. The title gets -19 at 700, the description -13 at 400, and the date and comment -11
    ''' at 400.
    ''' </summary>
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

    ''' <summary>
    ''' The KernFileIO is closed before ReadAllLines, so every line Save wrote is in the file when
    ''' it is read back.
    ''' </summary>
    Private Shared Function SaveToFile(ByVal view As OBJBView, ByVal path As String) As String()
        Dim fio As New KernFileIO.KernFileIO(path, True)
        Assert.True(view.Save(fio))
        fio.Close()
        Return IO.File.ReadAllLines(path)
    End Function

    ''' <summary>
    ''' The Finally closes the file even when Load throws, so no handle stays open on it and
    ''' Site.Dispose can still remove the folder.
    ''' </summary>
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
            site.ChangeEverySetting()
            ' The empty blog name is written as the line "NULL". Loading into a view whose name is
            ' "stale" must turn it back into the empty string for Settings to match.
            site.View.m_blogname = ""
            Dim lines = SaveToFile(site.View, site.FilePath("obj.dat"))
            Assert.Equal("NULL", lines(0))
            Assert.Equal("1 0 0 0", lines.Last())

            Dim other As New OBJBView
            other.Init(site.Obj)
            other.m_blogname = "stale"
            Assert.True(LoadFromFile(other, site.FilePath("obj.dat")))
            Assert.Equal(Site.Settings(site.View), Site.Settings(other))
        End Using
    End Sub

    <Fact> Public Sub LoadRefusesARecordCutShortOrBroken()
        Using site As New Site
            Dim lines = SaveToFile(site.View, site.FilePath("obj.dat"))
            ' Dropping the last line leaves the record too short, and "yes no" puts text where the
            ' last line had numbers. Load must return False for both.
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
