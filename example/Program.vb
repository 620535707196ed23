' Does the web-site editor's part for one blog viewer object on a web folder: creates and loads it,
' shows its preview, its editing tab, the Options and Position tabs and its properties, publishes and
' duplicates it, and on closing lets it save its blog and saves it into its file.
Imports CalviRen
Imports HostTabs
Imports KernFileIO
Imports LMHypKernelWrp11

Module Program
    <STAThread> Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        ' The first command-line argument names the site folder; with none, a folder named "site"
        ' under the current directory is used.
        Application.Run(New HostForm(If(args.Length > 0, args(0), "site")))
    End Sub
End Module

Public Class HostForm
    Inherits Form

    Private ReadOnly m_folder As String
    Private WithEvents m_kernel As CLMKernel
    Private ReadOnly m_obj As CLMObject
    Private ReadOnly m_view As New OBJBView
    Private m_copy As OBJBView
    Private ReadOnly m_preview As New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.White}
    Private ReadOnly m_properties As New PropertyGrid With {.Dock = DockStyle.Fill}

    Public Sub New(ByVal folder As String)
        ' The folder is created before GetFullPath and the kernel use it, and CreateDirectory does
        ' nothing when it already exists.
        Directory.CreateDirectory(folder)
        m_folder = Path.GetFullPath(folder)
        ' The editor works in the site's folder.
        Environment.CurrentDirectory = m_folder
        m_kernel = New CLMKernel(m_folder)
        ' The object name also fixes ObjectFile, so the object is stored as BlogViewer1.obj in the
        ' site folder.
        m_obj = New CLMObject(m_kernel, "BlogViewer1")
        m_view.Init(m_obj)
        ' On a first run there is no file, and the view keeps what Init gave it. Reading passes
        ' False here, while Publish and closing pass True before they write.
        If File.Exists(ObjectFile) Then
            Dim fio As New KernFileIO.KernFileIO(ObjectFile, False)
            m_view.Load(fio)
            fio.Close()
        End If

        ClientSize = New Size(1250, 680)
        Dim tabs As New TabControl With {.Dock = DockStyle.Right, .Width = 470}
        Dim blogTab As New TabPage("Blog") With {.AutoScroll = True}
        m_view.ShowTabElement(blogTab)
        Dim optionsTab As New TabPage("Options"), positionTab As New TabPage("Position"), propertiesTab As New TabPage("Properties")
        ' Both controls start hidden, and the view receives them through SetTabOptions and
        ' SetTabPosition.
        Dim options As New TabOptions With {.Dock = DockStyle.Fill, .Visible = False}
        Dim position As New TabPosition With {.Dock = DockStyle.Fill, .Visible = False}
        optionsTab.Controls.Add(options)
        positionTab.Controls.Add(position)
        m_view.SetTabOptions(options)
        m_view.SetTabPosition(position)
        ' Kernel_PropertyChanged refreshes this grid when the kernel reports a change.
        m_properties.SelectedObject = m_view.GetPropertyClass()
        propertiesTab.Controls.Add(m_properties)
        tabs.TabPages.AddRange({blogTab, optionsTab, positionTab, propertiesTab})

        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Dim publish As New Button With {.Text = "Publish", .AutoSize = True}
        Dim duplicate As New Button With {.Text = "Duplicate", .AutoSize = True}
        AddHandler publish.Click, AddressOf Publish_Click
        AddHandler duplicate.Click, AddressOf Duplicate_Click
        AddHandler m_preview.Paint, AddressOf Preview_Paint
        buttons.Controls.AddRange({publish, duplicate})
        ' Docking follows the reverse of this order. The tabs take the right edge first, the
        ' buttons then span the bottom left of them, and the preview fills the rest.
        Controls.AddRange({m_preview, buttons, tabs})
        UpdateTitle()
    End Sub

    Private ReadOnly Property ObjectFile As String
        Get
            Return Path.Combine(m_folder, m_obj.objectname & ".obj")
        End Get
    End Property

    Private Sub UpdateTitle()
        Text = m_view.GetPresetName() & " - " & m_view.GetInfo()
    End Sub

    Private Sub Kernel_PropertyChanged(ByVal objectname As String) Handles m_kernel.PropertyChanged
        ' Repainting the preview updates the title too.
        m_preview.Invalidate()
        m_properties.Refresh()
    End Sub

    Private Sub Preview_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim w, h As Integer
        ' GetDefaultWH fills w and h by reference. With w = 300 the view is drawn at x = 10 and
        ' the copy at x = 320, leaving a 10-pixel gap.
        m_view.GetDefaultWH(w, h)
        m_view.Draw(e.Graphics, 10, 10, w, h)
        If m_copy IsNot Nothing Then m_copy.Draw(e.Graphics, 20 + w, 10, w, h)
        ' The origin moves to 10 pixels below the main drawing. The 81 x 61 rectangle at -1,-1
        ' outlines the 80 x 60 thumbnail from just outside it.
        e.Graphics.TranslateTransform(10, 20 + h)
        m_view.DrawThumbnail(e.Graphics, 80, 60)
        e.Graphics.DrawRectangle(Pens.Gray, -1, -1, 81, 61)
        UpdateTitle()
    End Sub

    Private Sub Publish_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim w, h, tabs As Integer
        Dim id As String = m_obj.objectname
        m_view.GetDefaultWH(w, h)
        ' The page goes to BlogViewer1.html in the site folder. It holds the CSS export in style,
        ' the layout in the body, then the script export.
        Dim fio As New KernFileIO.KernFileIO(Path.Combine(m_folder, id & ".html"), True)
        fio.WriteString("<!DOCTYPE html><html><head><meta charset=""utf-8""><style>")
        m_view.ExportCSSObject(fio, "", "", id, 1, True, 10, 10, w, h)
        fio.WriteString("</style></head><body>")
        m_view.ExportHTMLLayoutObjectPre(fio, "", "", "", id, tabs)
        fio.WriteString("<script>")
        ' With w = 300 and h = 200 this gives "BlogViewer1",10,10,300,200,1,1, the same position
        ' and size as the CSS export.
        m_view.ExportToDHTML(fio, id, """" & id & """,10,10," & w & "," & h & ",1,1")
        fio.WriteString("</script></body></html>")
        fio.Close()
    End Sub

    Private Sub Duplicate_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Each click replaces the earlier copy, named for example BlogViewer1Copy. It is only
        ' drawn, and Publish and closing use m_view alone.
        m_copy = New OBJBView
        m_copy.Init(New CLMObject(m_kernel, m_obj.objectname & "Copy"))
        m_copy.CopyFrom(m_view)
        m_preview.Invalidate()
    End Sub

    ' Mono checks every field when the window closes; the disabled ones, of a blog not made yet, are left out.
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateChildren(ValidationConstraints.Enabled)
    End Function

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' Destroy runs before Save. The base call comes last, so FormClosed handlers run after the
        ' object file is written.
        m_view.Destroy()
        Dim fio As New KernFileIO.KernFileIO(ObjectFile, True)
        m_view.Save(fio)
        fio.Close()
        MyBase.OnFormClosed(e)
    End Sub
End Class
