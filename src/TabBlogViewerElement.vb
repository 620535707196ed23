Imports LMUtilRes11.ClassTool
Imports LMHypKernelWrp11
Imports LMHypPageWrp11
Imports System.ComponentModel
Imports LMUtilRes11.LMShadowLine
Imports LMWebCreatorKernelRes11.LMColorTools
Imports LMUtilRes11
Imports LMWebCreatorKernelRes11
Imports LMHypKernelWrp11.CLMObjNotes

Partial Public Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These are public fields with no property wrapper, so code outside this control can replace
    ''' the kernel, object wrapper or viewer, and no code in this class runs when that happens.
    ''' </summary>
    Public m_kernel As LMHypKernelWrp11.CLMKernel
    ''' <summary>
    ''' Like m_kernel, this starts as Nothing, so code that uses it needs it to be set first.
    ''' </summary>
    Public m_objwrp As LMHypKernelWrp11.CLMObject
    Public m_blogviewer As OBJBView

    Public lang As String 'Current user language
    Public slang As String


    ''' <summary>
    ''' As an Integer field, this starts at zero when the control is created.
    ''' </summary>
    Private NbBLOG As Integer

    ''' <summary>
    ''' Held apart from TreeView1 so the class can remember one tree node; it stays Nothing until
    ''' some code assigns it.
    ''' </summary>
    Private m_currenttreenode As TreeNode

    ''' <summary>
    ''' Container for non-visual components; in the usual Windows Forms pattern, items such as the
    ''' tooltip and image lists are added to it so they are disposed along with the control.
    ''' </summary>
    Private components As IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to one
    ''' of these fields moves those handlers onto it. Friend makes each field reachable from the
    ''' whole assembly.
    ''' </summary>
    Friend WithEvents tbItemSec As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PanelSettings As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Label1 As Label
    Friend WithEvents LmShadowLine6 As LMShadowLine
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LmShadowLine1 As LMShadowLine
    Friend WithEvents Label2 As Label
    ''' <summary>
    ''' ImageUtilList and ImageIcons are separate lists, so an image index from one has no meaning
    ''' in the other.
    ''' </summary>
    Friend WithEvents ImageUtilList As ImageList
    Friend WithEvents ButFontDescription As Button
    Friend WithEvents ButFontTitle As Button
    Friend WithEvents UcLibColorTC_Description As UCLibColorCombo
    Friend WithEvents UcLibColorTC_Title As UCLibColorCombo
    Friend WithEvents UcLibColorBKC_Item As UCLibColorCombo
    Friend WithEvents UcLibColorBKC_Object As UCLibColorCombo
    Friend WithEvents CheckBoxBorder As CheckBox
    Friend WithEvents CheckBoxThumbnailBorder As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents UcLibColorTC_Date As UCLibColorCombo
    Friend WithEvents ButFontDate As Button
    Friend WithEvents TabEntries As TabPage
    Friend WithEvents TabRSS As TabPage
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ImageIcons As ImageList
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ButDeleteArticle As Button
    Friend WithEvents ButAddArticle As Button
    Friend WithEvents PanelItem As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents PanelTE As Panel
    Friend WithEvents ButItemLink As Button
    Friend WithEvents LabelNewItem As Label
    ''' <summary>
    ''' Each date and time part has its own TextBox, as does tbItemSec, and a TextBox does not by
    ''' itself limit its text to digits or to a calendar range.
    ''' </summary>
    Friend WithEvents tbItemMin As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents tbItemHour As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents tbItemDay As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents tbItemMonth As TextBox
    Friend WithEvents tbItemYear As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents LabelThumbnail As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents ButLink As Button
    Friend WithEvents ButUnderline As Button
    Friend WithEvents ButItalic As Button
    Friend WithEvents ButBold As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
End Class
