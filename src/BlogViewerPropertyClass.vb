' Exposes the blog viewer's properties to a property grid on top of the shared base properties
' class, wrapping one kernel object passed to the constructor. Inherited properties that do not
' apply are hidden with Browsable(False).
Imports System.ComponentModel
Imports LMWebCreatorKernelRes11

''' <summary>
'''     Classe gérant les proprietes propres au blog viewer
''' </summary>
''' <remarks>cf page 52 du standard com</remarks>
Public Class BlogViewerPropertyClass
Inherits ClassBasePropertiesObject

    Private m_blogviewer As OBJBView = Nothing
    Private ResMan As New Global.System.Resources.ResourceManager("CalviRen.strings", GetType(BlogViewerPropertyClass).Assembly)

    Public Sub New(ByVal objet As LMHypKernelWrp11.CLMObject, ByVal manobjet As KernelManageObject.CLMManageObject)
        MyBase.SetObjectBase(objet)
        m_blogviewer = manobjet
    End Sub

    ''' <summary>
    ''' This stays readable in code but is hidden from the grid, and it returns the base value
    ''' unchanged; ToolTip and RollOver follow the same pattern.
    ''' </summary>
    <Browsable(False)> Public Overrides ReadOnly Property Maximize() As Boolean
        Get
            Return MyBase.Maximize
        End Get
    End Property

    <Browsable(False)> Public Overrides ReadOnly Property ToolTip() As String
        Get
            Return MyBase.ToolTip
        End Get
    End Property

    <Browsable(False)> Public Overrides ReadOnly Property RollOver() As String
        Get
            Return MyBase.RollOver
        End Get
    End Property

    ''' <summary>
    ''' Unlike the pass-through properties, the link is always Nothing and the event action below is
    ''' always an empty string, whatever the wrapped object holds.
    ''' </summary>
    <Browsable(False)> Public Overrides ReadOnly Property Link() As LMWebCreatorKernelRes11.CLink
        Get
            Return Nothing
        End Get
    End Property

    <Browsable(False)> Public Overrides ReadOnly Property Event_Action() As String
        Get
            Return ""
        End Get
    End Property

End Class
