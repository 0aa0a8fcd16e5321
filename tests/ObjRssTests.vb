Imports LMHypKernelWrp11
Imports FileIO = KernFileIO.KernFileIO

''' <summary>OBJRSS as the host calls it: start, page file, drawing, web export, properties.</summary>
Public Class ObjRssTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own random temporary
    ''' folder. That folder serves as both the web folder and the page folder, so exported files and
    ''' the written icon land beside the files the test creates.
    ''' </summary>
    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
    Private ReadOnly m_obj As CLMObject
    Private ReadOnly m_rss As New OBJRSS

    Public Sub New()
        Directory.CreateDirectory(m_dir)
        ' The 28x28 size matches what GetDefaultWH is expected to report. Drawing and CSS
        ' expectations therefore work from a stored size equal to the default.
        m_obj = New CLMObject(New CLMKernel(m_dir, m_dir), "RSS1", "LMRSS", 28, 28)
        m_rss.Init(m_obj)
    End Sub

    ''' <summary>
    ''' The create flag empties out.txt before each write, so reusing the file within one test is
    ''' harmless. Every WriteString adds a line feed, which is why the expected strings end with
    ''' vbLf.
    ''' </summary>
    Private Function Export(ByVal write As Action(Of FileIO)) As String
        Dim file As String = m_dir & "out.txt"
        write(New FileIO(file, True))
        Return IO.File.ReadAllText(file)
    End Function

    <Fact>
    Public Sub InitAnswersTheHost()
        Dim w, h As Integer
        m_rss.GetDefaultWH(w, h)
        Assert.Equal({28, 28}, {w, h})
        Assert.Equal("RSS1", m_rss.ObjectName)
        Assert.Equal("RSS", m_rss.GetPresetName())
        Assert.True(m_rss.IsVirtual)
        Assert.IsType(Of RSSPropertyClass)(m_rss.GetPropertyClass())
        Dim flags(5) As Boolean
        m_rss.GetAnchorFlags(flags(0), flags(1), flags(2), flags(3), flags(4), flags(5))
        ' Of the six ByRef flags, only the first (bMove) is expected to be set.
        Assert.Equal({True, False, False, False, False, False}, flags)
    End Sub

    <Fact>
    Public Sub SaveAndLoadTheFeedName()
        ' Both saves go through one writer, which appends, so the page file ends up holding two
        ' lines.
        Dim page As String = m_dir & "page.scn"
        Dim fio As New FileIO(page, True)
        m_rss.m_RSSName = "news"
        m_rss.Save(fio)
        m_rss.m_RSSName = ""
        ' An empty feed name is expected to be stored as the word NULL rather than as an empty
        ' line.
        m_rss.Save(fio)
        Assert.Equal("news" & vbLf & "NULL" & vbLf, File.ReadAllText(page))

        Dim other As New OBJRSS
        ' The reader fills its queue on the first read, and each Load takes one line. The second
        ' Load therefore reads NULL, and the third runs past the end, where LoadStringW throws;
        ' Load is expected to report that as False.
        fio = New FileIO(page)
        Assert.True(other.Load(fio))
        Assert.Equal("news", other.GetInfo())
        ' Setting a name first shows that loading NULL actively clears the name rather than
        ' leaving the old value.
        other.m_RSSName = "x"
        Assert.True(other.Load(fio))
        Assert.Equal("", other.m_RSSName)
        Assert.False(other.Load(fio))
    End Sub

    <Fact>
    Public Sub DrawCentresTheIconOnTheStoredSize()
        Using bmp As New Bitmap(60, 60), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Black)
            m_rss.Draw(g, 10, 10, 40, 40)
            ' The pixel checks fit a 16-pixel icon centred in the stored 28x28 box, not in the
            ' given 40x40 area. The offset is (28-16)/2 = 6, so the icon is white from 10+6=16 to
            ' 31, with light gray just outside at 15 and 32. Pixel 50 lies outside the given area
            ' and stays black.
            Assert.Equal(Color.LightGray.ToArgb, bmp.GetPixel(15, 15).ToArgb)
            Assert.Equal(Color.White.ToArgb, bmp.GetPixel(16, 16).ToArgb)
            Assert.Equal(Color.White.ToArgb, bmp.GetPixel(31, 31).ToArgb)
            Assert.Equal(Color.LightGray.ToArgb, bmp.GetPixel(32, 32).ToArgb)
            Assert.Equal(Color.Black.ToArgb, bmp.GetPixel(50, 50).ToArgb)

            g.Clear(Color.Black)
            ' On a 48x48 thumbnail the centre pixel is icon white, and 49,49, beyond the
            ' thumbnail, is untouched.
            m_rss.DrawThumbnail(g, 48, 48)
            Assert.Equal(Color.White.ToArgb, bmp.GetPixel(24, 24).ToArgb)
            Assert.Equal(Color.Black.ToArgb, bmp.GetPixel(49, 49).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub HeadLinkPointsAtTheFeedUnderTheChannelLink()
        m_rss.m_RSSName = "news"
        Dim html As String = Export(Sub(f) m_rss.ExportDHTMLOtherScriptPre(f, 0, f))
        ' With no feed file yet, the href is the bare relative file name, formed as name &
        ' "_rss.xml".
        Assert.Equal("<link rel=""alternate"" type=""application/rss+xml"" title=""news"" href=""news_rss.xml"">" & vbLf, html)

        ' Once the feed file exists, its channel link is expected as a prefix, so the head link
        ' becomes absolute.
        File.WriteAllText(m_dir & "news_rss.xml", "<rss version=""2.0""><channel><link>http://example.com/</link></channel></rss>")
        html = Export(Sub(f) m_rss.ExportDHTMLOtherScriptPre(f, 0, f))
        Assert.Contains("href=""http://example.com/news_rss.xml""", html)
    End Sub

    <Fact>
    Public Sub CssPutsTheIconOnTheObjectOrItsInnerDiv()
        ' Without a frame rule, the background declarations go inside the object's own rule, just
        ' before its closing brace. The icon file is also written into the web folder.
        Dim css As String = Export(Sub(f) m_rss.ExportCSSObject(f, "#RSS1 {left:1px;}", "", "RSS1", 1, True, 1, 2, 28, 28))
        Assert.Equal("#RSS1 {left:1px;background:url('lm_xml.png');background-repeat:no-repeat;}" & vbLf, css)
        Using png As Image = Image.FromFile(m_dir & "lm_xml.png")
            Assert.Equal(Imaging.ImageFormat.Png, png.RawFormat)
        End Using

        ' With a frame rule, both given rules pass through unchanged. The icon moves to a third
        ' rule for userid & "Inner", sized from the w and h arguments (28 by 30).
        css = Export(Sub(f) m_rss.ExportCSSObject(f, "#RSS1 {left:1px;}", "#RSS1 {border:1px;}", "RSS1", 1, True, 1, 2, 28, 30))
        Assert.Equal("#RSS1 {left:1px;}" & vbLf & "#RSS1 {border:1px;}" & vbLf &
                     "#RSS1Inner {width:28px;height:30px;background:url('lm_xml.png');background-repeat:no-repeat;}" & vbLf, css)
    End Sub

    <Fact>
    Public Sub LayoutWrapsTheDivInALinkToTheFeed()
        m_rss.m_RSSName = "news"
        Dim tabs As Integer
        Dim html As String = Export(Sub(f) m_rss.ExportHTMLLayoutObjectPre(f, "", "", "", "RSS1", tabs))
        Assert.Equal("<a href=""news_rss.xml"">" & vbLf & "<div id='RSS1'></div>" & vbLf & "</a>" & vbLf, html)

        html = Export(Sub(f) m_rss.ExportHTMLLayoutObjectPre(f, "<div class='f'>", "</div>", "", "RSS1", tabs))
        ' Line feeds are swapped for "|" to compare in one string. With frame markup, the outer
        ' div wraps the frame, the frame wraps the inner div, and the nesting is indented by two
        ' and four spaces.
        Assert.Equal("<a href=""news_rss.xml"">|<div id='RSS1'>|    <div class='f'>|    <div id='RSS1Inner'></div>|  </div>|</div>|</a>|", html.Replace(vbLf, "|"))
    End Sub

    <Fact>
    Public Sub DhtmlLineKeepsTenFieldsAndAddsOne()
        ' From the eleven comma-separated base fields, the first ten are kept and the eleventh is
        ' replaced by 1 in the LMDiv call.
        Dim js As String = Export(Sub(f) m_rss.ExportToDHTML(f, "RSS1", "a,b,c,d,e,f,g,h,i,j,k"))
        Assert.Equal("LMObjects[objindex++] = LMDiv(a,b,c,d,e,f,g,h,i,j,1);" & vbLf, js)
        ' A base string with fewer than ten fields is expected to throw IndexOutOfRangeException
        ' rather than be padded.
        Assert.ThrowsAny(Of IndexOutOfRangeException)(Sub() m_rss.ExportToDHTML(New FileIO(m_dir & "x.txt"), "RSS1", "a,b"))
    End Sub

    <Fact>
    Public Sub CopyFromTakesTheFeedName()
        Dim other As New OBJRSS
        other.m_RSSName = "news"
        m_rss.CopyFrom(other)
        Assert.Equal("news", m_rss.GetInfo())
        ' CopyFrom expects an OBJRSS as its source, so the plain base class fails with
        ' InvalidCastException.
        Assert.ThrowsAny(Of InvalidCastException)(Sub() m_rss.CopyFrom(New KernelManageObject.CLMManageObject))
    End Sub

    ''' <summary>The host's option and position tabs, as the plug-in calls them.</summary>
    Public Class HostTab
        ''' <summary>
        ''' The plug-in is expected to make each tab visible once set up.
        ''' </summary>
        Public Visible As Boolean
        ''' <summary>
        ''' This field accumulates a text trace of each call, so the test can compare the exact
        ''' arguments passed.
        ''' </summary>
        Public Calls As String = ""
        Public Sub Init(ByVal obj As CLMObject, ByVal name As String)
            Calls &= "Init " & obj.objectname & " " & name
        End Sub
        ''' <summary>
        ''' The host methods take Object, so calls on this unrelated class resolve by member name at
        ''' run time. ParamArray accepts however many flags are passed.
        ''' </summary>
        Public Sub InitTP(ByVal obj As CLMObject, ParamArray flags() As Boolean)
            Calls &= "InitTP " & obj.objectname & " " & String.Join(",", flags)
        End Sub
    End Class

    <Fact>
    Public Sub TabsAreSetUpForTheObject()
        Dim tab As New HostTab
        m_rss.SetTabOptions(tab)
        Assert.Equal("Init RSS1 RSS", tab.Calls)
        Assert.True(tab.Visible)
        tab = New HostTab
        m_rss.SetTabPosition(tab)
        ' Nine flags are expected, and only the last is True.
        Assert.Equal("InitTP RSS1 False,False,False,False,False,False,False,False,True", tab.Calls)
        Assert.True(tab.Visible)
    End Sub
End Class
