' Stand-in for the editor's LMHypKernelWrp11 library: the document kernel of a web site and the page
' objects it holds. The palette lookup, undo steps and paths do real work; the editor itself is not rebuilt.
Imports System.IO
Imports LMHypPageWrp11

Namespace LMHypKernelWrp11

    ''' <summary>What every kernel gives. A class, not an interface, since the plug-in imports its name.</summary>
    Public MustInherit Class ILMKernel
        Public MustOverride ReadOnly Property WebPath As String
    End Class

    Public Class CLMKernel
        Inherits ILMKernel

        Private Shared ReadOnly PaletteColors As String(,) = { _
            {"Color1", "000000"}, {"Color2", "FFFFFF"}, {"Color3", "C0392B"}, {"Color4", "2E6DA4"}, _
            {"Color5", "F4F1E8"}, {"Color6", "333333"}, {"Color7", "2E8B57"}, {"Color8", "999999"}, _
            {"GlobalColor1", "FFFFFF"}, {"GlobalColor2", "DCE6F0"}}

        Private ReadOnly m_webpath As String
        ''' <summary>Language of the editor's interface, "ll-CC".</summary>
        Public ApplicationLanguage As String = "en-US"
        ''' <summary>Face name of the site's text font.</summary>
        Public TextFont As String = "Arial"
        ''' <summary>Names of the objects whose state was kept before a change, oldest first.</summary>
        Public ReadOnly UndoSteps As New List(Of String)
        ''' <summary>For a kernel made by GetTempKernel: the page it holds and the file it is saved in.</summary>
        Public ReadOnly Page As New CLMPage
        Public PageFile As String = ""

        ''' <summary>Raised when an object's settings changed and the editor must repaint it.</summary>
        Public Event PropertyChanged(ByVal objectname As String)

        Public Sub New(ByVal webFolder As String)
            m_webpath = Path.GetFullPath(webFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        End Sub

        Public Overrides ReadOnly Property WebPath As String
            Get
                Return m_webpath
            End Get
        End Property

        ''' <summary>Folder of the site's page files: the web folder here.</summary>
        Public ReadOnly Property ScnPath As String
            Get
                Return m_webpath
            End Get
        End Property

        Public Sub GetAppliactionLanguage(ByRef lang As String)
            lang = ApplicationLanguage
        End Sub

        Public Function GetObjTextFont() As String
            Return TextFont
        End Function

        Public Shared Function PaletteNames() As String()
            Dim names(PaletteColors.GetLength(0) - 1) As String
            For i As Integer = 0 To names.Length - 1
                names(i) = PaletteColors(i, 0)
            Next
            Return names
        End Function

        ''' <summary>Finds a palette name or an "ARGB:AARRGGBB" colour: found is 1 and r, g, b are set, or found is 0.</summary>
        Public Sub FindColorInPalette(ByVal name As String, ByRef found As Double, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer, ByRef index As Integer, ByVal flag As Integer)
            Dim hex As String = Nothing
            found = 0
            index = -1
            If name Is Nothing Then Return
            If name.StartsWith("ARGB:") AndAlso name.Length = 13 Then
                hex = name.Substring(7)
            Else
                For i As Integer = 0 To PaletteColors.GetLength(0) - 1
                    If PaletteColors(i, 0) = name Then
                        hex = PaletteColors(i, 1)
                        index = i
                    End If
                Next
            End If
            Dim rgb As Integer
            If hex Is Nothing OrElse Not Integer.TryParse(hex, Globalization.NumberStyles.HexNumber, Nothing, rgb) Then Return
            r = (rgb >> 16) And &HFF
            g = (rgb >> 8) And &HFF
            b = rgb And &HFF
            found = 1
        End Sub

        Public Sub PushUndoModifyObject(ByVal obj As CLMObject, ByVal flag As Boolean)
            UndoSteps.Add(obj.objectname)
        End Sub

        Public Sub ReflectPropertyChange(ByVal objectname As String)
            RaiseEvent PropertyChanged(objectname)
        End Sub

        Public Function GetTempKernel(ByVal pageFile As String) As CLMKernel
            Dim k As New CLMKernel(m_webpath)
            k.PageFile = pageFile
            Return k
        End Function

        Public Sub DestroyTempKernel(ByVal kernel As CLMKernel)
        End Sub

        Public Function GetPageObjectName() As String
            Return "Page"
        End Function

        Public Sub GetObjectFromName(ByVal name As String, ByRef obj As Object)
            obj = If(name = GetPageObjectName(), Page, Nothing)
        End Sub
    End Class

    Public Class CLMObject
        Private ReadOnly m_kernel As CLMKernel
        Public objectname As String

        Public Sub New(ByVal kernel As CLMKernel, ByVal name As String)
            m_kernel = kernel
            objectname = name
        End Sub

        Public Sub GetKernel(ByRef kernel As CLMKernel)
            kernel = m_kernel
        End Sub
    End Class

End Namespace
