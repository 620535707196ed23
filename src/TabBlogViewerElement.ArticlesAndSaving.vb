' Edits a blog whose articles live as XML inside a tree view: each top-level folder node's Tag
' holds an XmlDocument with a blog/channel root, and each article node's Tag holds one item
' element inside that document. The form is tied to one article at a time through
' m_currenttreenode. UpdateCurrentNode copies the form back into that element before the selection
' changes, before an article is added, and before saving, so edits reach the XML only at those
' points. Loading fills the feed settings from the blog file; saving writes that file, one archive
' XML per folder, and optionally an RSS 2.0 feed built from the articles in tree order. m_modified
' is set whenever an article, folder or field changes and is cleared after loading and at the
' start of saving.
Imports System.IO
Imports System.Xml
Imports LMWebCreatorCommon.Context.Pages
Imports LMWebCreatorCommon

Imports TEWrapper
Partial Public Class TabBlogViewerElement
    Inherits System.Windows.Forms.UserControl

#Region " Variables "


#End Region

#Region " TreeView Events "


    ''' <summary>
    ''' Runs on every selection change: it first flushes the previously edited article, then either
    ''' disables the editing panels (no selection or a folder node) or loads the chosen article's
    ''' fields into the form.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles _
                                              TreeView1.AfterSelect

        ' Must run before m_currenttreenode is reassigned below, otherwise the edits made to the
        ' previous article would be dropped when the form is refilled.
        UpdateCurrentNode()

        Dim oItemInfo As Object
        If TreeView1.SelectedNode Is Nothing Then
            PanelItem.Enabled = False
            PanelTE.Enabled = False
            PanelTE.Visible = False
            Return
        Else
            ' Folder nodes carry the month's XmlDocument, not an item, so there is nothing to
            ' edit; m_currenttreenode keeps pointing at the last article.
            If TypeOf TreeView1.SelectedNode.Tag Is XmlDocument Then
                PanelItem.Enabled = False
                PanelTE.Enabled = False
                PanelTE.Visible = False
                Return
            End If
            PanelItem.Enabled = True
            PanelTE.Enabled = True
            PanelTE.Visible = True
        End If

        m_currenttreenode = TreeView1.SelectedNode
        oItemInfo = TreeView1.SelectedNode.Tag

        If oItemInfo Is Nothing Then Return

        ' oItemInfo is typed Object, so these calls are late bound; each child element must exist
        ' or InnerText throws. ClearXMLNode and ButAddArticle_Click keep every field present, even
        ' when empty.
        Me.tbItemTitle.Text = oItemInfo.SelectSingleNode("title").InnerText
        m_te.Text = oItemInfo.SelectSingleNode("description").InnerText
        tbItemLink.Text = oItemInfo.SelectSingleNode("link").InnerText
        tbItemThumbnail.Text = oItemInfo.SelectSingleNode("thumbnail").InnerText


        ' pubDate is stored in RFC 1123 form with a GMT suffix, which DateTime.Parse converts to
        ' local time, so the form shows local values and UpdateCurrentNode turns them back into
        ' UTC.
        Dim dtimeitempubDate As DateTime = DateTime.Parse(oItemInfo.SelectSingleNode("pubDate").InnerText)

        tbItemYear.Text = dtimeitempubDate.Year.ToString
        tbItemMonth.Text = dtimeitempubDate.Month.ToString
        tbItemDay.Text = dtimeitempubDate.Day.ToString
        ' Hours, minutes and seconds are padded to two digits, e.g. 7 becomes "07"; year, month
        ' and day are shown unpadded.
        tbItemHour.Text = Format(dtimeitempubDate.Hour, "00")
        tbItemMin.Text = Format(dtimeitempubDate.Minute, "00")
        tbItemSec.Text = Format(dtimeitempubDate.Second, "00")

    End Sub

#End Region

#Region " Private methods "

    ''' <summary>
    ''' Empties a field by removing the named child and appending a fresh empty element of the same
    ''' name, so later SelectSingleNode lookups still find it. The field must already exist under
    ''' node, and the new element moves to the end of the child list.
    ''' </summary>
    Private Sub ClearXMLNode(ByVal node As XmlNode, ByVal field As String)
        Dim parent As XmlNode = node
        Dim child As XmlNode = parent.SelectSingleNode(field)

        parent.RemoveChild(child)

        Dim current As XmlElement
        current = node.OwnerDocument.CreateElement(field)
        parent.AppendChild(current)

    End Sub

    ''' <summary>
    ''' Fits a thumbnail into a 120x90 box keeping its aspect ratio. Width is scaled to 120 first,
    ''' then height is capped at 90 if still too tall. Example: 640x480 gives factor 0.1875, so
    ''' 120x90; 400x600 gives 120x180, then factor 0.5, so 60x90. When the bitmap is not active the
    ''' default 120x90 is written.
    ''' </summary>
    Private Sub UpdateWHThumbnail(ByVal filename As String)

        If m_currenttreenode Is Nothing Then Return

        Dim parentnode As XmlNode = m_currenttreenode.Tag

        Dim bmp As New CBmp(filename)
        Dim width As Integer = 120
        Dim height As Integer = 90

        If bmp.Active Then
            width = bmp.Width
            height = bmp.Height

            Dim factor As Double

            factor = 120 / width
            width = 120
            height = height * factor

            If height > 90 Then
                factor = 90 / height
                height = 90
                width = width * factor
            End If

        End If

        ' Both elements must exist on the item; new items create them empty and ClearXMLNode
        ' recreates them rather than removing them.
        parentnode.SelectSingleNode("thumbnailW").InnerText = width.ToString
        parentnode.SelectSingleNode("thumbnailH").InnerText = height.ToString

    End Sub

    ''' <summary>
    ''' Writes the form back into the current article's item element and sets m_modified when any
    ''' text field differs from what is stored. It does nothing when no article is current.
    ''' </summary>
    Private Sub UpdateCurrentNode()

        Dim day As Integer
        Dim bmpFile As String

        If m_currenttreenode Is Nothing Then Return

        ' The day text is converted implicitly to Integer, so non-numeric text throws here; the
        ' node label becomes e.g. "05 - My title".
        day = tbItemDay.Text
        m_currenttreenode.Text = Format(day, "00") & " - " & tbItemTitle.Text

        Dim parentnode As XmlNode = m_currenttreenode.Tag
        Dim te As String

        ' The comparison is made before the write so m_modified only reflects a real change.
        If Me.tbItemTitle.Text <> parentnode.SelectSingleNode("title").InnerText Then
            m_modified = True
        End If

        If tbItemTitle.Text <> "" Then
            ' Text is wrapped in CDATA so markup characters typed into the field stay literal
            ' instead of becoming XML.
            parentnode.SelectSingleNode("title").InnerXml = "<![CDATA[" & tbItemTitle.Text & "]]>"
        Else
            ' An empty field keeps an empty element rather than none, which the lookups in
            ' AfterSelect and SaveRSS depend on.
            ClearXMLNode(parentnode, "title")
        End If

        te = m_te.Text
        If te <> parentnode.SelectSingleNode("description").InnerText Then
            m_modified = True
        End If

        If te <> "" Then
            parentnode.SelectSingleNode("description").InnerXml = "<![CDATA[" & te & "]]>"
        Else
            ClearXMLNode(parentnode, "description")
        End If

        ' bmpFile is reused for both the link and the thumbnail text.
        bmpFile = tbItemLink.Text
        If bmpFile <> parentnode.SelectSingleNode("link").InnerText Then
            m_modified = True
        End If

        If bmpFile <> "" Then
            parentnode.SelectSingleNode("link").InnerXml = "<![CDATA[" & bmpFile & "]]>"
        Else
            ClearXMLNode(parentnode, "link")
        End If

        bmpFile = tbItemThumbnail.Text
        If bmpFile <> parentnode.SelectSingleNode("thumbnail").InnerText Then
            m_modified = True
        End If

        If bmpFile <> "" Then
            parentnode.SelectSingleNode("thumbnail").InnerXml = "<![CDATA[" & bmpFile & "]]>"
        Else
            ' Dropping the thumbnail also empties its stored width and height so stale dimensions
            ' are not kept.
            ClearXMLNode(parentnode, "thumbnail")
            ClearXMLNode(parentnode, "thumbnailW")
            ClearXMLNode(parentnode, "thumbnailH")
        End If

        '****** dates ********
        Dim dateitem As DateTime

        ' The six text boxes are converted implicitly; non-numeric text or an impossible date such
        ' as day 31 in a 30-day month throws.
        dateitem = New DateTime(Me.tbItemYear.Text, Me.tbItemMonth.Text, Me.tbItemDay.Text, _
                                Me.tbItemHour.Text, Me.tbItemMin.Text, Me.tbItemSec.Text)

        ' The entered values are taken as local time and stored as UTC in the same "r" format that
        ' AfterSelect parses, e.g. 10:00 local at UTC+1 is stored as 09:00:00 GMT.
        parentnode.SelectSingleNode("pubDate").InnerText = dateitem.ToUniversalTime.ToString("r")

    End Sub

    ''' <summary>
    ''' Adds a new article under the folder for the current month, creating that folder and its XML
    ''' document if needed, and selects it so the form loads it.
    ''' </summary>
    Private Sub ButAddArticle_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles ButAddArticle.Click

        ' Flushes edits to the current article before the form is cleared.
        UpdateCurrentNode()

        CleanArticle()

        ' Cleared so that the UpdateCurrentNode call made by AfterSelect, when the new node is
        ' selected at the end, does not write the cleared form into the previous article.
        m_currenttreenode = Nothing

        Dim doc As XmlDocument
        Dim folderxmllayout As String

        Dim leaf As XmlElement

        Dim idate As String

        Dim month As Integer = DateTime.Now.Month

        ' Folder labels use the "MM yyyy" pattern, month padded to two digits, e.g. month 3 gives
        ' "03 " followed by the year.
        idate = Format(month, "00") & " " & DateTime.Now.Year.ToString

        Dim iday As String
        Dim day As Integer = DateTime.Now.Day
        iday = Format(day, "00")

        '
        ' Search first folder with that date
        '
        Dim eachfolder As TreeNode
        Dim foundfolder As TreeNode = Nothing
        ' Only top-level nodes are searched, by exact label text, and the first match is used.
        For Each eachfolder In Me.TreeView1.Nodes
            If eachfolder.Text = idate Then
                foundfolder = eachfolder
                Exit For
            End If
        Next

        '
        ' If not found create new xml document associated to this new month node
        '
        If foundfolder Is Nothing Then

            foundfolder = New TreeNode(idate)
            ' Inserted at index 0 so the newest month sits at the top, which is also the order
            ' SaveRSS walks.
            Me.TreeView1.Nodes.Insert(0, foundfolder)

            doc = New XmlDocument

            folderxmllayout = "<?xml version=""1.0"" encoding=""utf-8"" ?><blog><channel>"
            folderxmllayout = folderxmllayout & "</channel></blog>"


            doc.LoadXml(folderxmllayout)

            foundfolder.Tag = doc
        End If

        '
        ' Add article to folder
        '

        doc = foundfolder.Tag

        ' The new article's title is the text of LabelNewItem.
        Dim sTitleItem As String = LabelNewItem.Text
        Dim elemlist As XmlNodeList
        Dim itemelement As XmlElement

        elemlist = doc.GetElementsByTagName("channel")
        '
        ' Create new item
        '
        itemelement = doc.CreateElement("item")
        ' Prepended so the newest article comes first in the channel, matching Insert(0) on the
        ' tree below.
        elemlist.Item(0).PrependChild(itemelement)

        ' TITLE 
        leaf = doc.CreateElement("title")
        leaf.InnerXml = "<![CDATA[" & sTitleItem & "]]>"
        itemelement.AppendChild(leaf)

        ' LINK (bmp file)
        leaf = doc.CreateElement("link")
        ' Empty elements are created for every field so all later SelectSingleNode lookups
        ' succeed.
        itemelement.AppendChild(leaf)

        ' DESCRIPTION
        leaf = doc.CreateElement("description")
        itemelement.AppendChild(leaf)

        ' IMAGE
        leaf = doc.CreateElement("thumbnail")
        itemelement.AppendChild(leaf)

        ' iW
        leaf = doc.CreateElement("thumbnailW")
        itemelement.AppendChild(leaf)

        ' iH
        leaf = doc.CreateElement("thumbnailH")
        itemelement.AppendChild(leaf)

        ' DATE
        Dim dtimeitempubDate As DateTime = DateTime.UtcNow
        leaf = doc.CreateElement("pubDate")
        ' "R" is the same RFC 1123 pattern as "r", and UtcNow matches the UTC convention used by
        ' UpdateCurrentNode.
        leaf.InnerText = dtimeitempubDate.ToString("R")
        itemelement.AppendChild(leaf)

        Dim currentarticletreenode As New TreeNode
        currentarticletreenode.Text = iday & " - " & sTitleItem
        currentarticletreenode.Tag = itemelement
        foundfolder.Nodes.Insert(0, currentarticletreenode)
        ' Selecting the node raises AfterSelect, which loads the new item into the form and makes
        ' it current.
        Me.TreeView1.SelectedNode = currentarticletreenode

        m_modified = True
    End Sub

    ''' <summary>
    ''' A folder node is deleted with its whole document after a Yes/No confirmation; an article is
    ''' removed both from its folder's channel and from the tree.
    ''' </summary>
    Private Sub ButDeleteArticle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDeleteArticle.Click
        If Me.TreeView1.SelectedNode Is Nothing Then Return

        If TypeOf TreeView1.SelectedNode.Tag Is XmlDocument Then
            Dim answer As Microsoft.VisualBasic.MsgBoxResult = MsgBox(m_ResMan.GetString("RES_DELETEARCHVES"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, m_ResMan.GetString("RES_WARNING"))

            If answer = MsgBoxResult.No Then Return

            TreeView1.Nodes.Remove(TreeView1.SelectedNode)
            m_modified = True
        Else

            ' An article's parent folder node holds the XmlDocument that contains the article
            ' element.
            Dim parent As TreeNode = TreeView1.SelectedNode.Parent
            Dim doc As XmlDocument = parent.Tag
            Dim cn As XmlElement = TreeView1.SelectedNode.Tag
            Dim elemlist As XmlNodeList

            elemlist = doc.GetElementsByTagName("channel")

            ' RemoveChild requires cn to be a direct child of the first channel element, which
            ' holds for items created by ButAddArticle_Click.
            elemlist.Item(0).RemoveChild(cn)

            parent.Nodes.Remove(TreeView1.SelectedNode)

            ' GetNodeCount(True) counts all descendants, so zero means the folder has no articles
            ' left and it is removed along with its document.
            If parent.GetNodeCount(True) = 0 Then TreeView1.Nodes.Remove(parent)

            m_modified = True
        End If

    End Sub

    ''' <summary>
    ''' An invalid path makes the FileInfo constructor throw, and the method then returns leaving
    ''' the current blog untouched.
    ''' </summary>
    Private Sub LoadFiles(ByVal filename As String)
        Dim fileinfo As IO.FileInfo

        Try
            fileinfo = New IO.FileInfo(filename)
        Catch ex As Exception
            Return
        End Try

        m_filename = filename
        m_path_blog = fileinfo.DirectoryName
        m_path_link = fileinfo.DirectoryName

        ' The form and tree are reset before loading, so nothing from a previously opened blog is
        ' kept.
        Me.CleanAll()

        LoadBlog()

        LoadArchives()

        ' Loading counts as unchanged, so the flag is reset after both loads.
        m_modified = False

    End Sub

    ''' <summary>
    ''' The order matters: the form is flushed into the XML first so the archives and feed include
    ''' the latest edits; settings, archives and the feed are then written in turn.
    ''' </summary>
    Private Sub SaveFiles()

        UpdateCurrentNode()

        m_modified = False

        CleanXMLFiles()

        SaveBlog()
        SaveArchives()
        SaveRSS()

    End Sub

#Region " Save "

    ''' <summary>
    ''' Builds the settings file by string concatenation; MaxEntries and GenerateRSS are always
    ''' written, other fields only when non-empty, and LoadBlog recreates the missing ones as empty
    ''' elements.
    ''' </summary>
    Private Sub SaveBlog()
        Dim XMLdoc As XmlDocument
        Dim layout As String


        layout = "<rss_feed>"
        layout = layout & "<MaxEntries>" & Me.tbRSSMaxEntries.Text & "</MaxEntries>"

        ' Boolean.ToString gives "True" or "False", matching the exact "True" test in LoadBlog.
        layout = layout & "<GenerateRSS>" & CheckBoxRSS.Checked.ToString & "</GenerateRSS>"

        If Me.tbRSSTilte.Text <> "" Then
            layout = layout & "<title><![CDATA[" & Me.tbRSSTilte.Text & "]]></title>"
        End If

        If Me.tbRSSLink.Text <> "" Then
            layout = layout & "<link><![CDATA[" & Me.tbRSSLink.Text & "]]></link>"
        End If

        If Me.tbRSSDescription.Text <> "" Then
            layout = layout & "<description><![CDATA[" & Me.tbRSSDescription.Text & "]]></description>"
        End If

        If Me.tbRSSLanguage.Text <> "" Then
            ' Language and ttl are not wrapped in CDATA, so their text must be valid XML character
            ' content or LoadXml throws.
            layout = layout & "<language>" & Me.tbRSSLanguage.Text & "</language>"
        End If

        If Me.tbRSSCategory.Text <> "" Then
            layout = layout & "<category><![CDATA[" & Me.tbRSSCategory.Text & "]]></category>"
        End If

        If Me.tbRSSTTL.Text <> "" Then
            layout = layout & "<ttl>" & Me.tbRSSTTL.Text & "</ttl>"
        End If

        If Me.tbRSSCopyright.Text <> "" Then
            layout = layout & "<copyright><![CDATA[" & Me.tbRSSCopyright.Text & "]]></copyright>"
        End If

        If Me.tbRSSEmailEditor.Text <> "" Then
            layout = layout & "<managingEditor><![CDATA[" & Me.tbRSSEmailEditor.Text & "]]></managingEditor>"
        End If

        If Me.tbRSSEmailWebMaster.Text <> "" Then
            layout = layout & "<webMaster><![CDATA[" & Me.tbRSSEmailWebMaster.Text & "]]></webMaster>"
        End If

        If Me.tbRSSImageURL.Text <> "" Then
            layout = layout & "<image_url><![CDATA[" & Me.tbRSSImageURL.Text & "]]></image_url>"
        End If

        layout = layout & "</rss_feed>"

        XMLdoc = New XmlDocument
        XMLdoc.LoadXml(layout)

        ' A Nothing encoding makes XmlTextWriter write UTF-8; the settings file at m_filename is
        ' overwritten.
        Dim xmlwriter As New XmlTextWriter(m_filename, Nothing)

        xmlwriter.Formatting = Formatting.Indented

        XMLdoc.Save(xmlwriter)

        XMLdoc = Nothing
        xmlwriter.Close()
        xmlwriter = Nothing
    End Sub

    ''' <summary>
    ''' Writes each folder's document to its own file named from the blog file's base name and the
    ''' folder label, e.g. base name "myblog" and a folder labeled "MM yyyy" give
    ''' "myblog_MM_yyyy.xml".
    ''' </summary>
    Private Sub SaveArchives()

        Dim xmlfileclass As New IO.FileInfo(m_filename)

        ' Mid is 1-based, so this strips the extension: "myblog.blog" has length 11, minus 5 for
        ' ".blog", giving "myblog".
        Dim sValidatedBlogFile As String = Mid(xmlfileclass.Name, 1, xmlfileclass.Name.Length - xmlfileclass.Extension.Length)
        sValidatedBlogFile = PathUtilities.ValidateNameForFTP("", sValidatedBlogFile)

        Dim wildcard As String = sValidatedBlogFile & "_*.xml"

        Dim eachfolder As TreeNode
        For Each eachfolder In Me.TreeView1.Nodes

            Dim doc As XmlDocument
            Dim iDate As String
            Dim FileName As String

            ' Every top-level node's Tag must be an XmlDocument, which ButAddArticle_Click and the
            ' loading path supply.
            doc = eachfolder.Tag
            iDate = eachfolder.Text
            ' The space in the folder label becomes an underscore so the label can be part of a
            ' file name.
            iDate = iDate.Replace(" ", "_")
            FileName = xmlfileclass.DirectoryName & "\" & sValidatedBlogFile & "_" & iDate & ".xml"


            doc.Save(FileName)
        Next

    End Sub

    ''' <summary>
    ''' Writes an RSS 2.0 feed only when the checkbox is ticked. The header comes from the settings
    ''' fields, then items are taken from the tree in display order, newest first, until MaxEntries
    ''' is reached.
    ''' </summary>
    Private Sub SaveRSS()
        Dim FileName As String
        Dim xmlstring As String

        If Me.CheckBoxRSS.Checked = False Then
            Exit Sub
        End If

        ' The feed name comes from replacing ".blog" in the full path, e.g. "myblog.blog" becomes
        ' "myblog_brss.xml"; Replace changes every occurrence in the path.
        FileName = m_filename.Replace(".blog", "_brss.xml")

        Dim xmlfileclass As New IO.FileInfo(FileName)
        FileName = xmlfileclass.DirectoryName & "\" & PathUtilities.ValidateNameForFTP(xmlfileclass.DirectoryName & "\", xmlfileclass.Name)

        Dim doc As New XmlDocument

        xmlstring = "<?xml version=""1.0"" encoding=""utf-8"" ?>" & _
                    "<rss version=""2.0""><channel>"


        If Me.tbRSSTilte.Text <> "" Then
            xmlstring = xmlstring & "<title><![CDATA[" & Me.tbRSSTilte.Text & "]]></title>"
        End If

        If Me.tbRSSLink.Text <> "" Then
            xmlstring = xmlstring & "<link><![CDATA[" & Me.tbRSSLink.Text & "]]></link>"
        End If

        If Me.tbRSSDescription.Text <> "" Then
            xmlstring = xmlstring & "<description><![CDATA[" & Me.tbRSSDescription.Text & "]]></description>"
        End If

        If Me.tbRSSLanguage.Text <> "" Then
            xmlstring = xmlstring & "<language>" & Me.tbRSSLanguage.Text & "</language>"
        End If

        If Me.tbRSSCategory.Text <> "" Then
            xmlstring = xmlstring & "<category><![CDATA[" & Me.tbRSSCategory.Text & "]]></category>"
        End If

        If Me.tbRSSTTL.Text <> "" Then
            xmlstring = xmlstring & "<ttl>" & Me.tbRSSTTL.Text & "</ttl>"
        End If

        If Me.tbRSSCopyright.Text <> "" Then
            xmlstring = xmlstring & "<copyright><![CDATA[" & Me.tbRSSCopyright.Text & "]]></copyright>"
        End If

        If Me.tbRSSEmailEditor.Text <> "" Then
            xmlstring = xmlstring & "<managingEditor><![CDATA[" & Me.tbRSSEmailEditor.Text & "]]></managingEditor>"
        End If


        If Me.tbRSSEmailWebMaster.Text <> "" Then
            xmlstring = xmlstring & "<webMaster><![CDATA[" & Me.tbRSSEmailWebMaster.Text & "]]></webMaster>"
        End If

        If Me.tbRSSImageURL.Text <> "" Then
            xmlstring = xmlstring & "<image>"

            ' A relative image path loses its first two characters, the "./" that LoadBlog
            ' ensures, and is appended to the site link, e.g. "./img/a.png" becomes the link text
            ' followed by "img/a.png".
            If Me.tbRSSImageURL.Text.StartsWith("http") Then
                xmlstring = xmlstring & "<url><![CDATA[" & Me.tbRSSImageURL.Text & "]]></url>"
            Else
                xmlstring = xmlstring & "<url><![CDATA[" & Me.tbRSSLink.Text & _
                                                       Mid(Me.tbRSSImageURL.Text, 3) & "]]></url>"
            End If

            If Me.tbRSSTilte.Text <> "" Then
                xmlstring = xmlstring & "<title><![CDATA[" & Me.tbRSSTilte.Text & "]]></title>"
            End If

            If Me.tbRSSLink.Text <> "" Then
                xmlstring = xmlstring & "<link><![CDATA[" & Me.tbRSSLink.Text & "]]></link>"
            End If

            If Me.tbRSSDescription.Text <> "" Then
                xmlstring = xmlstring & "<description><![CDATA[" & Me.tbRSSDescription.Text & "]]></description>"
            End If

            xmlstring = xmlstring & "</image>"
        End If

        xmlstring = xmlstring & "</channel></rss>"

        doc.LoadXml(xmlstring)

        Dim channelElemList As XmlNodeList

        channelElemList = doc.GetElementsByTagName("channel")

        Dim counter As Integer = 0

        Dim eachfolder As TreeNode
        For Each eachfolder In Me.TreeView1.Nodes
            Dim eacharticle As TreeNode
            For Each eacharticle In eachfolder.Nodes

                Dim articletreenodeinfo As XmlNode = eacharticle.Tag
                ' An article node without a Tag ends the method at once, and the feed file is not
                ' written.
                If articletreenodeinfo Is Nothing Then Exit Sub

                Dim itemelement As XmlElement = doc.CreateElement("item")
                Dim leaf As XmlElement

                '   ITEM Title

                Dim subnode As String = articletreenodeinfo.SelectSingleNode("title").InnerText
                If subnode <> "" Then
                    leaf = doc.CreateElement("title")
                    leaf.InnerXml = "<![CDATA[" & subnode & "]]>"
                    itemelement.AppendChild(leaf)
                End If
                '   ITEM Description
                subnode = articletreenodeinfo.SelectSingleNode("description").InnerText
                If subnode <> "" Then
                    leaf = doc.CreateElement("description")
                    leaf.InnerXml = "<![CDATA[" & subnode & "]]>"
                    itemelement.AppendChild(leaf)
                End If

                '  ITEM Link ( full path bmp)
                subnode = articletreenodeinfo.SelectSingleNode("link").InnerText
                If subnode <> "" Then
                    leaf = doc.CreateElement("link")
                    ' Item links follow the same rule as the image: "http" addresses are kept,
                    ' anything else has its first two characters dropped and is appended to the
                    ' site link.
                    If subnode.StartsWith("http") Then
                        leaf.InnerXml = "<![CDATA[" & subnode & "]]>"
                    Else
                        leaf.InnerXml = "<![CDATA[" & Me.tbRSSLink.Text & _
                                                       Mid(subnode, 3) & "]]>"
                    End If
                    itemelement.AppendChild(leaf)
                End If

                ' date
                subnode = articletreenodeinfo.SelectSingleNode("pubDate").InnerText
                If subnode <> "" Then
                    leaf = doc.CreateElement("pubDate")
                    leaf.InnerText = subnode
                    itemelement.AppendChild(leaf)
                End If

                ' Items are appended, so the feed follows tree order.
                channelElemList.Item(0).AppendChild(itemelement)

                counter = counter + 1
                ' The limit is checked after each append, so MaxEntries 10 yields exactly 10
                ' items, while 0 or a negative value still yields one; non-numeric text makes CInt
                ' throw.
                If counter >= CInt(Me.tbRSSMaxEntries.Text) Then
                    doc.Save(FileName)
                    Exit Sub
                End If
            Next
        Next

        doc.Save(FileName)

    End Sub

#End Region

#Region " Load "

    ''' <summary>
    ''' Reads the settings file into the feed fields. If the file cannot be loaded or parsed, it
    ''' returns quietly and the fields stay as CleanAll left them.
    ''' </summary>
    Private Sub LoadBlog()
        Dim XMLdoc As XmlDocument
        Dim elemlist As XmlNodeList
        Dim xmlthisnode As XmlNode
        Dim xmlnewelement As XmlElement


        XMLdoc = New XmlDocument

        Try
            XMLdoc.Load(m_filename)

        Catch
            Exit Sub
        End Try

        elemlist = XMLdoc.GetElementsByTagName("rss_feed")
        ' The first rss_feed element is used; GenerateRSS and MaxEntries must exist under it,
        ' since there is no fallback for them.
        xmlthisnode = elemlist.Item(0)

        Dim generate_rss As String = xmlthisnode.SelectSingleNode("GenerateRSS").InnerText
        ' Only the exact text "True" ticks the box; anything else unticks it.
        If generate_rss = "True" Then
            Me.CheckBoxRSS.Checked = True
        Else
            Me.CheckBoxRSS.Checked = False
        End If

        Me.tbRSSMaxEntries.Text = xmlthisnode.SelectSingleNode("MaxEntries").InnerText


        ' Missing optional elements are created empty so the reads into the text boxes below never
        ' hit Nothing.
        If xmlthisnode.SelectSingleNode("title") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("title")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("link") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("link")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("description") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("description")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("language") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("language")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("category") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("category")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("ttl") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("ttl")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("copyright") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("copyright")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("managingEditor") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("managingEditor")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("webMaster") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("webMaster")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        If xmlthisnode.SelectSingleNode("image_url") Is Nothing Then
            xmlnewelement = XMLdoc.CreateElement("image_url")
            xmlthisnode.AppendChild(xmlnewelement)
        End If

        '******************************************************
        '******* Fixing ./Imatges/ old bug ********************
        '******************************************************
        Dim sFile As String = xmlthisnode.SelectSingleNode("image_url").InnerText

        ' Relative image paths are given a "./" prefix, e.g. "img/a.png" becomes "./img/a.png", so
        ' that SaveRSS's Mid(..., 3) strips exactly that prefix.
        If sFile <> "" And Not sFile.StartsWith("http") And Not sFile.StartsWith("./") Then
            xmlthisnode.SelectSingleNode("image_url").InnerText = "./" & sFile
        End If

        '******* end fix ********************************************

        Me.tbRSSTilte.Text = xmlthisnode.SelectSingleNode("title").InnerText
        Me.tbRSSLink.Text = xmlthisnode.SelectSingleNode("link").InnerText
        Me.tbRSSDescription.Text = xmlthisnode.SelectSingleNode("description").InnerText
        Me.tbRSSLanguage.Text = xmlthisnode.SelectSingleNode("language").InnerText
        Me.tbRSSCategory.Text = xmlthisnode.SelectSingleNode("category").InnerText
        Me.tbRSSTTL.Text = xmlthisnode.SelectSingleNode("ttl").InnerText
        Me.tbRSSCopyright.Text = xmlthisnode.SelectSingleNode("copyright").InnerText
        Me.tbRSSEmailEditor.Text = xmlthisnode.SelectSingleNode("managingEditor").InnerText
        Me.tbRSSEmailWebMaster.Text = xmlthisnode.SelectSingleNode("webMaster").InnerText
        Me.tbRSSImageURL.Text = xmlthisnode.SelectSingleNode("image_url").InnerText

        XMLdoc = Nothing
    End Sub

#End Region


#End Region
End Class
