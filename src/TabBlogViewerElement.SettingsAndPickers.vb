' Edits the display and RSS settings of a blog viewer element, held in m_blogviewer, through the
' controls of this tab. FillBlogViewerTab copies the viewer's colors, comment text, mailto and
' border flags into the controls. Most handlers that change the viewer push an undo record through
' m_kernel, write the new value into m_blogviewer, then call UpdatePreview. The RSS text boxes
' only raise the dirty flag, and that flag ignores writes until Init has set m_blnInitDone. The
' image and link pickers store paths as "./"-relative to the folder of m_filename, and Finish
' saves the files only when a blog name and a file name are both set.
#Region " Imports "

Imports System.Windows.Forms
Imports System.IO
Imports System.ComponentModel

Imports LMWebCreatorKernelRes11
Imports LMHypKernelWrp11
Imports KernelManageObject
Imports LMUtilRes11
Imports LMWebCreatorCommon.Context.Pages

Imports TEWrapper

#End Region


Partial Public Class TabBlogViewerElement
   Inherits System.Windows.Forms.UserControl

#Region " Declarations "

#End Region

#Region " Properties "

   ''' <summary>
   ''' The setter enables the three picker buttons only when a file name is set, because each of
   ''' those pickers builds its destination or base folder from the directory of m_filename.
   ''' </summary>
   Public Property m_filename() As String
      Get
         Return m_filename2
      End Get
      Set(ByVal Value As String)
         m_filename2 = Value
         ' VB string equality treats Nothing as equal to "", so a Nothing file name also disables
         ' the buttons.
         If m_filename2 = "" Then
            ButItemLink.Enabled = False
            Me.ButItemThumbnail.Enabled = False
            Me.ButRSSImageURL.Enabled = False
         Else
            ButItemLink.Enabled = True
            Me.ButItemThumbnail.Enabled = True
            Me.ButRSSImageURL.Enabled = True
         End If
      End Set
   End Property

   ''' <summary>
   ''' The dirty flag is a Boolean exposed as a String. True round-trips as CStr(True) = "True" and
   ''' CBool("True") = True, so callers assign True and False.
   ''' </summary>
   Private Property m_modified() As String
      Get
         Return CStr(m_modified2)
      End Get
      Set(ByVal Value As String)
         ' Writes made before Init completes are dropped, so TextChanged events raised while the
         ' controls are being filled do not mark the element dirty.
         If Not m_blnInitDone Then Exit Property

         ' CBool throws on any string other than a Boolean or numeric text, which is why callers
         ' assign True or False and not arbitrary strings.
         m_modified2 = CBool(Value)
      End Set
   End Property

#End Region

#Region " Public Methods "

   ''' <summary>
   ''' Runs once, and later calls return at once. The flag is set only after FillBlogViewerTab, so
   ''' change handlers gated on m_blnInitDone exit early while controls are being filled and push no
   ''' undo records.
   ''' </summary>
   Public Sub Init()
      If m_blnInitDone Then Exit Sub

      FillBlogViewerTab()

      m_blnInitDone = True

   End Sub

   ''' <summary>
   ''' The timer is stopped before saving. SaveFiles runs only when both the blog name and
   ''' m_filename are non-empty, and the text editor m_te is closed last.
   ''' </summary>
   Public Sub Finish()
      Timer1.Stop()
      If m_blogviewer.m_blogname <> "" And m_filename <> "" Then
         SaveFiles()
      End If
      SC_PanelTE.ReleaseHandle()
      TreeView1.Focus()
      m_te.Close()
   End Sub

   ''' <summary>
   ''' Called from Init while m_blnInitDone is still False, so the six color pickers are initialised
   ''' with the kernel before their Couleur values are assigned.
   ''' </summary>
   Private Sub FillBlogViewerTab()

      If Not m_blnInitDone Then
         ' init color combos
         Me.UcLibColorBKC_Object.Init(m_kernel)
         Me.UcLibColorBKC_Item.Init(m_kernel)
         Me.UcLibColorTC_Date.Init(m_kernel)
         Me.UcLibColorTC_Title.Init(m_kernel)
         Me.UcLibColorTC_Description.Init(m_kernel)
         Me.UcLibColorTC_Comment.Init(m_kernel)
      End If

      Me.UcLibColorBKC_Object.Couleur = m_blogviewer.m_color_bkc_objet
      Me.UcLibColorBKC_Item.Couleur = m_blogviewer.m_color_bkc_item
      Me.UcLibColorTC_Date.Couleur = m_blogviewer.m_color_tc_date
      Me.UcLibColorTC_Title.Couleur = m_blogviewer.m_color_tc_title
      Me.UcLibColorTC_Description.Couleur = m_blogviewer.m_color_tc_description
      Me.UcLibColorTC_Comment.Couleur = m_blogviewer.m_color_tc_comment

      ' A non-empty comment in the model wins. When the model's comment is empty, the control's
      ' current text is copied into the model instead.
      If m_blogviewer.m_textcomment <> "" Then
         Me.TextComment.Text = m_blogviewer.m_textcomment
      Else
         m_blogviewer.m_textcomment = Me.TextComment.Text
      End If

      Me.TextMailto.Text = m_blogviewer.m_mailto

      Me.CheckBoxBorder.Checked = m_blogviewer.m_item_border
      Me.CheckBoxThumbnailBorder.Checked = m_blogviewer.m_thumbnail_border

   End Sub

   ''' <summary>
   ''' Leaving the title box commits it through UpdateCurrentNode before focus moves on.
   ''' </summary>
   Private Sub tbItemTitle_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbItemTitle.Validating
      UpdateCurrentNode()
   End Sub

   Private Sub TextComment_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextComment.KeyUp
      ' Return commits by calling the LostFocus handler directly. Escape restores the model's
      ' value and puts the caret at the end of the text.
      If e.KeyCode = Keys.Return Then TextComment_LostFocus(Nothing, Nothing)
      If e.KeyCode = Keys.Escape Then
         TextComment.Text = m_blogviewer.m_textcomment
         TextComment.SelectionStart = TextComment.Text.Length
      End If
   End Sub


   Private Sub TextComment_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextComment.LostFocus
      ' Any exception in this handler is swallowed, so a failure leaves the model as it was at
      ' that point.
      Try
         ' Unchanged text returns early, so a plain loss of focus pushes no undo record.
         If m_blogviewer.m_textcomment = TextComment.Text Then Exit Sub

         If TextComment.Text = "" Then
            Dim msgboxres As MsgBoxResult = MsgBox(m_ResMan.GetString("RES_BADTEXTCOMMENT"), CType(MsgBoxStyle.OkCancel + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle), m_ResMan.GetString("RES_ERROR"))
            If msgboxres = MsgBoxResult.Cancel Then
               ' Cancel reverts the text box's last edit. With either answer the method exits
               ' before the assignment, so the model keeps its previous comment.
               TextComment.Undo()
            End If

            Exit Sub
         End If

         ' The undo record is pushed before the model is changed, the same order every setter in
         ' this class follows.
         m_kernel.PushUndoModifyObject(m_objwrp, False)

         m_blogviewer.m_textcomment = TextComment.Text
      Catch
      End Try
   End Sub


   ''' <summary>
   ''' Same commit-on-Return and revert-on-Escape behaviour as the comment box, applied to the
   ''' mailto text.
   ''' </summary>
   Private Sub TextMailto_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextMailto.KeyUp
      If e.KeyCode = Keys.Return Then TextMailto_LostFocus(Nothing, Nothing)
      If e.KeyCode = Keys.Escape Then
         TextMailto.Text = m_blogviewer.m_mailto
         TextMailto.SelectionStart = TextMailto.Text.Length
      End If
   End Sub


   Private Sub TextMailto_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMailto.LostFocus
      Try
         ' Mirrors the comment handler: an empty mailto is refused with a prompt and never written
         ' to the model from here.
         If m_blogviewer.m_mailto = TextMailto.Text Then Exit Sub

         If TextMailto.Text = "" Then
            Dim msgboxres As MsgBoxResult = MsgBox(m_ResMan.GetString("RES_BADMAILTO"), CType(MsgBoxStyle.OkCancel + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle), m_ResMan.GetString("RES_ERROR"))
            If msgboxres = MsgBoxResult.Cancel Then
               TextMailto.Undo()
            End If

            Exit Sub
         End If

         m_kernel.PushUndoModifyObject(m_objwrp, False)

         m_blogviewer.m_mailto = TextMailto.Text
      Catch
      End Try
   End Sub


   ''' <summary>
   ''' The six color handlers share one pattern. They are gated on initialisation so any
   ''' SettingChanged raised while FillBlogViewerTab assigns Couleur pushes no undo record, then
   ''' they record undo, copy the color into the viewer and refresh the preview.
   ''' </summary>
   Private Sub UcLibColorBKC_Object_SettingChanged() Handles UcLibColorBKC_Object.SettingChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)

      m_blogviewer.m_color_bkc_objet = Me.UcLibColorBKC_Object.Couleur

      Me.UpdatePreview()
   End Sub

   Private Sub UcLibColorBKC_Item_SettingChanged() Handles UcLibColorBKC_Item.SettingChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)

      m_blogviewer.m_color_bkc_item = Me.UcLibColorBKC_Item.Couleur

      Me.UpdatePreview()
   End Sub

   Private Sub UcLibColorTC_Date_SettingChanged() Handles UcLibColorTC_Date.SettingChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)

      m_blogviewer.m_color_tc_date = Me.UcLibColorTC_Date.Couleur

      Me.UpdatePreview()
   End Sub

   Private Sub UcLibColorTC_Title_SettingChanged() Handles UcLibColorTC_Title.SettingChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)

      m_blogviewer.m_color_tc_title = Me.UcLibColorTC_Title.Couleur

      Me.UpdatePreview()
   End Sub

   Private Sub UcLibColorTC_Description_SettingChanged() Handles UcLibColorTC_Description.SettingChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)

      m_blogviewer.m_color_tc_description = Me.UcLibColorTC_Description.Couleur

      Me.UpdatePreview()
   End Sub

   Private Sub UcLibColorTC_Comment_SettingChanged() Handles UcLibColorTC_Comment.SettingChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)

      m_blogviewer.m_color_tc_comment = Me.UcLibColorTC_Comment.Couleur

      Me.UpdatePreview()
   End Sub

   ''' <summary>
   ''' Asks the kernel to reflect a property change on the wrapped object, identified by its
   ''' objectname.
   ''' </summary>
   Private Sub UpdatePreview()
      m_kernel.ReflectPropertyChange(m_objwrp.objectname)
   End Sub

   ''' <summary>
   ''' The string is passed ByRef so the font dialog can replace the caller's font string in place.
   ''' The font buttons below push no undo record and are not gated on initialisation.
   ''' </summary>
   Private Sub ChooseFontNoColorStr(ByRef fontstr As String)
      Dim form As New FormChooseFont(m_kernel)
      form.ChooseFontNoColorStr(fontstr)
   End Sub

   ''' <summary>
   ''' Draws the viewer only within the clip rectangle of the paint event, and does nothing while no
   ''' viewer is attached.
   ''' </summary>
   Private Sub Panel3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
      If m_blogviewer Is Nothing Then Exit Sub
      m_blogviewer.Draw(e.Graphics, e.ClipRectangle.X, e.ClipRectangle.Y, e.ClipRectangle.Width, e.ClipRectangle.Height)
   End Sub

   Private Sub ButFontDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFontDate.Click
      ChooseFontNoColorStr(m_blogviewer.m_lfdate.fontStr)
      UpdatePreview()
   End Sub

   Private Sub ButFontTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFontTitle.Click
      ChooseFontNoColorStr(m_blogviewer.m_lftitle.fontStr)
      UpdatePreview()
   End Sub

   Private Sub ButFontDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFontDescription.Click
      ChooseFontNoColorStr(m_blogviewer.m_lfdescription.fontStr)
      UpdatePreview()
   End Sub

   Private Sub ButFontComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFontComment.Click
      ChooseFontNoColorStr(m_blogviewer.m_lfcomment.fontStr)
      UpdatePreview()
   End Sub

   ''' <summary>
   ''' Both border check boxes follow the color-handler pattern: gate on initialisation, push undo,
   ''' store the Checked value, then refresh the preview.
   ''' </summary>
   Private Sub CheckBoxBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBorder.CheckedChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)
      m_blogviewer.m_item_border = CheckBoxBorder.Checked

      UpdatePreview()
   End Sub

   Private Sub CheckBoxThumbnailBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxThumbnailBorder.CheckedChanged
      If Not m_blnInitDone Then Exit Sub

      m_kernel.PushUndoModifyObject(m_objwrp, False)
      m_blogviewer.m_thumbnail_border = CheckBoxThumbnailBorder.Checked

      UpdatePreview()
   End Sub

   ''' <summary>
   ''' Only checks that the text converts with CInt. The value is not stored here. "abc" or ""
   ''' throws, while "12.6" converts and passes. Cancel reverts the last edit and lets focus leave,
   ''' and any other answer sets e.Cancel to keep focus in the box.
   ''' </summary>
   Private Sub tbRSSMaxEntries_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbRSSMaxEntries.Validating
      Try
         Dim i As Integer = CInt(tbRSSMaxEntries.Text)
      Catch exc As Exception
         Dim msgret As Integer = CInt(MsgBox(m_ResMan.GetString("RES_BADMAXENTRIES"), CType(MsgBoxStyle.OkCancel + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle), m_ResMan.GetString("RES_ERROR")))
         If msgret = MsgBoxResult.Cancel Then
            tbRSSMaxEntries.Undo()
         Else
            e.Cancel = True
         End If
      End Try
   End Sub


   Private Sub tbRSSTTL_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbRSSTTL.Validating
      Try
         Dim i As Integer = CInt(tbRSSTTL.Text)
      Catch exc As Exception
         Dim msgret As Integer = CInt(MsgBox(m_ResMan.GetString("RES_BADTTL"), CType(MsgBoxStyle.OkCancel + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle), m_ResMan.GetString("RES_ERROR")))
         If msgret = MsgBoxResult.Cancel Then
            tbRSSTTL.Undo()
         Else
            e.Cancel = True
         End If
      End Try
   End Sub


   ''' <summary>
   ''' Three checks run in order: empty text, text not starting with "http", then a missing trailing
   ''' slash. Only the last one changes the text.
   ''' </summary>
   Private Sub tbRSSLink_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbRSSLink.Validating
      Dim ret As Integer

      If tbRSSLink.Text = "" Then
         ret = CInt(MsgBox(m_ResMan.GetString("RES_BADRSSLINK"), CType(MsgBoxStyle.OkCancel + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle), m_ResMan.GetString("RES_ERROR")))
         If ret = MsgBoxResult.Cancel Then
            tbRSSLink.Undo()
         Else
            e.Cancel = True
         End If
         Exit Sub
      End If

      If Not tbRSSLink.Text.StartsWith("http") Then
         ret = CInt(MsgBox(m_ResMan.GetString("RES_BADLINK"), CType(MsgBoxStyle.OkCancel + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle), m_ResMan.GetString("RES_ERROR")))
         If ret = MsgBoxResult.Cancel Then
            tbRSSLink.Undo()
         Else
            e.Cancel = True
         End If
         Exit Sub
      End If

      If Mid(tbRSSLink.Text, tbRSSLink.Text.Length) <> "/" Then
         tbRSSLink.Text += "/"
      End If

   End Sub


   ''' <summary>
   ''' Each RSS text box only raises the dirty flag, which the m_modified setter ignores until Init
   ''' has completed.
   ''' </summary>
   Private Sub tbRSSTilte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSTilte.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSLink_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSLink.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSDescription.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSMaxEntries_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSMaxEntries.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSImageURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSImageURL.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSLanguage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSLanguage.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSCategory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSCategory.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSTTL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSTTL.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSCopyright_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSCopyright.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSEmailEditor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSEmailEditor.TextChanged
      m_modified = True
   End Sub

   Private Sub tbRSSEmailWebMaster_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRSSEmailWebMaster.TextChanged
      m_modified = True
   End Sub

   Private Sub CheckBoxRSS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxRSS.CheckedChanged
      ' The RSS panel is enabled only when the box is checked and the viewer has a blog name. And
      ' evaluates both sides, so m_blogviewer must exist here.
      PanelRSS.Enabled = CheckBoxRSS.Checked And m_blogviewer.m_blogname <> ""
      m_modified = True
   End Sub

   ''' <summary>
   ''' An existing "./" path is resolved under the kernel's WebPath to seed the picker. Otherwise
   ''' sfile stays Nothing and the picker opens with no preset file.
   ''' </summary>
   Private Sub ButRSSImageURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButRSSImageURL.Click
      Dim sfile As String
      Dim dfile As String

      Dim form As New ClassOpenFile
      form.m_kernel = m_kernel

      If tbRSSImageURL.Text.StartsWith("./") Then
         sfile = m_kernel.WebPath & Mid(tbRSSImageURL.Text, 3)
      End If

      sfile = form.GetImageFile(Me, sfile, False)
      If sfile = "" Then Exit Sub

      Dim fi As New FileInfo(sfile)
      Dim bmp As CBmp
      Dim file As String = fi.Name
      ' The chosen file's name is passed through ValidateNameForFTP before it is used as the
      ' destination name.
      file = LMWebCreatorCommon.PathUtilities.ValidateNameForFTP("", file)

      Dim newpath As New FileInfo(m_filename)
      ' The destination is the folder of m_filename, which is why this button is disabled while
      ' m_filename is empty.
      dfile = newpath.DirectoryName & "\" & file

      ' The case-insensitive comparison skips the copy or conversion when the chosen file already
      ' is the destination, so a file is never copied onto itself.
      If sfile.ToLower <> dfile.ToLower Then
         ' GIF, JPEG and PNG are copied as they are, overwriting any existing file. Other formats
         ' are converted to JPEG by replacing the extension, so "photo.tiff" becomes "photo.jpg".
         If fi.Extension.ToLower = ".gif" Or fi.Extension.ToLower = ".jpg" Or fi.Extension.ToLower = ".jpeg" Or fi.Extension.ToLower = ".png" Then
            fi.CopyTo(dfile, True)
         Else
            bmp = New CBmp(sfile)
            dfile = Mid(dfile, 1, dfile.Length - fi.Extension.Length) & ".jpg"
            bmp.Export(dfile, Drawing.Imaging.ImageFormat.Jpeg)
         End If
      End If

      ' FileInfo is rebuilt from the final destination so the stored name carries the ".jpg"
      ' extension when a conversion happened.
      fi = New FileInfo(dfile)
      tbRSSImageURL.Text = "./" & fi.Name

      m_modified = True
   End Sub

   ''' <summary>
   ''' The dialog opens at the last folder picked. m_path_link is updated even when the file is then
   ''' rejected.
   ''' </summary>
   Private Sub ButItemLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButItemLink.Click
      Dim sfile As String
      Dim filter As String
      filter = "(*.htm,*.html,*.asp,*.php)|*.htm;*.html;*.asp;*.php|(*.*)|*.*"

      Dim opendlg As OpenFileDialog = New OpenFileDialog

      opendlg.InitialDirectory = m_path_link
      opendlg.RestoreDirectory = True
      opendlg.AddExtension = True
      opendlg.CheckFileExists = True
      opendlg.CheckPathExists = True
      opendlg.Filter = filter
      opendlg.Multiselect = False
      opendlg.ShowReadOnly = False
      opendlg.ValidateNames = True

      opendlg.ShowDialog(Me.Parent)
      sfile = opendlg.FileName
      opendlg.Dispose()

      If sfile = "" Then Exit Sub

      Dim fi As New FileInfo(sfile)

      m_path_link = fi.DirectoryName
      Dim ff As New FileInfo(m_filename)
      ' InStr returns 1 only when the chosen file's folder begins with m_filename's folder. For
      ' example, "C:\site\blog" under "C:\site" gives 1, while any other position or 0 is
      ' rejected.
      Dim ind As Integer = InStr(fi.DirectoryName, ff.DirectoryName)
      If ind <> 1 Then
         MsgBox(m_ResMan.GetString("RES_BADLINKPATH"), MsgBoxStyle.OkOnly, "")
         Exit Sub
      End If
      ' Mid skips the base folder and its backslash. With base "C:\site" (7 characters) and
      ' "C:\site\blog\a.htm", it starts at 9, giving "blog\a.htm" and then "./blog/a.htm".
      Dim file2 As String = Mid(sfile, ff.DirectoryName.Length + 2)
      Me.tbItemLink.Text = "./" & file2.Replace("\", "/")
      m_modified = True
   End Sub

   ''' <summary>
   ''' Same copy-or-convert flow as the RSS image picker. After the path is stored, the thumbnail's
   ''' width and height are refreshed from the final destination file.
   ''' </summary>
   Private Sub ButItemThumbnail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButItemThumbnail.Click
      Dim sfile As String
      Dim dfile As String

      Dim form As New ClassOpenFile
      form.m_kernel = m_kernel

      If Me.tbItemThumbnail.Text.StartsWith("./") Then
         sfile = m_kernel.WebPath & Mid(Me.tbItemThumbnail.Text, 3)
      End If

      sfile = form.GetImageFile(Me, sfile, False)
      If sfile = "" Then Exit Sub

      Dim fi As New FileInfo(sfile)
      Dim bmp As CBmp
      Dim file As String = fi.Name
      file = LMWebCreatorCommon.PathUtilities.ValidateNameForFTP("", file)

      Dim newpath As New FileInfo(m_filename)
      dfile = newpath.DirectoryName & "\" & file

      If sfile.ToLower <> dfile.ToLower Then
         If fi.Extension.ToLower = ".gif" Or fi.Extension.ToLower = ".jpg" Or fi.Extension.ToLower = ".jpeg" Or fi.Extension.ToLower = ".png" Then
            fi.CopyTo(dfile, True)
         Else
            bmp = New CBmp(sfile)
            dfile = Mid(dfile, 1, dfile.Length - fi.Extension.Length) & ".jpg"
            bmp.Export(dfile, Drawing.Imaging.ImageFormat.Jpeg)
         End If
      End If

      fi = New FileInfo(dfile)
      Me.tbItemThumbnail.Text = "./" & fi.Name

      Me.UpdateWHThumbnail(dfile)
      m_modified = True
   End Sub

   ''' <summary>
   ''' The bold, italic and underline buttons toggle the style on the text editor m_te.
   ''' </summary>
   Private Sub ButBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBold.Click
      m_te.ToggleBold()
   End Sub

   Private Sub ButItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButItalic.Click
      m_te.ToggleItalic()
   End Sub

   Private Sub ButUnderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButUnderline.Click
      m_te.ToggleUnderline()
   End Sub

   ''' <summary>
   ''' The link returned by m_te is non-empty only when wrapped in quotes, and its first and last
   ''' characters are stripped for editing. For example, the quoted text "page.htm" becomes
   ''' page.htm.
   ''' </summary>
   Private Sub ButLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButLink.Click
      Dim form As FormLink = New FormLink(Me)
      form.tbLink.Text = m_te.GetLink()
      If Mid(form.tbLink.Text, 1) <> "" Then
         form.tbLink.Text = Mid(form.tbLink.Text, 2, form.tbLink.Text.Length - 2)
      End If

      ' The dialog is owned by the application's first open form.
      Dim win As Form = System.Windows.Forms.Application.OpenForms(0)
      Dim res As DialogResult = form.ShowDialog(win)
      ' On Cancel the form is disposed and the existing link is left as it was.
      If res = DialogResult.Cancel Then
         form.Dispose()
         Exit Sub
      End If

      Dim strlink As String = form.tbLink.Text
      strlink = strlink.Trim()
      ' A non-empty trimmed link is wrapped back in double quotes, while an empty one is passed to
      ' SetLink as an empty string.
      If strlink <> "" Then
         strlink = """" & strlink & """"
      End If

      m_te.SetLink(strlink)
      form.Dispose()
   End Sub

#End Region

End Class
