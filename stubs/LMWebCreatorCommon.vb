' Stand-in for the editor's LMWebCreatorCommon library: path helpers, saving a page, and bitmaps.
' Working replacements, written from what the plug-in calls.
Imports System.IO
Imports LMHypKernelWrp11

Namespace LMWebCreatorCommon

    Public Module PathUtilities
        ''' <summary>Makes name, a name in folder, safe for FTP: every character but letters, digits,
        ''' "_", ".", "-" and path separators becomes "_".</summary>
        Public Function ValidateNameForFTP(ByVal folder As String, ByVal name As String) As String
            Dim valid As New Text.StringBuilder
            For Each c As Char In name
                If (c >= "a"c AndAlso c <= "z"c) OrElse (c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "0"c AndAlso c <= "9"c) OrElse "_.-/\".IndexOf(c) >= 0 Then
                    valid.Append(c)
                Else
                    valid.Append("_"c)
                End If
            Next
            Return valid.ToString()
        End Function

        ''' <summary>The path of file relative to the folder basePath, as ".\sub\page.ext".</summary>
        Public Function FileToRelatifPath(ByVal basePath As String, ByVal file As String) As String
            Dim baseUri As New Uri(Path.GetFullPath(basePath.Replace("\", "/")).TrimEnd("/"c) & "/")
            Dim relative As String = Uri.UnescapeDataString(baseUri.MakeRelativeUri(New Uri(Path.GetFullPath(file.Replace("\", "/")))).ToString())
            Return ".\" & relative.Replace("/", "\")
        End Function
    End Module

    Namespace Context

        Public Module DocumentContext
            ''' <summary>Writes the page held by a kernel from GetTempKernel into its page file.</summary>
            Public Sub SavePage(ByVal kernel As CLMKernel)
                Dim fio As New KernFileIO.KernFileIO(kernel.PageFile, True)
                fio.WriteString(kernel.GetPageObjectName())
                fio.WriteString(kernel.Page.WebExtension)
                fio.Close()
            End Sub
        End Module

        Namespace Pages

            ''' <summary>A bitmap read from a file; Active is False when the file is no image.</summary>
            Public Class CBmp
                Private ReadOnly m_bmp As Bitmap

                Public Sub New(ByVal file As String)
                    Try
                        m_bmp = New Bitmap(New MemoryStream(IO.File.ReadAllBytes(file)))
                    Catch ex As Exception
                        m_bmp = Nothing
                    End Try
                End Sub

                Public ReadOnly Property Active As Boolean
                    Get
                        Return m_bmp IsNot Nothing
                    End Get
                End Property

                Public ReadOnly Property Width As Integer
                    Get
                        Return m_bmp.Width
                    End Get
                End Property

                Public ReadOnly Property Height As Integer
                    Get
                        Return m_bmp.Height
                    End Get
                End Property

                Public Sub Export(ByVal file As String, ByVal format As Imaging.ImageFormat)
                    Using stream As FileStream = IO.File.Create(file)
                        m_bmp.Save(stream, format)
                    End Using
                End Sub
            End Class

        End Namespace
    End Namespace

End Namespace
