' Stand-in for the editor's Options and Position tabs, which an object fills through SetTabOptions and
' SetTabPosition. Plain: each shows what it was given.
Imports LMHypKernelWrp11

Namespace HostTabs

    Public Class TabOptions
        Inherits Label

        Public Sub Init(ByVal obj As CLMObject, ByVal kind As String)
            Text = "Options of " & obj.objectname & ", kind " & kind
        End Sub
    End Class

    Public Class TabPosition
        Inherits Label

        ''' <summary>Takes the object and which of the nine position settings it offers.</summary>
        Public Sub InitTP(ByVal obj As CLMObject, ByVal ParamArray flags As Boolean())
            Text = "Position of " & obj.objectname & ": " & String.Join(" ", flags)
        End Sub
    End Class

End Namespace
