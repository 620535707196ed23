' Stand-in for the editor's LMWebCreatorKernelRes11 library: the base of an object's properties, the
' palette colour picker and the editor's file, font and page dialogs. The colour picker and the dialogs
' do real work with the framework's controls; the properties base is plain.
Imports LMHypKernelWrp11
Imports LMUtilRes11

Namespace LMWebCreatorKernelRes11

    Public Class CLink
    End Class

    ''' <summary>Properties that every object shows in the editor's property grid.</summary>
    Public Class ClassBasePropertiesObject
        Private m_objet As CLMObject
        Private ReadOnly m_link As New CLink

        Public Sub SetObjectBase(ByVal objet As CLMObject)
            m_objet = objet
        End Sub

        Public Overridable ReadOnly Property Maximize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overridable ReadOnly Property ToolTip As String
            Get
                Return ""
            End Get
        End Property

        Public Overridable ReadOnly Property RollOver As String
            Get
                Return ""
            End Get
        End Property

        Public Overridable ReadOnly Property Link As CLink
            Get
                Return m_link
            End Get
        End Property

        Public Overridable ReadOnly Property Event_Action As String
            Get
                Return "None"
            End Get
        End Property
    End Class

    ''' <summary>Picks a colour of the kernel's palette by its name.</summary>
    Public Class UCLibColorCombo
        Inherits UserControl

        Private WithEvents m_combo As New ComboBox
        Private m_kernel As CLMKernel
        Private m_couleur As String = ""
        Private m_setting As Boolean

        Public Property CheckBoxTrans As Boolean
        Public Property ComboOffsetX As Integer
        Public Property HideTrans As Boolean
        Public Property LabelOffsetX As Integer
        Public Property NoPalette As Boolean

        ''' <summary>Raised when the user picks another colour.</summary>
        Public Event SettingChanged()

        Public Sub New()
            m_combo.Dock = DockStyle.Fill
            m_combo.DropDownStyle = ComboBoxStyle.DropDownList
            m_combo.DrawMode = DrawMode.OwnerDrawFixed
            Controls.Add(m_combo)
        End Sub

        Public Sub Init(ByVal kernel As CLMKernel)
            m_kernel = kernel
            m_setting = True
            m_combo.Items.Clear()
            m_combo.Items.AddRange(CLMKernel.PaletteNames())
            m_setting = False
            Couleur = m_couleur
        End Sub

        Public Property Couleur As String
            Get
                Return m_couleur
            End Get
            Set(ByVal value As String)
                m_couleur = value
                m_setting = True
                If Not m_combo.Items.Contains(value) Then m_combo.Items.Add(value)
                m_combo.SelectedItem = value
                m_setting = False
            End Set
        End Property

        Private Sub m_combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_combo.SelectedIndexChanged
            If m_setting OrElse m_combo.SelectedItem Is Nothing Then Return
            m_couleur = CStr(m_combo.SelectedItem)
            RaiseEvent SettingChanged()
        End Sub

        Private Sub m_combo_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles m_combo.DrawItem
            e.DrawBackground()
            If e.Index < 0 Then Return
            Dim name As String = CStr(m_combo.Items(e.Index))
            Dim found As Double, r, g, b, index As Integer
            If m_kernel IsNot Nothing Then m_kernel.FindColorInPalette(name, found, r, g, b, index, -1)
            If found = 1 Then
                Using brush As New SolidBrush(Color.FromArgb(r, g, b))
                    e.Graphics.FillRectangle(brush, e.Bounds.X + 2, e.Bounds.Y + 2, 20, e.Bounds.Height - 4)
                End Using
                e.Graphics.DrawRectangle(Pens.Black, e.Bounds.X + 2, e.Bounds.Y + 2, 20, e.Bounds.Height - 4)
            End If
            TextRenderer.DrawText(e.Graphics, name, e.Font, New Point(e.Bounds.X + 26, e.Bounds.Y + 1), e.ForeColor)
        End Sub
    End Class

    ''' <summary>The editor's font dialog, without the colour.</summary>
    Public Class FormChooseFont
        Private ReadOnly m_kernel As CLMKernel

        Public Sub New(ByVal kernel As CLMKernel)
            m_kernel = kernel
        End Sub

        ''' <summary>Shows the font of fontStr (a CLogFont string); on OK, fontStr becomes the chosen font.</summary>
        Public Sub ChooseFontNoColorStr(ByRef fontStr As String)
            Dim lf As New CLogFont(m_kernel.GetObjTextFont(), -13, 400)
            lf.fontStr = fontStr
            Using dlg As New FontDialog
                dlg.ShowColor = False
                dlg.Font = lf.CreateFont()
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                lf.lfFaceName = dlg.Font.Name
                lf.lfHeight = -CInt(Math.Round(dlg.Font.SizeInPoints * 96 / 72))
                lf.lfWeight = If(dlg.Font.Bold, 700, 400)
                lf.lfItalic = If(dlg.Font.Italic, 1, 0)
                fontStr = lf.fontStr
            End Using
        End Sub
    End Class

    ''' <summary>The editor's picture chooser.</summary>
    Public Class ClassOpenFile
        Public m_kernel As CLMKernel

        ''' <summary>Asks for an image file, starting at startFile (or the web folder); "" when cancelled.</summary>
        Public Function GetImageFile(ByVal owner As IWin32Window, ByVal startFile As String, ByVal flag As Boolean) As String
            Using dlg As New OpenFileDialog
                dlg.Filter = "Images (*.gif;*.jpg;*.jpeg;*.png;*.bmp)|*.gif;*.jpg;*.jpeg;*.png;*.bmp|(*.*)|*.*"
                dlg.CheckFileExists = True
                dlg.InitialDirectory = If(String.IsNullOrEmpty(startFile), m_kernel.WebPath, IO.Path.GetDirectoryName(startFile))
                If dlg.ShowDialog(owner) <> DialogResult.OK Then Return ""
                Return dlg.FileName
            End Using
        End Function
    End Class

    ''' <summary>The editor's page library.</summary>
    Public Class Util
        ''' <summary>Asks the file of a new page (extension .pag), from the current folder, the site's;
        ''' its published pages end in webExtension.</summary>
        Public Function GetNewPageFromLibrairie(ByVal owner As IWin32Window, ByRef pageFile As String, ByRef webExtension As String) As Boolean
            Using dlg As New SaveFileDialog
                dlg.InitialDirectory = Environment.CurrentDirectory
                dlg.Filter = "Page (*.pag)|*.pag"
                dlg.DefaultExt = "pag"
                If dlg.ShowDialog(owner) <> DialogResult.OK Then Return False
                pageFile = dlg.FileName
                webExtension = ".html"
                Return True
            End Using
        End Function
    End Class

End Namespace
