''' <summary>What the editor makes for an object: a kernel on a new web folder, the object and its OBJBView, Init'ed.</summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "blogsite-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Kernel As CLMKernel
    Public ReadOnly Obj As CLMObject
    Public ReadOnly View As New OBJBView

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Kernel = New CLMKernel(Folder)
        Obj = New CLMObject(Kernel, "BlogViewer1")
        View.Init(Obj)
    End Sub

    Public Function FilePath(ByVal name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub
End Class
