' Builds the blog-viewer tab from a manager object and a kernel object wrapper, then lists the
' blog files in the kernel's web folder for selection. The constructor fetches the kernel and the
' application language first. It then creates the designer controls and hands the panel's handle
' to a text editor and to a SubClass. Next it fills ComboBlog, selects the manager's current blog
' and enables the article buttons to match. Dispose releases the designer components before the
' base cleanup.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Resources
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Windows.Forms.TabControl
Imports System.Windows.Forms.TextBox
Imports System.Windows.Forms.ComboBox

Imports LMWebCreatorKernelRes11
Imports LMUtilRes11
Imports KernFileIO
Imports LMWebCreatorCommon
Imports LMHypKernelWrp11
Partial Public Class TabBlogViewerElement

    Inherits System.Windows.Forms.UserControl


#Region " Variables globales "

    Private m_blnInitDone As Boolean = False

    Public m_ResMan As New ResourceManager("CalviRen.strings", Me.GetType().Assembly)
    Private lmutilrestool As New LMUtilRes11.ClassTool

    Private m_modified2 As Boolean = False

    Private m_filename2 As String = ""
    Private m_path_blog As String = ""
    Private m_path_link As String = ""

    Private m_te As New TEWrapper.CLMTE
    Private WithEvents SC_PanelTE As SubClass

#End Region

    Public Sub New(ByVal objmanage As OBJBView, ByVal obj As LMHypKernelWrp11.CLMObject)
        ' Avant l'appel à InitializeComponent

        Me.m_blogviewer = objmanage
        Me.m_objwrp = obj
        Dim applicationlanguage As String

        m_objwrp.GetKernel(m_kernel)


        m_kernel.GetAppliactionLanguage(applicationlanguage)
        ' The language is split on a hyphen: the first part becomes lang and the second becomes
        ' slang, so a value with no hyphen has no second element.
        Dim tabl_lang() As String = applicationlanguage.Split(CChar("-"))
        Me.lang = tabl_lang(0)
        Me.slang = tabl_lang(1)


        InitializeComponent()

        ' This must follow InitializeComponent, since PanelTE and its handle only exist once the
        ' designer code has run.
        Me.m_te.Init(Me.PanelTE.Handle, Me.m_kernel.GetObjTextFont())

        Me.m_path_blog = m_kernel.WebPath
        Me.m_path_link = m_kernel.WebPath

        Dim FindFile() As String = Directory.GetFiles(m_kernel.WebPath, "*.blog")


        ' UBound returns the last index, so NbBLOG is one less than the file count: three files
        ' give 2, none give -1.
        Me.NbBLOG = UBound(FindFile)


        Me.ComboBlog.Items.Clear()
        Me.ComboBlog.BeginUpdate()

        For Each sFile As String In FindFile

            Dim info As New FileInfo(sFile)
            ' Strips the extension: "news.blog" has length 9 and extension length 5, which leaves
            ' the first 4 characters, "news".
            Dim sName As String = Mid$(info.Name, 1, info.Name.Length - info.Extension.Length)

            Me.ComboBlog.Items.Add(sName)

        Next

        Me.ComboBlog.EndUpdate()


        Me.ComboBlog.SelectedItem = Me.m_blogviewer.m_blogname

        ' Adding or deleting articles is allowed only when at least one blog file was found.
        If Me.ComboBlog.Items.Count > 0 Then
            Me.ButAddArticle.Enabled = True
            Me.ButDeleteArticle.Enabled = True
        Else
            Me.ButAddArticle.Enabled = False
            Me.ButDeleteArticle.Enabled = False
        End If

        Me.SC_PanelTE = New SubClass(Me.PanelTE.Handle)

        VBHelpers.LMInitControls(Me.Controls)

    End Sub

    'Contrôle remplaçant
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
