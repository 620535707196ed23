' Lets the user browse, create and switch blogs, shown as a tree of monthly archives and their
' articles, with article and RSS fields beside it. LoadArchives reads each monthly XML file next
' to the blog file into a month node, and InsertNodeInTreeview keeps those nodes sorted newest
' first; each month node's children hold the document's item elements. The Clean methods reset the
' tree and the form fields to the defaults that ButNew_Click also writes into a new blog file. A
' timer keeps the enabled state of the panels and the blog list current. Both blog switching and
' creation first offer to save while m_modified is set. SubClass routes a panel's window messages
' to an event handler.
Imports LMHypPageWRP11.ILMPage
Imports LMHypKernelWrp11.ILMKernel
Imports KernelManageObject.ILMManage
Imports KernFileIO.FileIO
Imports LMUtil.ILMUtil
Imports LMHypBLOGWrp11.ILMBLOG
Imports LMHypCONTWrp11.ILMCONT
Imports LMWebCreatorCommon.Context.DocumentContext
Imports System.IO
Imports LMWebCreatorCommon.PathUtilities
Imports System.Text
Imports TEWrapper.CLMTE


Partial Public Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl


#Region "documenttextzone"

#End Region


#Region "imposer l'iten dans une treeview à la bonne place"
    Private Sub LoadArchives()
        Dim xmldoc As System.Xml.XmlDocument
        Dim xmlmainlist As System.Xml.XmlNodeList
        Dim xmlnodechild As System.Xml.XmlNode
        Dim xmlel As System.Xml.XmlElement
        Dim linktoshow As String

        Dim fic As IO.FileInfo
        Dim basefilename As String
        Dim nameoftreenodechild As String
        Dim dayarticle As String

        Dim fiwork = New System.IO.FileInfo(Me.m_filename)
        ' Strips the extension from the work file's name, so myblog.blog gives myblog. That
        ' result, passed through ValidateNameForFTP, is the prefix of the archive file pattern.
        Dim reel_basefilename As String = Mid$(fiwork.Name, 1, fiwork.Name.Length - fiwork.Extension.Length)
        reel_basefilename = ValidateNameForFTP("", reel_basefilename)
        basefilename = reel_basefilename & "_*.xml"

        Dim dirwork = New System.IO.DirectoryInfo(fiwork.DirectoryName)
        ' récupération des fichiers dans le répertoire du fichier work
        Dim finfo() As System.IO.FileInfo = dirwork.GetFiles(basefilename)

        For Each fic In finfo
            ' Names containing the prefix followed by _rss or _brss also match the pattern, so
            ' they are skipped here, with a case-sensitive test. Only the other prefix_*.xml files
            ' become month nodes.
            If InStr(fic.FullName, reel_basefilename & "_rss", CompareMethod.Binary) = 0 And InStr(fic.FullName, reel_basefilename & "_brss", CompareMethod.Binary) = 0 Then
                Try
                    xmldoc = New System.Xml.XmlDocument
                    xmldoc.Load(fic.FullName)
                    Dim filenameref As String = Mid$(fic.Name, 1, fic.Name.Length - fic.Extension.Length)
                    ' The name must end in MM_YYYY. For myblog_03_2024 (14 characters) the month
                    ' comes from characters 8-9, giving 03, and the year from 11-14, giving 2024,
                    ' so the node reads 03 2024. A differently shaped name ends in an exception
                    ' caught below.
                    Dim monthbase As String = Mid$(filenameref, filenameref.Length - 6, 2)
                    Dim yearbase As String = Mid$(filenameref, filenameref.Length - 3, 4)
                    Dim formatdatebase As String = monthbase & " " & yearbase
                    Dim nodemonth As TreeNode = New TreeNode(formatdatebase)
                    ' The month node keeps the whole loaded XmlDocument in its Tag, while each
                    ' article node keeps its own item element. Edits through either reach the same
                    ' document in memory.
                    nodemonth.Tag = xmldoc
                    InsertNodeInTreeview(Me.TreeView1, nodemonth)

                    ' Récupération des articles
                    xmlmainlist = xmldoc.GetElementsByTagName("item")
                    ' Any missing child among title, description, thumbnail, thumbnailW,
                    ' thumbnailH, link and pubDate is appended empty. This means the
                    ' SelectSingleNode(...).InnerText reads below never meet Nothing. The
                    ' additions live only in memory until the document is saved.
                    For Each xmlnodechild In xmlmainlist
                        If xmlnodechild.SelectSingleNode("title") Is Nothing Then
                            xmlel = xmldoc.CreateElement("title")
                            xmlnodechild.AppendChild(xmlel)
                        End If
                        If xmlnodechild.SelectSingleNode("description") Is Nothing Then
                            xmlel = xmldoc.CreateElement("description")
                            xmlnodechild.AppendChild(xmlel)
                        End If
                        If xmlnodechild.SelectSingleNode("thumbnail") Is Nothing Then
                            xmlel = xmldoc.CreateElement("thumbnail")
                            xmlnodechild.AppendChild(xmlel)
                        End If
                        If xmlnodechild.SelectSingleNode("thumbnailW") Is Nothing Then
                            xmlel = xmldoc.CreateElement("thumbnailW")
                            xmlnodechild.AppendChild(xmlel)
                        End If
                        If xmlnodechild.SelectSingleNode("thumbnailH") Is Nothing Then
                            xmlel = xmldoc.CreateElement("thumbnailH")
                            xmlnodechild.AppendChild(xmlel)
                        End If
                        If xmlnodechild.SelectSingleNode("link") Is Nothing Then
                            xmlel = xmldoc.CreateElement("link")
                            xmlnodechild.AppendChild(xmlel)
                        End If
                        If xmlnodechild.SelectSingleNode("pubDate") Is Nothing Then
                            xmlel = xmldoc.CreateElement("pubDate")
                            xmlnodechild.AppendChild(xmlel)
                        End If

                        Dim titlearticle As String = xmlnodechild.SelectSingleNode("title").InnerText
                        Dim pubdate As String = xmlnodechild.SelectSingleNode("pubDate").InnerText
                        Dim datearticle As String
                        ' pubDate is read in RFC 822 form, so characters 5-7 of "Tue, 05 Mar 2024
                        ' 10:00:00" are " 05", giving day 5 and the label 05. An empty or
                        ' differently formatted date makes CInt throw, which ends the processing
                        ' of this file.
                        datearticle = Mid$(pubdate, 5, 3)
                        dayarticle = Format(CInt(datearticle), "00")

                        linktoshow = xmlnodechild.SelectSingleNode("link").InnerText
                        ' A relative link without ./ is rewritten in the document itself, so
                        ' page.html becomes ./page.html. Empty values, values starting with http
                        ' and values already starting with ./ are left as they are.
                        If linktoshow <> "" And linktoshow.StartsWith("http") = False And linktoshow.StartsWith("./") = False Then
                            xmlnodechild.SelectSingleNode("link").InnerText = ("./" & linktoshow)
                        End If
                        linktoshow = xmlnodechild.SelectSingleNode("thumbnail").InnerText
                        If linktoshow <> "" And linktoshow.StartsWith("http") = False And linktoshow.StartsWith("./") = False Then
                            xmlnodechild.SelectSingleNode("thumbnail").InnerText = ("./" & linktoshow)
                        End If

                        ' The article node reads, for example, "05 - My title".
                        nameoftreenodechild = dayarticle & " - " & titlearticle
                        Dim nodearticle As New TreeNode(nameoftreenodechild)
                        nodearticle.Tag = xmlnodechild
                        nodemonth.Nodes.Add(nodearticle)
                    Next
                Catch ex As Exception
                    ' A failure anywhere for a file, from loading the XML to a bad pubDate, is
                    ' shown with the full exception text, and the loop moves on to the next file.
                    ' The month node and any article nodes already added for the failing file stay
                    ' in the tree.
                    MsgBox(ex.ToString, , "")
                End Try
            End If
        Next
    End Sub
#End Region


    ''' <summary>
    ''' Deletes every file matching the same prefix_*.xml pattern that LoadArchives uses, including
    ''' the _rss and _brss files it skips. A failed deletion is not caught, so it stops the loop and
    ''' leaves the remaining files in place.
    ''' </summary>
    Private Sub CleanXMLFiles()
        Dim fic As IO.FileInfo
        Dim basefilename As String

        Dim fiwork = New System.IO.FileInfo(Me.m_filename)
        Dim reel_basefilename As String = Mid$(fiwork.Name, 1, fiwork.Name.Length - fiwork.Extension.Length)
        reel_basefilename = ValidateNameForFTP("", reel_basefilename)
        basefilename = reel_basefilename & "_*.xml"

        Dim dirwork = New System.IO.DirectoryInfo(fiwork.DirectoryName)
        ' récupération des fichiers dans le répertoire du fichier work
        Dim finfo() As System.IO.FileInfo = dirwork.GetFiles(basefilename)

        For Each fic In finfo
            fic.Delete()
        Next
    End Sub


    ''' <summary>
    ''' Resets the whole view and clears m_modified. A caller that must keep unsaved work has to
    ''' save before calling it, as the list and New handlers do.
    ''' </summary>
    Private Sub CleanAll()
        Me.TreeView1.Nodes.Clear()
        CleanArticle()
        CleanRSS()
        Me.m_modified = False
    End Sub

    Private Sub CleanArticle()
        ' The current node is dropped before the fields are cleared, so nothing still points at
        ' the previous article.
        Me.m_currenttreenode = Nothing
        Me.tbItemTitle.Text = ""
        Me.tbItemLink.Text = ""
        Me.tbItemThumbnail.Text = ""
        Me.tbItemYear.Text = ""
        Me.tbItemMonth.Text = ""
        Me.tbItemDay.Text = ""
        Me.tbItemHour.Text = ""
        Me.tbItemMin.Text = ""
        Me.tbItemSec.Text = ""
        Me.m_te.Text = ""
    End Sub

    Private Sub CleanRSS()
        Me.CheckBoxRSS.Checked = False
        Me.tbRSSTilte.Text = ""
        ' These defaults match the MaxEntries, link, language and ttl values that ButNew_Click
        ' writes into a new blog file.
        Me.tbRSSLink.Text = "https://your_web_site.com/"
        Me.tbRSSDescription.Text = ""
        Me.tbRSSMaxEntries.Text = "10"
        Me.tbRSSImageURL.Text = ""
        Me.tbRSSLanguage.Text = "en"
        Me.tbRSSCategory.Text = ""
        Me.tbRSSTTL.Text = "1140"
        Me.tbRSSCopyright.Text = ""
        Me.tbRSSEmailEditor.Text = ""
        Me.tbRSSEmailWebMaster.Text = ""
    End Sub


    ''' <summary>
    ''' Keeps root nodes sorted newest first by parsing the MM YYYY text of each node, and places
    ''' the new node before the first older one. For example, inserting 02 2024 into 03 2024, 01
    ''' 2024 fails 2&gt;3 at index 0, then 2&gt;1 holds, so the node lands at index 1. A node equal
    ''' to an existing one goes after it, and one older than all others is appended. Every root node
    ''' must carry that text, or CInt throws.
    ''' </summary>
    Private Sub InsertNodeInTreeview(ByRef treeview As System.Windows.Forms.TreeView, ByVal nodetoinsert As System.Windows.Forms.TreeNode)
        Dim newnodemonth As Integer = CInt(Mid$(nodetoinsert.Text, 1, 2))
        Dim newnodeyear As Integer = CInt(Mid$(nodetoinsert.Text, 4, 4))
        Dim currentnodemonth As Integer
        Dim currentnodeyear As Integer
        Dim currentnodetree As System.Windows.Forms.TreeNode
        Dim idtab As Integer = 0
        For Each currentnodetree In treeview.Nodes
            currentnodemonth = CInt(Mid$(currentnodetree.Text, 1, 2))
            currentnodeyear = CInt(Mid$(currentnodetree.Text, 4, 4))
            If ((newnodeyear > currentnodeyear) Or (newnodeyear = currentnodeyear And newnodemonth > currentnodemonth)) Then
                treeview.Nodes.Insert(idtab, nodetoinsert)
                Exit Sub
            End If
            idtab = idtab + 1
        Next
        treeview.Nodes.Add(nodetoinsert)
    End Sub

#Region "gestion de l'interface"
    ''' <summary>
    ''' Runs on each tick to keep enabled states in step. The link button follows the editor's text
    ''' selection. The settings and RSS controls are usable only while a blog name is set, and the
    ''' RSS panel also follows its checkbox.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.ButLink.Enabled = Me.m_te.IsTextSelect

        If Me.m_blogviewer.m_blogname <> "" Then
            Me.PanelSettings.Enabled = True
            Me.PanelRSS.Enabled = Me.CheckBoxRSS.Checked
            Me.CheckBoxRSS.Enabled = True
        Else
            Me.PanelSettings.Enabled = False
            Me.PanelRSS.Enabled = False
            Me.CheckBoxRSS.Enabled = False
        End If
        Dim p_nbfichierprec As Integer
        p_nbfichierprec = NbBLOG
        Dim p_filelist() As String = IO.Directory.GetFiles(Me.m_kernel.WebPath, "*.blog")
        NbBLOG = p_filelist.Length
        ' Only the number of *.blog files in WebPath is compared with NbBLOG. The list is rebuilt
        ' when a file is added or removed, while a rename that keeps the count leaves it
        ' unchanged.
        If p_nbfichierprec = p_filelist.Length Then
            Exit Sub
        Else
            Dim p_filename As String
            Me.ComboBlog.Items.Clear()
            Me.ComboBlog.BeginUpdate()
            Dim p_File As System.IO.FileInfo
            For Each p_filename In p_filelist
                p_File = New IO.FileInfo(p_filename)
                Dim p_filenameref As String = Mid$(p_File.Name, 1, p_File.Name.Length - p_File.Extension.Length)
                Me.ComboBlog.Items.Add(p_filenameref)
            Next
            Me.ComboBlog.EndUpdate()
            ' Reselects the loaded blog after the rebuild. When this changes the selected index,
            ' SelectedIndexChanged fires and ComboBlog_SelectedIndexChanged runs with the same
            ' name.
            Me.ComboBlog.SelectedItem = Me.m_blogviewer.m_blogname
        End If
    End Sub

    ''' <summary>
    ''' Switches to the blog chosen in the list. On Yes, SaveFiles runs before
    ''' m_blogviewer.m_blogname is replaced, so the changes go to the blog that was loaded. On No
    ''' they are discarded when CleanAll clears the view.
    ''' </summary>
    Private Sub ComboBlog_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBlog.SelectedIndexChanged
        UpdateCurrentNode()
        If Me.m_modified Then
            Dim result As Microsoft.VisualBasic.MsgBoxResult = MsgBox(Me.m_ResMan.GetString("RES_NOTSAVE"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Me.m_ResMan.GetString("RES_WARNING"))
            If result = Microsoft.VisualBasic.MsgBoxResult.Cancel Then
                ' The list shows the loaded blog again, without asking anew.
                RemoveHandler ComboBlog.SelectedIndexChanged, AddressOf ComboBlog_SelectedIndexChanged
                Me.ComboBlog.SelectedItem = Me.m_blogviewer.m_blogname
                AddHandler ComboBlog.SelectedIndexChanged, AddressOf ComboBlog_SelectedIndexChanged
                Exit Sub
            ElseIf result = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                Me.SaveFiles()
            End If
        End If
        Me.m_blogviewer.m_blogname = CType(Me.ComboBlog.SelectedItem, String)
        CleanAll()
        ' Selecting an empty item leaves the view cleared without loading anything.
        If Me.m_blogviewer.m_blogname <> "" Then
            LoadFiles(Me.m_kernel.WebPath & Me.m_blogviewer.m_blogname & ".blog")
        End If
    End Sub


    Private Sub ButNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButNew.Click
        UpdateCurrentNode()
        If Me.m_modified Then
            Dim result As Microsoft.VisualBasic.MsgBoxResult = MsgBox(Me.m_ResMan.GetString("RES_NOTSAVE"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Me.m_ResMan.GetString("RES_WARNING"))

            If result = Microsoft.VisualBasic.MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf result = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                Me.SaveFiles()
            End If
        End If

        ' The view and m_filename are cleared before the name dialog, so cancelling the dialog
        ' returns with nothing loaded.
        CleanAll()
        Me.m_filename = ""
        Me.m_modified = False

        Dim blogname As String = "blog"
        ' The default name "blog" is used only when no blog is loaded; otherwise the user types a
        ' name in FormBlogName.
        If Me.m_blogviewer.m_blogname <> "" Then
            Dim frm As FormBlogName = New FormBlogName(Me)
            If (frm.ShowDialog() = DialogResult.Cancel) Then
                frm.Dispose()
                Exit Sub
            End If
            blogname = frm.txtBlogName.Text
            frm.Dispose()
        End If

        ' The undo entry is pushed before the blog name and file name change.
        Me.m_kernel.PushUndoModifyObject(Me.m_objwrp, False)
        Me.m_blogviewer.m_blogname = blogname
        ' WebPath is joined by plain concatenation, so it must end with a path separator for the
        ' file to land inside it.
        Me.m_filename = Me.m_kernel.WebPath & blogname & ".blog"

        ' An existing file of that name is kept and opened by LoadBlog. Only a new name gets the
        ' minimal rss_feed template.
        If Not System.IO.File.Exists(Me.m_filename) Then
            Dim w As System.IO.StreamWriter = System.IO.File.CreateText(Me.m_filename)
            w.WriteLine("<?xml version=""1.0""?>")
            w.WriteLine("<rss_feed>")
            w.WriteLine("<MaxEntries>10</MaxEntries>")
            w.WriteLine("<GenerateRSS>False</GenerateRSS>")
            w.WriteLine("<link><![CDATA[https://your_web_site.com/]]></link>")
            w.WriteLine("<language>en</language>")
            w.WriteLine("<ttl>1140</ttl>")
            w.WriteLine("</rss_feed>")
            w.Close()
        End If

        LoadBlog()
    End Sub

    ''' <summary>
    ''' GetNewPageFromLibrairie returns the page and its extension through its arguments. pagename
    ''' is read only when that call reports success.
    ''' </summary>
    Private Sub ButNewPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButNewPage.Click
        Dim pagename As String
        Dim util As LMWebCreatorKernelRes11.Util = New LMWebCreatorKernelRes11.Util
        Dim p_extension As String
        If util.GetNewPageFromLibrairie(Me, pagename, p_extension) Then
            ' The page is set up and saved through a temporary kernel, which is destroyed right
            ' after saving.
            Dim kernel As LMHypKernelWrp11.CLMKernel = Me.m_kernel.GetTempKernel(pagename)
            Dim page As LMHypPageWRP11.CLMPage
            kernel.GetObjectFromName(Me.m_kernel.GetPageObjectName, page)
            page.SetWebExtension(p_extension)
            SavePage(kernel)
            Me.m_kernel.DestroyTempKernel(kernel)
            pagename = FileToRelatifPath(Me.m_kernel.ScnPath, pagename)
            ' Drops the first two and last four characters of the relative path, then switches to
            ' forward slashes and adds the web extension. For example, .\dir\page.xyz (14
            ' characters) keeps 8 characters from the third, dir\page, and with .html becomes
            ' dir/page.html.
            pagename = Mid$(pagename, 3, pagename.Length - 6)
            pagename = pagename.Replace("\", "/")
            pagename = pagename & p_extension
            pagename = ValidateNameForFTP("", pagename)
            ' The link is stored with ./ already, so the tbItemLink Validating rule has nothing to
            ' add.
            Me.tbItemLink.Text = "./" & pagename
        End If
        util = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Receives each message of the subclassed panel before any default processing. Message
    ''' &amp;H87 is answered with 4 and gets no default processing, and every other message is
    ''' passed on through CallDefWndProc.
    ''' </summary>
    Private Sub SC_PanelTE_CallBackProc(ByRef m As System.Windows.Forms.Message) Handles SC_PanelTE.CallBackProc
        Select Case m.Msg
            Case &H87
                m.Result = New IntPtr(&H4)
            Case Else
                Me.SC_PanelTE.CallDefWndProc(m)
        End Select
        Return
    End Sub

    Private Sub tbItemLink_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbItemLink.Validating
        Dim p_str As String = Me.tbItemLink.Text
        ' Follows the same rule as LoadArchives: img/a.png becomes ./img/a.png. Empty text,
        ' ./img/a.png and anything starting with http stay unchanged, including a relative name
        ' such as httpdocs/a.png.
        If p_str <> "" And p_str.StartsWith("http") = False And p_str.StartsWith("./") = False Then
            Me.tbItemLink.Text = "./" & p_str
        End If
    End Sub

    Private Sub tbItemThumbnail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbItemThumbnail.Validating
        Dim p_str As String = Me.tbItemThumbnail.Text
        ' Thumbnail paths follow the same ./ rule as item links.
        If p_str <> "" And p_str.StartsWith("http") = False And p_str.StartsWith("./") = False Then
            Me.tbItemThumbnail.Text = "./" & p_str
        End If
    End Sub

    Private Sub tbRSSImageURL_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbRSSImageURL.Validating
        Dim p_str As String = Me.tbRSSImageURL.Text
        ' The RSS image URL follows the same ./ rule.
        If p_str <> "" And p_str.StartsWith("http") = False And p_str.StartsWith("./") = False Then
            Me.tbRSSImageURL.Text = "./" & p_str
        End If
    End Sub

    ''' <summary>
    ''' Hooks an existing window handle through NativeWindow. WndProc never calls the base
    ''' implementation, so a message gets default processing only when the CallBackProc handler
    ''' passes it to CallDefWndProc. With no handler attached, no message gets default processing.
    ''' </summary>
    Class SubClass
        Inherits NativeWindow
        Sub New(ByVal handle As IntPtr)
            MyBase.AssignHandle(handle)
        End Sub


        Event CallBackProc(ByRef m As Message)
        Protected Overrides Sub WndProc(ByRef m As Message)
            RaiseEvent CallBackProc(m)
            Return
        End Sub

        Sub CallDefWndProc(ByRef m As Message)
            MyBase.WndProc(m)
        End Sub
    End Class
End Class
