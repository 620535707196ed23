' Stand-in for the editor's KernFileIO library: the file of records in which the editor saves its
' objects and writes its published pages. One record a line.
Imports System.IO

Namespace KernFileIO

    Public Class KernFileIO
        Private ReadOnly m_writer As StreamWriter
        Private ReadOnly m_reader As StreamReader

        ''' <summary>Opens file to write it anew, or to read it from its first record.</summary>
        Public Sub New(ByVal file As String, ByVal write As Boolean)
            If write Then
                m_writer = New StreamWriter(file, False, New Text.UTF8Encoding(False))
            Else
                m_reader = New StreamReader(file, Text.Encoding.UTF8)
            End If
        End Sub

        Public Sub WriteString(ByVal text As String)
            m_writer.WriteLine(text)
        End Sub

        ''' <summary>Reads the next record; past the last one it throws EndOfStreamException.</summary>
        Public Sub LoadStringW(ByRef text As String)
            Dim line As String = m_reader.ReadLine()
            If line Is Nothing Then Throw New EndOfStreamException("No record left")
            text = line
        End Sub

        Public Sub Close()
            If m_writer IsNot Nothing Then m_writer.Close()
            If m_reader IsNot Nothing Then m_reader.Close()
        End Sub
    End Class

End Namespace
