Imports System.Xml
Imports LMHypKernelWrp11

''' <summary>The editor tab under Xvfb, opened by OBJRSS.ShowTabElement in a host window and driven
''' through its controls; modal dialogs are answered by a timer.</summary>
Public Class TabTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, which is both the web and the page folder,
    ''' so the feed list sees only the feeds that test writes.
    ''' </summary>
    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
    Private ReadOnly m_kernel As CLMKernel
    ''' <summary>
    ''' The form must be shown for Focus to succeed, because WinForms only focuses visible controls;
    ''' leaving a focused box is what runs its validation.
    ''' </summary>
    Private ReadOnly m_form As New Form With {.Size = New Size(900, 560)}
    Private ReadOnly m_page As New TabPage("RSS")
    Private m_tab As TabRSSElement

    Public Sub New()
        Directory.CreateDirectory(m_dir)
        m_kernel = New CLMKernel(m_dir, m_dir)
        ' m_tabelems is Shared and outlives earlier test instances and their disposed forms.
        ' Clearing it makes the first Show in each test build a fresh tab; later Shows in the same
        ' test reuse that tab.
        KernelManageObject.CLMManageObject.m_tabelems.Clear()
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        tabs.TabPages.Add(m_page)
        m_form.Controls.Add(tabs)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_form.Dispose()
    End Sub

    ''' <summary>Shows the tab for a new RSS object with that feed name, as the host does.</summary>
    Private Function Show(ByVal name As String) As OBJRSS
        Dim rss As New OBJRSS
        rss.Init(New CLMObject(m_kernel, "RSS1", "LMRSS", 28, 28))
        rss.m_RSSName = name
        ' The feed name is set before ShowTabElement so that the tab opens on that feed.
        rss.ShowTabElement(m_page)
        ' ShowTabElement leaves the tab in the shared cache under the dll name "LMRSS", and the
        ' helpers below search inside it.
        m_tab = CType(KernelManageObject.CLMManageObject.m_tabelems("LMRSS"), TabRSSElement)
        m_form.Show()
        Pump()
        Return rss
    End Function

    Private Function Ctl(Of T As Control)(ByVal name As String, Optional ByVal parent As Control = Nothing) As T
        ' Find searches nested containers. Indexing (0) throws when no control has that name,
        ' which fails the test at the lookup.
        Return CType(If(parent, m_tab).Controls.Find(name, True)(0), T)
    End Function

    Private Function Box(ByVal name As String) As TextBox
        Return Ctl(Of TextBox)(name)
    End Function

    Private Sub Click(ByVal name As String)
        ' PerformClick runs the handler synchronously. A modal dialog it opens blocks here until a
        ' WhenShown timer closes that dialog.
        Ctl(Of Button)(name).PerformClick()
    End Sub

    ''' <summary>Types into a box and moves the focus on, which validates it.</summary>
    Private Sub Type(ByVal name As String, ByVal text As String, Optional ByVal nextbox As String = "tbItemTitle")
        Box(name).Focus()
        Box(name).Text = text
        ' Moving focus away from the edited box runs its validation. The default target,
        ' tbItemTitle, sits on the item page; channel fields pass tbRSSTitle instead.
        Box(nextbox).Focus()
    End Sub

    ''' <summary>
    ''' Control messages, timer ticks and the tab's reaction to folder changes only run while the
    ''' message loop is pumped. This keeps it running for a fixed time instead of waiting on a
    ''' condition.
    ''' </summary>
    Private Shared Sub Pump(Optional ByVal ms As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Runs act on the next visible form of that type (a dialog opened modally meanwhile).</summary>
    Private Shared Sub WhenShown(ByVal formtype As String, ByVal act As Action(Of Form))
        ' A WinForms timer ticks through the message loop, so it still fires while a modal dialog
        ' runs its own loop. That is how a blocked PerformClick gets answered.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Matching by type name reaches the message box and file dialog
                               ' windows, whose classes cannot be referenced here.
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = formtype)
                               If f Is Nothing Then Exit Sub
                               ' The timer stops before act runs. act may open or answer further
                               ' dialogs, and a tick during that would otherwise hit the same form
                               ' again.
                               t.Stop()
                               act(f)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers the next message box with that button, and records its caption.</summary>
    Private Sub Answer(ByVal button As String, ByVal log As List(Of String))
        WhenShown("MessageBoxForm", Sub(m)
                                        ' The caption is recorded before the click, because
                                        ' clicking closes the box.
                                        log.Add(m.Text)
                                        m.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                                    End Sub)
    End Sub

    ''' <summary>Answers the next file dialog with that file.</summary>
    Private Shared Sub Pick(ByVal file As String)
        WhenShown("DialogForm", Sub(d)
                                    ' The file name field is taken to be the first DropDown-style
                                    ' combo. A full path written there and accepted with Open or
                                    ' Save answers the dialog.
                                    d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                    d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                End Sub)
    End Sub

    Private Sub WriteFeed(ByVal name As String, ByVal title As String, ParamArray items() As String)
        ' The file is named name & "_rss.xml", the form the feed list reads. The channel link is
        ' fixed to a site root so item links can be checked both as relative and as absolute.
        ' Items are passed in as raw XML fragments.
        File.WriteAllText(m_dir & name & "_rss.xml", "<?xml version=""1.0""?><rss version=""2.0""><channel><title>" & title &
            "</title><link>http://site.com/</link><description /><language>en-us</language><category /><ttl>60</ttl>" &
            "<copyright /><managingEditor /><webMaster /><image />" & String.Concat(items) & "</channel></rss>")
    End Sub

    Private Shared Function Item(ByVal title As String, ByVal day As Date, Optional ByVal link As String = "") As String
        ' pubDate is written like a stored feed date: converted to UTC and formatted with "r", RFC
        ' 1123.
        Return "<item><title>" & title & "</title><link>" & link & "</link><pubDate>" & day.ToUniversalTime.ToString("r") & "</pubDate></item>"
    End Function

    Private Function Nodes() As String()
        Return Ctl(Of TreeView)("TreeView1").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

    Private Function Saved(ByVal name As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(m_dir & name & "_rss.xml")
        Return doc
    End Function

    <Fact>
    Public Sub FeedListLoadsTheChosenFeedNewestFirst()
        ' Items are written out of date order. notes.xml is not a feed and must stay out of the
        ' list, which shows a_rss.xml as "a".
        WriteFeed("a", "Feed A", Item("Old", #1/5/2024 12:00:00 PM#, "http://site.com/p.htm"), Item("New", #3/1/2024 12:00:00 PM#), Item("Oldest", #12/31/2023 12:00:00 PM#))
        WriteFeed("b", "Feed B")
        File.WriteAllText(m_dir & "notes.xml", "<x/>")
        Show("a")

        Assert.Equal({"a", "b"}, Ctl(Of ComboBox)("ComboRSS").Items.Cast(Of String).OrderBy(Function(s) s).ToArray)
        Assert.Equal("Feed A", Box("tbRSSTitle").Text)
        ' Nodes are expected newest first, labelled day-month-year then title. The VB date
        ' literals above are written month/day/year.
        Assert.Equal({"01-03-2024 - New", "05-01-2024 - Old", "31-12-2023 - Oldest"}, Nodes())
        ' Index 1 is the item page, and selecting a node fills the item boxes.
        Ctl(Of TabControl)("TabControl1").SelectedIndex = 1
        Ctl(Of TreeView)("TreeView1").SelectedNode = Ctl(Of TreeView)("TreeView1").Nodes(1)
        ' The absolute link under the channel link is shown relative, as "./p.htm". Date parts
        ' appear without leading zeros, so month shows "1".
        Assert.Equal({"Old", "./p.htm", "2024", "1", "5", "12"}, {Box("tbItemTitle").Text, Box("tbItemLink").Text, Box("tbItemYear").Text, Box("tbItemMonth").Text, Box("tbItemDay").Text, Box("tbItemHour").Text})

        ' Switching to an unchanged feed reloads the title and tree. No message box is expected
        ' because nothing was edited.
        Ctl(Of ComboBox)("ComboRSS").SelectedItem = "b"
        Assert.Equal("Feed B", Box("tbRSSTitle").Text)
        Assert.Empty(Nodes())
    End Sub

    <Fact>
    Public Sub NewRefusesEmptyAndInvalidNamesThenWritesTheFeed()
        Dim rss As OBJRSS = Show("")
        Dim log As New List(Of String)
        ' The name dialog is modal, so its handling must be queued before ButNew is clicked.
        WhenShown("FormRSSName", Sub(d)
                                     Dim name As TextBox = Ctl(Of TextBox)("txtRSSName", d)
                                     ' For each bad name, the Retry answer is queued first.
                                     ' Focusing OK then runs the box's validation, and a refusal
                                     ' keeps focus in txtRSSName, which ActiveControl shows.
                                     For Each bad As String In {"", "my feed"}
                                         name.Focus()
                                         name.Text = bad
                                         Answer("Retry", log)
                                         Ctl(Of Button)("ButOk", d).Focus()
                                         log.Add(bad & " kept in " & d.ActiveControl.Name)
                                     Next
                                     name.Text = "news"
                                     ' Focusing OK validates "news" before the click accepts the
                                     ' dialog.
                                     Ctl(Of Button)("ButOk", d).Focus()
                                     Ctl(Of Button)("ButOk", d).PerformClick()
                                 End Sub)
        Click("ButNew")

        Assert.Equal({"Error", " kept in txtRSSName", "Error", "my feed kept in txtRSSName"}, log)
        Assert.Equal("news", rss.m_RSSName)
        Dim channel As XmlNode = Saved("news").SelectSingleNode("/rss/channel")
        ' A new feed is expected to be written at once, with a default channel link, language
        ' "en-us" and ttl "1140".
        Assert.Equal({"http://www.yourwebsite.com/", "en-us", "1140"}, {channel("link").InnerText, channel("language").InnerText, channel("ttl").InnerText})
        ' Pumping lets the feed list pick up the new file before the selection is checked.
        Pump()
        Assert.Equal("news", Ctl(Of ComboBox)("ComboRSS").SelectedItem)
    End Sub

    <Fact>
    Public Sub NewWithAnExistingNameOpensThatFeed()
        WriteFeed("a", "Feed A", Item("Keep", #1/5/2024 12:00:00 PM#))
        WriteFeed("b", "Feed B")
        Show("b")
        ' First from another feed, then from the same one.
        For i As Integer = 1 To 2
            ' Naming an existing feed opens it instead of creating one. The loop checks this once
            ' coming from feed b and once while a is already open.
            WhenShown("FormRSSName", Sub(d)
                                         Ctl(Of TextBox)("txtRSSName", d).Text = "a"
                                         Ctl(Of Button)("ButOk", d).Focus()
                                         Ctl(Of Button)("ButOk", d).PerformClick()
                                     End Sub)
            Click("ButNew")
            Assert.Equal({"a", "Feed A"}, {CStr(Ctl(Of ComboBox)("ComboRSS").SelectedItem), Box("tbRSSTitle").Text})
            Assert.Equal({"05-01-2024 - Keep"}, Nodes())
        Next
        m_tab.Finish()
        ' After Finish, a's item is still in its file, so opening it never overwrote it with an
        ' empty feed.
        Assert.Equal("Keep", Saved("a").SelectSingleNode("//item/title").InnerText)
    End Sub

    <Fact>
    Public Sub ItemsAreSavedAsRss20WithAbsoluteLinksEnclosuresAndDates()
        WriteFeed("news", "News")
        ' New Byte(1233) has 1234 elements, because VB gives the upper bound, so the expected
        ' enclosure length is "1234".
        File.WriteAllBytes(m_dir & "clip.mp4", New Byte(1233) {})
        Show("news")
        Ctl(Of TabControl)("TabControl1").SelectedIndex = 1
        Dim editor As TextBox = Ctl(Of Panel)("PanelTE").Controls.OfType(Of TextBox).Single
        Dim fields As New Dictionary(Of String, String()) From {
            {"First", {"page.htm", "clip.mp4", "2024", "5", "6", "10", "30", "Hello <b>x</b>"}},
            {"Second", {"http://other.com/x.htm", "", "2024", "6", "1", "08", "00", ""}}}
        ' Each pass adds an item, which starts titled "New item". Link and enclosure are typed
        ' through Type so their validation runs; date boxes are set directly. "08" is expected to
        ' be read as hour 8.
        For Each kv In fields
            Click("ButAddArticle")
            Assert.Equal("New item", Box("tbItemTitle").Text)
            Box("tbItemTitle").Text = kv.Key
            Type("tbItemLink", kv.Value(0))
            Type("tbItemEnclosure", kv.Value(1))
            Dim i As Integer = 2
            For Each name As String In {"tbItemYear", "tbItemMonth", "tbItemDay", "tbItemHour", "tbItemMin"}
                Box(name).Text = kv.Value(i)
                i += 1
            Next
            editor.Text = kv.Value(7)
        Next
        m_tab.Finish()

        ' Saved items are expected newest first, under a root carrying version 2.0.
        Dim items As XmlNodeList = Saved("news").SelectNodes("/rss[@version='2.0']/channel/item")
        Assert.Equal(2, items.Count)
        Assert.Equal({"Second", "http://other.com/x.htm", #6/1/2024 8:00:00 AM#.ToUniversalTime.ToString("r")}, {items(0)("title").InnerText, items(0)("link").InnerText, items(0)("pubDate").InnerText})
        ' An item with an empty enclosure box gets no enclosure element.
        Assert.Null(items(0)("enclosure"))
        ' A relative link is saved under the channel link, and the description's markup survives
        ' as its text content.
        Assert.Equal({"First", "Hello <b>x</b>", "http://site.com/page.htm", #5/6/2024 10:30:00 AM#.ToUniversalTime.ToString("r")}, {items(1)("title").InnerText, items(1)("description").InnerText, items(1)("link").InnerText, items(1)("pubDate").InnerText})
        Dim enclosure As XmlElement = items(1)("enclosure")
        ' The enclosure url becomes absolute, its length is the file size, and its type follows
        ' the .mp4 extension.
        Assert.Equal({"http://site.com/clip.mp4", "1234", "video/mp4"}, {enclosure.GetAttribute("url"), enclosure.GetAttribute("length"), enclosure.GetAttribute("type")})

        ' Reopening the same feed shows links relative again and keeps the hour and minute.
        Show("news")
        Assert.Equal({"01-06-2024 - Second", "06-05-2024 - First"}, Nodes())
        Ctl(Of TreeView)("TreeView1").SelectedNode = Ctl(Of TreeView)("TreeView1").Nodes(1)
        Assert.Equal({"./page.htm", "./clip.mp4", "10", "30"}, {Box("tbItemLink").Text, Box("tbItemEnclosure").Text, Box("tbItemHour").Text, Box("tbItemMin").Text})
    End Sub

    <Fact>
    Public Sub SaveKeepsOutsideEnclosuresAndStoredDates()
        ' This item has an outside enclosure and a stored pubDate string but no link.
        WriteFeed("news", "News", "<item><title>Show</title><enclosure url=""http://cdn.com/ep1.mp3"" length=""5000"" type=""audio/mp3"" />" &
                  "<pubDate>Fri, 05 Jan 2024 12:00:00 GMT</pubDate></item>")
        Show("news")
        Ctl(Of TabControl)("TabControl1").SelectedIndex = 1
        Ctl(Of TreeView)("TreeView1").SelectedNode = Ctl(Of TreeView)("TreeView1").Nodes(0)
        Assert.Equal("http://cdn.com/ep1.mp3", Box("tbItemEnclosure").Text)
        ' A month of 13 is put in without validation. The saved pubDate is still expected to be
        ' the stored text.
        Box("tbItemMonth").Text = "13"
        Click("ButAddArticle")
        ' gone.mp3 does not exist, so its saved url is made absolute with length "0".
        Type("tbItemEnclosure", "gone.mp3")
        m_tab.Finish()

        Dim items As XmlNodeList = Saved("news").SelectNodes("//item")
        Assert.Equal({"http://site.com/gone.mp3", "0"}, {items(0)("enclosure").GetAttribute("url"), items(0)("enclosure").GetAttribute("length")})
        Assert.Equal({"http://cdn.com/ep1.mp3", "Fri, 05 Jan 2024 12:00:00 GMT"}, {items(1)("enclosure").GetAttribute("url"), items(1)("pubDate").InnerText})
    End Sub

    <Fact>
    Public Sub PartlyReadFeedIsNeverSavedOverItsFile()
        ' The middle item's pubDate "someday" cannot be read as a date, so the feed loads only
        ' partly.
        WriteFeed("part", "Part", Item("Good", #1/5/2024 12:00:00 PM#), "<item><title>Bad</title><pubDate>someday</pubDate></item>", Item("Later", #3/1/2024 12:00:00 PM#))
        WriteFeed("b", "Feed B")
        Dim before As String = File.ReadAllText(m_dir & "part_rss.xml")
        Dim log As New List(Of String)
        ' Three boxes are answered in order: OK when opening, Yes to the change prompt, and OK
        ' when reopening. Only the middle caption is checked.
        Answer("OK", log)
        Show("part")
        Box("tbRSSTitle").Text = "Changed"
        Answer("Yes", log)
        Ctl(Of ComboBox)("ComboRSS").SelectedItem = "b"
        Answer("OK", log)
        Show("part")
        ' The file must match its original text even after the Yes answer and Finish.
        m_tab.Finish()
        Assert.Equal({3, "Warning"}, {log.Count, log(1)})
        Assert.Equal(before, File.ReadAllText(m_dir & "part_rss.xml"))
    End Sub

    <Fact>
    Public Sub DeletingAnItemDropsItOnSave()
        WriteFeed("news", "News", Item("Keep", #1/5/2024 12:00:00 PM#), Item("Drop", #3/1/2024 12:00:00 PM#))
        Show("news")
        Ctl(Of TabControl)("TabControl1").SelectedIndex = 1
        ' Nodes are newest first, so node 0 is "Drop".
        Ctl(Of TreeView)("TreeView1").SelectedNode = Ctl(Of TreeView)("TreeView1").Nodes(0)
        Click("ButDeleteArticle")
        m_tab.Finish()
        Assert.Equal({"Keep"}, Saved("news").SelectNodes("//item/title").Cast(Of XmlNode).Select(Function(n) n.InnerText))
    End Sub

    <Fact>
    Public Sub ResetShowsTheNextObjectsFeed()
        WriteFeed("a", "Feed A")
        WriteFeed("b", "Feed B")
        Show("a")
        Dim first As TabRSSElement = m_tab
        Dim second As OBJRSS = Show("b")
        ' The second Show reuses the tab and points its m_rss at the newest object.
        Assert.Same(first, m_tab)
        Assert.Same(second, m_tab.m_rss)
        Assert.Equal("Feed B", Box("tbRSSTitle").Text)
        ' An empty feed name clears the selection and the channel boxes.
        Show("")
        Assert.Null(Ctl(Of ComboBox)("ComboRSS").SelectedItem)
        Assert.Equal("", Box("tbRSSTitle").Text)
    End Sub

    <Fact>
    Public Sub TtlAndLinkAreChecked()
        WriteFeed("news", "News")
        Show("news")
        Dim log As New List(Of String)
        ' The bad values are a non-numeric ttl, an empty link and a non-http link. Each first gets
        ' Retry, which keeps focus in the box, then Cancel, which lets focus leave with the value
        ' still refused. That gives six log entries per value.
        For Each bad As String() In New String()() {New String() {"tbRSSTTL", "soon"}, New String() {"tbRSSLink", ""}, New String() {"tbRSSLink", "ftp://site.com/"}}
            Answer("Retry", log)
            Type(bad(0), bad(1), "tbRSSTitle")
            log.Add(bad(1) & " kept in " & m_tab.ActiveControl.Name)
            Answer("Cancel", log)
            Box("tbRSSTitle").Focus()
            log.Add("left to " & m_tab.ActiveControl.Name)
        Next
        Assert.Equal({"Error", "soon kept in tbRSSTTL", "Error", "left to tbRSSTitle", "Error", " kept in tbRSSLink", "Error", "left to tbRSSTitle",
                      "Error", "ftp://site.com/ kept in tbRSSLink", "Error", "left to tbRSSTitle"}, log)
        Type("tbRSSLink", "http://site.com", "tbRSSTitle")
        ' A link typed without a trailing slash is expected to get one.
        Assert.Equal("http://site.com/", Box("tbRSSLink").Text)
    End Sub

    <Fact>
    Public Sub ChannelFieldsAndImageAreSaved()
        WriteFeed("news", "News")
        Directory.CreateDirectory(m_dir & "pics")
        Using bmp As New Bitmap(8, 8)
            bmp.Save(m_dir & "pics/logo.png", Imaging.ImageFormat.Png)
            bmp.Save(m_dir & "pics/top.gif", Imaging.ImageFormat.Gif)
        End Using
        Show("news")
        For Each name As String In {"tbRSSDescription", "tbRSSCategory", "tbRSSCopyright", "tbRSSEmailEditor", "tbRSSEmailWebMaster"}
            Box(name).Text = name
        Next
        Type("tbRSSTTL", "30", "tbRSSTitle")
        Pick(m_dir & "pics/top.gif")
        Click("ButRSSImageURL")
        ' A GIF picked from a subfolder is copied byte for byte into the web folder root.
        Assert.Equal("./top.gif", Box("tbRSSImageURL").Text)
        Assert.Equal(File.ReadAllBytes(m_dir & "pics/top.gif"), File.ReadAllBytes(m_dir & "top.gif"))
        Pick(m_dir & "pics/logo.png")
        Click("ButRSSImageURL")
        ' A PNG is expected to be saved as a JPEG with the .jpg extension.
        Assert.Equal("./logo.jpg", Box("tbRSSImageURL").Text)
        m_tab.Finish()

        Using jpg As Image = Image.FromFile(m_dir & "logo.jpg")
            Assert.Equal(Imaging.ImageFormat.Jpeg, jpg.RawFormat)
        End Using
        Dim channel As XmlNode = Saved("news").SelectSingleNode("/rss/channel")
        ' Each box maps to its channel element. The image url is made absolute, and the image
        ' title repeats the feed title.
        Assert.Equal({"tbRSSDescription", "tbRSSCategory", "tbRSSCopyright", "tbRSSEmailEditor", "tbRSSEmailWebMaster", "30", "http://site.com/logo.jpg", "News"},
                     {"description", "category", "copyright", "managingEditor", "webMaster", "ttl", "image/url", "image/title"}.Select(Function(n) channel.SelectSingleNode(n).InnerText))
    End Sub

    <Fact>
    Public Sub ItemLinksAndEnclosuresComeFromTheSite()
        WriteFeed("news", "News")
        Directory.CreateDirectory(m_dir & "sub")
        File.WriteAllText(m_dir & "sub/a page.htm", "")
        Dim outside As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(outside)
        File.WriteAllText(outside & "/b.htm", "")
        File.WriteAllBytes(outside & "/my song.mp3", New Byte(99) {})
        Show("news")
        Ctl(Of TabControl)("TabControl1").SelectedIndex = 1
        Click("ButAddArticle")

        Pick(m_dir & "sub/a page.htm")
        Click("ButItemLink")
        ' A page inside the site keeps its relative path, space included.
        Assert.Equal("./sub/a page.htm", Box("tbItemLink").Text)
        Dim log As New List(Of String)
        Answer("OK", log)
        Pick(outside & "/b.htm")
        Click("ButItemLink")
        ' A page outside the site is refused with a box captioned "LMRSS", and the link stays
        ' unchanged.
        Assert.Equal({"./sub/a page.htm", "LMRSS"}, {Box("tbItemLink").Text, log.Single})

        Pick(m_dir & "sub/new.scn")
        Click("ButNewPage")
        ' A new page file gets a link with the same relative path and the web extension ".html".
        ' The page file itself is written.
        Assert.Equal("./sub/new.html", Box("tbItemLink").Text)
        Assert.True(File.Exists(m_dir & "sub/new.scn"))

        Pick(outside & "/my song.mp3")
        Click("ButItemEnclosure")
        ' Media from outside the site is copied into the web folder root, with the space turned
        ' into "_" by the name check.
        Assert.Equal("./my_song.mp3", Box("tbItemEnclosure").Text)
        m_tab.Finish()
        Dim enclosure As XmlElement = Saved("news").SelectSingleNode("//enclosure")
        ' The length comes from New Byte(99), which gives 100 bytes, and the type follows the .mp3
        ' extension.
        Assert.Equal({"http://site.com/my_song.mp3", "100", "audio/mp3"}, {enclosure.GetAttribute("url"), enclosure.GetAttribute("length"), enclosure.GetAttribute("type")})
    End Sub

    <Fact>
    Public Sub DescriptionGetsTagsAndLinks()
        WriteFeed("news", "News")
        Show("news")
        Ctl(Of TabControl)("TabControl1").SelectedIndex = 1
        Click("ButAddArticle")
        Dim editor As TextBox = Ctl(Of Panel)("PanelTE").Controls.OfType(Of TextBox).Single
        editor.Text = "Hello world"
        editor.Select(0, 5)
        ' Each button wraps the reselected text again, so bold ends up innermost.
        For Each name As String In {"ButBold", "ButItalic", "ButUnderline"}
            Click(name)
        Next
        Pump()
        Dim shown As New List(Of String)
        ' The tag replacement leaves the new text selected, so the second pass sees the whole
        ' link. An empty target then removes it, and the dialog is expected to show the current
        ' target without quotes.
        For Each target As String In {"http://x.com/", ""}
            WhenShown("FormLink", Sub(d)
                                      shown.Add(Ctl(Of TextBox)("tbLink", d).Text)
                                      Ctl(Of TextBox)("tbLink", d).Text = target
                                      Ctl(Of Button)("ButOk", d).PerformClick()
                                  End Sub)
            Click("ButLink")
            If target <> "" Then Assert.Equal("<a href=""http://x.com/""><u><i><b>Hello</b></i></u></a> world", editor.Text)
        Next
        Assert.Equal({"", "http://x.com/"}, shown)
        Assert.Equal("<u><i><b>Hello</b></i></u> world", editor.Text)
    End Sub

    <Fact>
    Public Sub ChangedFeedIsSavedOnlyWhenAsked()
        WriteFeed("a", "Feed A")
        WriteFeed("b", "Feed B")
        Show("a")
        Dim log As New List(Of String)
        Box("tbRSSTitle").Text = "Changed A"
        ' "No" drops the change to A; "Yes" saves B's change when switching back.
        Answer("No", log)
        Ctl(Of ComboBox)("ComboRSS").SelectedItem = "b"
        Box("tbRSSTitle").Text = "Changed B"
        Answer("Yes", log)
        Ctl(Of ComboBox)("ComboRSS").SelectedItem = "a"
        Assert.Equal({"Warning", "Warning"}, log)
        Assert.Equal("Feed A", Saved("a").SelectSingleNode("//title").InnerText)
        Assert.Equal("Changed B", Saved("b").SelectSingleNode("//title").InnerText)
    End Sub

    <Fact>
    Public Sub FeedListFollowsTheFolder()
        WriteFeed("a", "Feed A")
        Show("")
        ' The feed list is expected to follow files added to and deleted from the folder once
        ' messages are pumped.
        WriteFeed("c", "Feed C")
        Pump()
        Assert.Equal({"a", "c"}, Ctl(Of ComboBox)("ComboRSS").Items.Cast(Of String).OrderBy(Function(s) s))
        File.Delete(m_dir & "a_rss.xml")
        Pump()
        Assert.Equal({"c"}, Ctl(Of ComboBox)("ComboRSS").Items.Cast(Of String))
    End Sub
End Class
