' Implements a page object that shows a blog viewer. It keeps a blog name, a comment line, a
' mail-to address, palette colour names, four fonts (date, title, description, comment) and two
' border flags. Load and Save stream these fields in one fixed order, so the two must change
' together. Draw paints an editor preview with sample text. ExportCSSObject,
' ExportHTMLLayoutObjectPre and ExportToDHTML emit the style rule, an empty inner container and a
' script call that carry the same settings. Init must run before Load, Draw or the exports,
' because they use the kernel and fonts it creates.
Imports LMUtilRes11
Imports LMHypKernelWrp11
Imports KernFileIO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports LMWebCreatorCommon
Imports System.XML
Imports System.Reflection
Imports System.Resources
Imports LMWebCreatorKernelRes11
Imports KernelManageObject

Public Class OBJBView
  Inherits CLMManageObject

  ''' <summary>
  ''' Obtained in Init. It supplies the palette lookups, the default object text font and the web
  ''' folder path used by the feed checks.
  ''' </summary>
  Private m_kernel As CLMKernel
  Public m_netcomclass As BlogViewerPropertyClass
  ''' <summary>
  ''' Empty means no blog is set. Save writes an empty value as "NULL", and Load turns "NULL" back
  ''' into empty; m_textcomment and m_mailto follow the same rule.
  ''' </summary>
  Public m_blogname As String = ""

  Public m_textcomment As String = ""
  Public m_mailto As String = ""

  Public m_lfdate As CLogFont
  Public m_lftitle As CLogFont
  Public m_lfdescription As CLogFont
  Public m_lfcomment As CLogFont

  ''' <summary>
  ''' Colour fields hold palette entry names, not RGB values. They are resolved through
  ''' FindColorInPalette each time the object is drawn or exported.
  ''' </summary>
  Public m_color_bkc_objet As String = "Color5"
  Public m_color_bkc_item As String = "GlobalColor1"

  Public m_color_tc_date As String = "Color6"
  Public m_color_tc_title As String = "Color6"
  Public m_color_tc_description As String = "Color6"
  Public m_color_tc_comment As String = "Color6"

  Public m_item_border As Boolean = True
  Public m_thumbnail_border As Boolean = True


  ''' <summary>
  ''' Marker image drawn at the preview's top-left corner when the blog has a feed.
  ''' </summary>
  Public m_bmpDraw As Bitmap
  Public m_bmpThumbnail As Bitmap
  ''' <summary>
  ''' Resource set that holds both images and the preset name string.
  ''' </summary>
  Private m_ResMan As New ResourceManager("CalviRen.strings", Me.GetType().Assembly)
  ''' <summary>
  ''' Created lazily by ShowTabElement and released by Destroy.
  ''' </summary>
  Private m_tabelem As TabBlogViewerElement

  Public Overrides Sub Init(ByVal objet As Object)
    m_privateobjectwrp = objet
    m_objectwrp.GetKernel(m_kernel)
    m_netcomclass = New BlogViewerPropertyClass(m_objectwrp, Me)

    ' All four fonts start from the kernel's object text font. The title gets weight 700, which
    ' SetFontToBuffer later reports as bold.
    m_lftitle = New CLogFont(m_kernel.GetObjTextFont, -19, 700)
    m_lfdate = New CLogFont(m_kernel.GetObjTextFont, -11, 400)
    m_lfdescription = New CLogFont(m_kernel.GetObjTextFont, -13, 400)
    m_lfcomment = New CLogFont(m_kernel.GetObjTextFont, -11, 400)

    m_bmpDraw = m_ResMan.GetObject("ImageDraw")
    m_bmpThumbnail = m_ResMan.GetObject("ImageThumbnail")
    ' Magenta pixels become transparent, so they do not appear when DrawThumbnail scales the
    ' image.
    m_bmpThumbnail.MakeTransparent(Color.Magenta)
    SupportsApparition = True
  End Sub

  Private Sub LoadTabElem()
    m_tabelem = New TabBlogViewerElement(Me, m_objectwrp)
    m_tabelem.BackColor = Color.FromKnownColor(KnownColor.Control)
    m_tabelem.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
    m_tabelem.Init()
  End Sub


  Public Overrides ReadOnly Property ObjectName As String
    Get
      If m_objectwrp Is Nothing Then Return ""
      Return m_objectwrp.objectname
    End Get
  End Property

  Public ReadOnly Property m_objectwrp() As CLMObject
    Get
      Return m_privateobjectwrp
    End Get
  End Property

  Public Overrides Function Load(ByVal fio As KernFileIO.KernFileIO) As Boolean
    Dim strfont As String = ""
    Try
      ' Fields are read in exactly the order Save writes them; a mismatch would shift every later
      ' field.
      fio.LoadStringW(m_blogname)
      If m_blogname = "NULL" Then m_blogname = ""
      fio.LoadStringW(m_textcomment)
      If m_textcomment = "NULL" Then m_textcomment = ""
      fio.LoadStringW(m_mailto)
      If m_mailto = "NULL" Then m_mailto = ""
      fio.LoadStringW(m_color_bkc_objet)
      fio.LoadStringW(m_color_bkc_item)
      ' strfont is reused as scratch space for each font line and, last, for the flags line.
      fio.LoadStringW(strfont)
      m_lfdate.fontStr = strfont
      fio.LoadStringW(m_color_tc_date)
      fio.LoadStringW(strfont)
      m_lftitle.fontStr = strfont
      fio.LoadStringW(m_color_tc_title)
      fio.LoadStringW(strfont)
      m_lfdescription.fontStr = strfont
      fio.LoadStringW(m_color_tc_description)
      fio.LoadStringW(strfont)
      m_lfcomment.fontStr = strfont
      fio.LoadStringW(m_color_tc_comment)
      fio.LoadStringW(strfont)
      ' Save writes the flags line as, for example, "1 0 0 0". Only the first two numbers are
      ' read, and VB converts "1" to True and "0" to False.
      Dim items As String() = strfont.Split(" "c)
      m_item_border = items(0)
      m_thumbnail_border = items(1)
    Catch ex As Exception
      ' An exception on any read returns False. Fields read before the failure keep their new
      ' values.
      Return False
    End Try
    Return True
  End Function

  Public Overrides Function SetPageMarkerTag() As String
    Return "BlogViewer {"
  End Function

  Public Overrides Function Save(ByVal fio As KernFileIO.KernFileIO) As Boolean
    ' Empty strings are replaced by the word "NULL" before writing. Load turns it back into empty
    ' only for the blog name, comment and mail-to.
    Dim buffer As String = m_blogname
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)
    buffer = m_textcomment
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)
    buffer = m_mailto
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)

    buffer = m_color_bkc_objet
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)
    buffer = m_color_bkc_item
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)

    fio.WriteString(m_lfdate.fontStr)
    buffer = m_color_tc_date
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)

    fio.WriteString(m_lftitle.fontStr)
    buffer = m_color_tc_title
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)

    fio.WriteString(m_lfdescription.fontStr)
    buffer = m_color_tc_description
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)

    fio.WriteString(m_lfcomment.fontStr)
    buffer = m_color_tc_comment
    If buffer = "" Then buffer = "NULL"
    fio.WriteString(buffer)

    ' CInt(True) is -1 in VB, so the negation gives 1. Both flags on write "1 1 0 0" and both off
    ' write "0 0 0 0"; Load never reads the two trailing zeros.
    fio.WriteString(-CInt(m_item_border) & " " & -CInt(m_thumbnail_border) & " 0 0")

    Return True
  End Function

  Public Overrides Sub Draw _
  (ByVal graf As System.Drawing.Graphics, ByVal xi As Integer, ByVal yi As Integer, ByVal wi As Integer, ByVal hi As Integer)

    Dim r, v, b As Integer
    Dim found As Double
    Dim idummy As Integer

    ' Layout example: hi = 450 gives a 45-pixel band above the items and a body of 360, capped to
    ' 150. The item box then runs from yi+45 to yi+195.
    Dim hi_header_footer = CInt(hi * 0.1)
    Dim hi_body = CInt(hi * 0.8)
    If hi_body > 150 Then hi_body = 150

    ''''''''''''''''''''''''''''''''
    ' Background color of the object
    ''''''''''''''''''''''''''''''''
    m_kernel.FindColorInPalette(m_color_bkc_objet, found, r, v, b, idummy, -1)
    ' The fill happens only when the lookup reports the name found; otherwise nothing is painted
    ' here.
    If found = 1 Then
      Using brush As New SolidBrush(Color.FromArgb(255, r, v, b))
        graf.FillRectangle(brush, xi, yi, wi, hi)
      End Using
    End If

    ''''''''''''''''''''''''''''''''
    ' Background color of the items
    ''''''''''''''''''''''''''''''''
    m_kernel.FindColorInPalette(m_color_bkc_item, found, r, v, b, idummy, -1)
    If found = 1 Then
      Using brush As New SolidBrush(Color.FromArgb(255, r, v, b))
        ' The box starts one pixel left of the object and is one pixel wider, so it also covers
        ' the object's left edge.
        graf.FillRectangle(brush, xi - 1, yi + hi_header_footer, wi + 1, hi_body)
      End Using
      If m_item_border Then graf.DrawRectangle(Pens.Black, xi - 1, yi + hi_header_footer, wi, hi_body - 1)
    End If

    Dim pen = New Pen(Color.Black)
    pen.DashStyle = Drawing2D.DashStyle.Dash
    ' The dashed outline is always drawn and marks the object's bounds in the editor.
    graf.DrawRectangle(pen, xi, yi, wi - 1, hi - 1)
    pen.Dispose()


    ' Date
    Dim fontdate As Font = m_lfdate.CreateFont
    ' Each font's line height is measured on "A" and used to stack date, title and description
    ' with 2-pixel gaps. With a 13-pixel date line, the title starts at yi+hi_header_footer+16.
    Dim heightdate As Integer = graf.MeasureString("A", fontdate).Height

    m_kernel.FindColorInPalette(m_color_tc_date, found, r, v, b, idummy, -1)
    ' The date, title and description use fixed sample text; only their fonts and colours come
    ' from the settings.
    TextRenderer.DrawText(graf, "8 xxxxx 2xxx 08:44:32", fontdate, _
                          New Point(xi, yi + hi_header_footer + 1), _
                          Color.FromArgb(r, v, b), TextFormatFlags.NoPrefix)

    ' title
    Dim fonttitle As Font = m_lftitle.CreateFont
    Dim heighttitle As Integer = graf.MeasureString("A", fonttitle).Height

    m_kernel.FindColorInPalette(m_color_tc_title, found, r, v, b, idummy, -1)
    TextRenderer.DrawText(graf, "LOREM IPSUM", fonttitle, _
                          New Point(xi, yi + hi_header_footer + 1 + heightdate + 2), _
                          Color.FromArgb(r, v, b), TextFormatFlags.NoPrefix)

    ' description
    Dim fontdesc As Font = m_lfdescription.CreateFont
    Dim heightdesc As Integer = graf.MeasureString("A", fontdesc).Height

    m_kernel.FindColorInPalette(m_color_tc_description, found, r, v, b, idummy, -1)
    TextRenderer.DrawText(graf, "Lorem ipsum dolor", fontdesc, _
                          New Point(xi, yi + hi_header_footer + 1 + heightdate + 2 + heighttitle + 2), _
                          Color.FromArgb(r, v, b), TextFormatFlags.NoPrefix)

    ' Comment
    Dim fontcomment As Font = m_lfcomment.CreateFont
    Dim heightcomment As Integer = graf.MeasureString("A", fontcomment).Height
    m_kernel.FindColorInPalette(m_color_tc_comment, found, r, v, b, idummy, -1)
    ' The comment is the saved text, bottom-aligned in the item box. With hi_body 150 and a
    ' 15-pixel line, it starts at yi+hi_header_footer+134.
    TextRenderer.DrawText(graf, m_textcomment, fontcomment, _
                          New Point(xi, yi + hi_header_footer + hi_body - heightcomment - 1), _
                          Color.FromArgb(r, v, b), TextFormatFlags.NoPrefix)
    fontdate.Dispose()
    fonttitle.Dispose()
    fontdesc.Dispose()
    fontcomment.Dispose()

    ' found still holds the result of the last palette lookup, which is for the comment colour.
    ' Reordering the lookups above would change when the thumbnail placeholder is drawn.
    If found = 1.0 Then
      Dim w = 40
      Dim h = 30
      ' The 40x30 placeholder sits 5 pixels from the right edge, one pixel lower than the title's
      ' top.
      graf.FillRectangle(Brushes.White, xi + wi - w - 5, yi + hi_header_footer + 2 + heightdate + 2, w, h)
      If m_thumbnail_border Then graf.DrawRectangle(Pens.Black, xi + wi - w - 5, yi + hi_header_footer + 2 + heightdate + 2, w - 1, h - 1)
    End If

    ' The marker appears only when the feed file exists and the blog file enables RSS. And
    ' evaluates both sides, so the .blog file is read even when the feed is missing.
    If (System.IO.File.Exists(FeedFile()) And GetGenerateRSSInBlog()) Then
      graf.DrawImage(m_bmpDraw, xi, yi)
    End If

  End Sub

  Public Overrides Sub DrawThumbnail(ByVal graf As System.Drawing.Graphics, ByVal wi As Integer, ByVal hi As Integer)
    ' The resource image is stretched to whatever size is requested.
    graf.DrawImage(m_bmpThumbnail, 0, 0, wi, hi)
  End Sub

  Public Overrides Function ExportCSSObject _
  (ByVal fio As KernFileIO.KernFileIO, ByVal strCSSObj As String, ByVal strCSSFrame As String, _
        ByVal userid As String, ByVal zindex As Integer, ByVal visible As Boolean, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean

    ' The base rule is written first, then the inner container rule.
    MyBase.ExportCSSObject(fio, strCSSObj, strCSSFrame, userid, zindex, visible, x, y, w, h)

    ' background color
    Dim r, v, b, dummy As Integer
    Dim found As Double
    m_kernel.FindColorInPalette(m_color_bkc_objet, found, r, v, b, dummy, -1)

    Dim bkc As String = ""
    ' Each channel becomes two hex digits: 10 gives Hex "A", then "00A", then its right two
    ' characters "0A". So r=10, v=255, b=0 gives "#0AFF00".
    If found <> 0 Then bkc = "background-color:#" & Right("00" & Hex(r), 2) & Right("00" & Hex(v), 2) & Right("00" & Hex(b), 2) & ";"

    ' The inner container is one pixel narrower than the object, and overflow:auto lets its
    ' content scroll.
    fio.WriteString _
    ("#" & userid & "Inner {visibility:inherit;overflow:auto;position:relative;z-index:" & zindex & ";" & _
    "width:" & w - 1 & "px;height:" & h & "px;" & bkc & "}")

    Return True
  End Function

  Public Overrides Function ExportHTMLLayoutObjectPre _
  (ByVal fio As KernFileIO.KernFileIO, ByVal strFrameStart As String, ByVal strFrameEnd As String, _
   ByVal alt As String, ByVal userid As String, ByRef tab As Integer) As Boolean
    fio.WriteString("<div id='" & userid & "'>")
    ' Count on a String counts its characters, so frame markup is written only when it is not
    ' empty.
    If strFrameStart.Count > 0 Then fio.WriteString(strFrameStart)
    ' This empty div is the element styled by the "#<userid>Inner" rule from ExportCSSObject.
    fio.WriteString("  <div id=" & userid & "Inner></div>")
    If strFrameEnd.Count > 0 Then fio.WriteString(strFrameEnd)
    fio.WriteString("</div>")
    Return True
  End Function

  ''' <summary>
  ''' Appends "face",points,bold,italic, to the buffer. Bold is 1 only at weight exactly 700, and
  ''' italic only when lfItalic is 1. CInt rounds half sizes to even, so 10.5 becomes 10 and 11.5
  ''' becomes 12.
  ''' </summary>
  Public Sub SetFontToBuffer(ByRef buffer As String, ByVal lf As CLogFont)
    Dim bold As Integer = 0
    If lf.lfWeight = 700 Then bold = 1
    Dim italic As Integer = 0
    If lf.lfItalic = 1 Then italic = 1
    Dim fnt = lf.CreateFont()
    buffer = buffer & """" & lf.lfFaceName & """," & CInt(fnt.SizeInPoints) & "," & bold & "," & italic & ","
  End Sub

  ''' <summary>text escaped for a double-quoted string of the page script.</summary>
  Private Shared Function ScriptText(ByVal text As String) As String
    ' Backslashes are escaped first; otherwise the backslashes added for quotes and line breaks
    ' would be doubled again. For example, a"b becomes a\"b.
    Return text.Replace("\", "\\").Replace("""", "\""").Replace(vbCr, "\r").Replace(vbLf, "\n")
  End Function

  ''' <summary>The blog's feed, saved by the editor tab under the blog name made valid for FTP.</summary>
  Private Function FeedFile() As String
    ' The feed path is the web folder, then the validated blog name, then "_brss.xml".
    Return m_kernel.WebPath & PathUtilities.ValidateNameForFTP("", m_blogname) & "_brss.xml"
  End Function

  Public Function GetGenerateRSSInBlog() As Boolean
    Try
      ' The settings file path uses m_blogname unchanged, unlike FeedFile, which passes it through
      ' ValidateNameForFTP.
      Dim fi As New IO.FileInfo(m_kernel.WebPath & m_blogname & ".blog")
      ' FileOpen in Binary mode creates a missing file: an empty .blog would appear in the web folder.
      If Not fi.Exists Then Return False
      Dim fno As Integer = FreeFile()
      FileOpen(fno, m_kernel.WebPath & m_blogname & ".blog", OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
      ' The whole file is read as one string. Binary mode with LockWrite lets others read the
      ' file, but not write it, while it is open.
      Dim strFile = InputString(fno, CInt(fi.Length))
      FileClose(fno)
      ' This is a case-sensitive substring test; any other value, or a missing tag, gives False.
      If strFile.IndexOf("<GenerateRSS>True") >= 0 Then Return True
    Catch ex As Exception
      ' A read that fails closes the file it opened.
      FileClose()
      Return False
    End Try
    Return False
  End Function

  Public Overrides Function ExportToDHTML _
  (ByVal fio As KernFileIO.KernFileIO, ByVal userid As String, ByVal strBaseParam As String) As Boolean

    ' The first seven comma-separated values are passed through unchanged. Fewer than seven throws
    ' IndexOutOfRangeException.
    Dim params() As String = VBHelpers.LMSplitString(strBaseParam, ",")
    ' The script call's arguments, in order, are: the base values, blog name, item background,
    ' date, title, description and comment colours, two border flags, four fonts, comment text,
    ' mail-to, feed flag and a final 0.
    Dim buffer As String = "LMObjects[objindex++] = LMBlogViewer(" & _
                           params(0) & "," & params(1) & "," & params(2) & "," & params(3) & "," & params(4) & "," & params(5) & "," & params(6) & ","

    If m_blogname = "" Then
      buffer = buffer & """"","
    Else
      buffer = buffer & """" & m_blogname & ""","
    End If

    Dim col_bac_item_r, col_bac_item_g, col_bac_item_b, dummyi As Integer
    Dim found As Double
    m_kernel.FindColorInPalette(m_color_bkc_item, found, col_bac_item_r, col_bac_item_g, col_bac_item_b, dummyi, -1)
    ' A colour that is not found is exported as an empty string instead of a #rrggbb value.
    If found = 0 Then
      buffer = buffer & """"","
    Else
      buffer = buffer & """#" & _
                        Right("00" & Hex(col_bac_item_r), 2) & _
                        Right("00" & Hex(col_bac_item_g), 2) & _
                        Right("00" & Hex(col_bac_item_b), 2) & _
                        ""","
    End If

    Dim col_date_r, col_date_g, col_date_b As Integer
    m_kernel.FindColorInPalette(m_color_tc_date, found, col_date_r, col_date_g, col_date_b, dummyi, -1)
    If found = 0 Then
      buffer = buffer & """"","
    Else
      buffer = buffer & """#" & _
                        Right("00" & Hex(col_date_r), 2) & _
                        Right("00" & Hex(col_date_g), 2) & _
                        Right("00" & Hex(col_date_b), 2) & _
                        ""","
    End If

    Dim col_title_r, col_title_g, col_title_b As Integer
    m_kernel.FindColorInPalette(m_color_tc_title, found, col_title_r, col_title_g, col_title_b, dummyi, -1)
    If found = 0 Then
      buffer = buffer & """"","
    Else
      buffer = buffer & """#" & _
                        Right("00" & Hex(col_title_r), 2) & _
                        Right("00" & Hex(col_title_g), 2) & _
                        Right("00" & Hex(col_title_b), 2) & _
                        ""","
    End If

    Dim col_description_r, col_description_g, col_description_b As Integer
    m_kernel.FindColorInPalette(m_color_tc_description, found, col_description_r, col_description_g, col_description_b, dummyi, -1)
    If found = 0 Then
      buffer = buffer & """"","
    Else
      buffer = buffer & """#" & _
                        Right("00" & Hex(col_description_r), 2) & _
                        Right("00" & Hex(col_description_g), 2) & _
                        Right("00" & Hex(col_description_b), 2) & _
                        ""","
    End If

    Dim col_comment_r, col_comment_g, col_comment_b As Integer
    m_kernel.FindColorInPalette(m_color_tc_comment, found, col_comment_r, col_comment_g, col_comment_b, dummyi, -1)
    If found = 0 Then
      buffer = buffer & """"","
    Else
      buffer = buffer & """#" & _
                        Right("00" & Hex(col_comment_r), 2) & _
                        Right("00" & Hex(col_comment_g), 2) & _
                        Right("00" & Hex(col_comment_b), 2) & _
                        ""","
    End If

    If m_item_border Then
      buffer = buffer & "1,"
    Else
      buffer = buffer & "0,"
    End If

    If m_thumbnail_border Then
      buffer = buffer & "1,"
    Else
      buffer = buffer & "0,"
    End If

    ' Each call appends four values, so the fonts add sixteen arguments.
    SetFontToBuffer(buffer, m_lfdate)
    SetFontToBuffer(buffer, m_lftitle)
    SetFontToBuffer(buffer, m_lfdescription)
    SetFontToBuffer(buffer, m_lfcomment)

    If m_textcomment = "" Then
      buffer = buffer & """"","
    Else
      ' The comment and mail-to pass through ScriptText, so quotes and line breaks in them cannot
      ' end the script string.
      buffer = buffer & """" & ScriptText(m_textcomment) & ""","
    End If

    If m_mailto = "" Then
      buffer = buffer & """"","
    Else
      buffer = buffer & """" & ScriptText(m_mailto) & ""","
    End If

    Dim strRSS As String = FeedFile()
    Dim generaterss As Boolean = GetGenerateRSSInBlog()
    ' This is the same feed check Draw uses for its marker image.
    If (System.IO.File.Exists(strRSS) And generaterss) Then
      buffer = buffer & "1,"
    Else
      buffer = buffer & "0,"
    End If

    ' The closing argument is always 0.
    buffer = buffer & "0);"
    ' The whole call is written as one string.
    fio.WriteString(buffer)

    Return True
  End Function

  Public Overrides Function GetPresetName() As String
    Return m_ResMan.GetString("S_ABRVNAME")
  End Function

  Public Overrides Function GetPropertyClass() As Object
    Return Me.m_netcomclass
  End Function

  Public Overrides Function GetInfo() As String
    Return Me.m_blogname
  End Function

  Public Overrides Sub Destroy()
    MyBase.Destroy()
    ' The tab element is finished and disposed once, then cleared, so a later ShowTabElement
    ' builds a new one.
    If Not m_tabelem Is Nothing Then
      m_tabelem.Finish()
      m_tabelem.Dispose()
      m_tabelem = Nothing
    End If
  End Sub

  Public Overrides Sub ShowTabElement(ByVal tab As System.Windows.Forms.TabPage)
    ' The same element instance is added again each time the tab page is shown.
    If m_tabelem Is Nothing Then Me.LoadTabElem()
    tab.Controls.Add(m_tabelem)
  End Sub
  Public Overrides Sub SetTabOptions(ByVal tab As Object)
    ' tab is typed Object, so Init is bound at run time; a tab without such a member throws
    ' MissingMemberException.
    tab.Init(m_objectwrp, "BView")
    tab.Visible = True
  End Sub

  Public Overrides Sub CopyFrom(ByVal obj As CLMManageObject)
    ' CType throws InvalidCastException when obj is not an OBJBView.
    Dim blog = CType(obj, OBJBView)
    Me.m_blogname = blog.m_blogname
    Me.m_textcomment = blog.m_textcomment
    Me.m_mailto = blog.m_mailto

    Me.m_color_bkc_objet = blog.m_color_bkc_objet
    Me.m_color_bkc_item = blog.m_color_bkc_item
    Me.m_lfdate = blog.m_lfdate
    Me.m_color_tc_date = blog.m_color_tc_date
    Me.m_lftitle = blog.m_lftitle
    Me.m_color_tc_title = blog.m_color_tc_title
    Me.m_lfdescription = blog.m_lfdescription
    Me.m_color_tc_description = blog.m_color_tc_description
    Me.m_lfcomment = blog.m_lfcomment
    Me.m_color_tc_comment = blog.m_color_tc_comment

    Me.m_item_border = blog.m_item_border
    Me.m_thumbnail_border = blog.m_thumbnail_border

  End Sub

  Public Overrides Sub GetDefaultWH(ByRef w As Integer, ByRef h As Integer)
    ' At the default height of 450, Draw's cap of 150 on the body applies.
    w = 320
    h = 450
  End Sub

  Public Overrides Function WantLink() As Integer
    Return 0
  End Function

  Public Overrides Function WantDefaultMouseEvents() As Boolean
    Return False
  End Function

  Public Overrides Function WantDefaultVisualActions() As Boolean
    Return True
  End Function

  Public Overrides Function WantDefaultControlBarActions() As Boolean
    Return False
  End Function

  Public Overrides Function GetBlogName() As String
    Return Me.m_blogname
  End Function

  Public Overrides Sub SetTabPosition(ByVal tab As Object)
    ' InitTP is also bound at run time on the Object-typed tab.
    tab.InitTP(m_objectwrp, True, True, True, False, False, True, True, True, True)
    tab.Visible = True
  End Sub

End Class
