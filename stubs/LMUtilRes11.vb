' Stand-in for the editor's LMUtilRes11 library: fonts, string helpers and small controls.
' CLogFont and LMSplitString do real work; ClassTool, LMShadowLine and LMInitControls are plain.
Namespace LMUtilRes11

    Public Class ClassTool
    End Class

    ''' <summary>An etched separator line.</summary>
    Public Class LMShadowLine
        Inherits Control

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
            e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, 1, Width, 1)
        End Sub
    End Class

    Public Module VBHelpers
        ''' <summary>The editor gives its controls its own look here; nothing to do in the stand-in.</summary>
        Public Sub LMInitControls(ByVal controls As Control.ControlCollection)
        End Sub

        Public Function LMSplitString(ByVal text As String, ByVal separator As String) As String()
            Return text.Split(New String() {separator}, StringSplitOptions.None)
        End Function
    End Module

    ''' <summary>A font as a LOGFONT gives it: face, height in pixels (negative: of the characters), weight, italic.</summary>
    Public Class CLogFont
        Public lfFaceName As String
        Public lfHeight As Integer
        Public lfWeight As Integer
        Public lfItalic As Integer

        Public Sub New(ByVal face As String, ByVal height As Integer, ByVal weight As Integer)
            lfFaceName = face
            lfHeight = height
            lfWeight = weight
        End Sub

        ''' <summary>The font as one string, "face,height,weight,italic".</summary>
        Public Property fontStr As String
            Get
                Return lfFaceName & "," & lfHeight & "," & lfWeight & "," & lfItalic
            End Get
            Set(ByVal value As String)
                Dim parts As String() = value.Split(","c)
                Dim height As Integer = CInt(parts(1)), weight As Integer = CInt(parts(2)), italic As Integer = CInt(parts(3))
                lfFaceName = parts(0)
                lfHeight = height
                lfWeight = weight
                lfItalic = italic
            End Set
        End Property

        Public Function CreateFont() As Font
            Dim style As FontStyle = FontStyle.Regular
            If lfWeight >= 600 Then style = style Or FontStyle.Bold
            If lfItalic <> 0 Then style = style Or FontStyle.Italic
            Return New Font(lfFaceName, Math.Max(1, Math.Abs(lfHeight)), style, GraphicsUnit.Pixel)
        End Function
    End Class

End Namespace
