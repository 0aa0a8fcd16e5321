' Edits RSS 2.0 feed files named "<name>_rss.xml" in the kernel's web folder. ComboRSS lists these
' files, and choosing one loads it: the channel fields fill text boxes, and each item becomes a
' TreeView1 node whose Tag is that item's element in m_xmld. Item fields are edited in boxes and
' in m_te, and UpdateCurrentNode copies them back into the current node's element before any
' reselection, add, save or switch. SaveRSS does not write m_xmld. It builds a fresh document from
' the channel boxes and appends one item per tree node, in tree order. Links, images and
' enclosures are kept in "./" form while editing and joined to the channel link on save.
Imports System.IO
Imports System.Xml
Imports System.Resources
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports Microsoft.Win32
Imports LMWebCreatorCommon

''' <summary>
''' Created with the OBJRSS whose m_RSSName names the feed to open and the object that gives the
''' kernel, then Init is called. Finish must run before the control goes away, so the feed is saved
''' and the editor and window hook are released.
''' </summary>
Public Class TabRSSElement
    Inherits System.Windows.Forms.UserControl
    Public m_objwrp As LMHypKernelWrp11.CLMObject
    ''' <summary>
    ''' Its m_RSSName is the name of the open feed without the "_rss.xml" suffix. ComboRSS selection
    ''' and ButNew write it.
    ''' </summary>
    Public m_rss As OBJRSS
    Public m_kernel As LMHypKernelWrp11.CLMKernel
    ''' <summary>
    ''' The loaded feed document. Tree node Tags point at its item elements, so edits to a node
    ''' change this document directly.
    ''' </summary>
    Public m_xmld As XmlDocument
    ''' <summary>
    ''' lang and slang are the parts of the application language before and after its hyphen.
    ''' </summary>
    Public lang As String
    Public slang As String
    ''' <summary>
    ''' Stays False until Init finishes. While it is False the m_modified setter drops every write,
    ''' so the loading done during construction does not count as an edit.
    ''' </summary>
    Private m_blnInitDone As Boolean = False

    ''' <summary>
    ''' Localised message texts and default values, read from the "LMRSS.strings" resources of this
    ''' assembly.
    ''' </summary>
    Public m_ResMan As New ResourceManager("LMRSS.strings", Me.GetType().Assembly)
    Public lmutilrestool As New LMUtilRes11.ClassTool

    ''' <summary>
    ''' Upper bound of the last feed file list, which is its count minus one: three files give 2 and
    ''' none give -1. Timer1_Tick rebuilds ComboRSS only when this value changes.
    ''' </summary>
    Private NbRSS As Integer
    Private m_modified2 As Boolean = False

    Private m_filename2 As String = ""
    ''' <summary>
    ''' Folder of the open feed file. SaveRSS looks up "./" enclosures under it to get their length.
    ''' </summary>
    Private m_path_RSS As String = ""
    ''' <summary>
    ''' Folder the item link dialog opens in. It is set to the feed folder on load and to the folder
    ''' of the last chosen page afterwards.
    ''' </summary>
    Public m_path_link As String = ""
    Private m_path_enclosure As String = ""

    ''' <summary>
    ''' The tree node whose fields the item boxes show. UpdateCurrentNode writes the boxes into this
    ''' node's Tag, so it must be cleared before the boxes are emptied or refilled for another item.
    ''' </summary>
    Private m_currenttreenode As TreeNode = Nothing
    ''' <summary>
    ''' Edits the item description inside PanelTE; TreeView1_AfterSelect and UpdateCurrentNode move
    ''' text in and out through its Text property.
    ''' </summary>
    Private m_te As TEWrapper.CLMTE = New TEWrapper.CLMTE


    ''' <summary>
    ''' Full path of the open feed file, or empty when there is none. The link, enclosure and image
    ''' buttons resolve files against this file's folder, so they are enabled only while a path is
    ''' set.
    ''' </summary>
    Public Property m_filename() As String
        Get
            Return m_filename2
        End Get
        Set(ByVal value As String)
            m_filename2 = value

            If m_filename2 = "" Then
                Me.ButItemLink.Enabled = False
                Me.ButItemEnclosure.Enabled = False
                Me.ButRSSImageURL.Enabled = False
            Else
                Me.ButItemLink.Enabled = True
                Me.ButItemEnclosure.Enabled = True
                Me.ButRSSImageURL.Enabled = True

            End If
        End Set
    End Property

    Private Property m_modified() As Boolean
        Get
            Return m_modified2
        End Get
        Set(ByVal Value As Boolean)
            ' Writes before Init completes are ignored, so the value stays False through
            ' construction.
            If m_blnInitDone = False Then Exit Property

            m_modified2 = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads the language, starts the editor and lists the feed files. Selecting the object's feed
    ''' in the list also loads it.
    ''' </summary>
    Public Sub New(ByVal objmanage As OBJRSS, ByVal obj As LMHypKernelWrp11.CLMObject)
        '
        ' Required for Windows Form Designer support
        '
        MyBase.New()
        m_rss = objmanage
        m_objwrp = obj
        m_objwrp.GetKernel(m_kernel)
        Dim applang As String
        m_kernel.GetAppliactionLanguage(applang)
        Dim langs() As String
        ' The application language must contain a hyphen, because element 1 of the split is read
        ' unconditionally.
        langs = applang.Split("-")
        lang = langs(0)
        slang = langs(1)

        InitializeComponent()

        ' Needs the panel's window handle, so it must run after InitializeComponent has created
        ' the controls.
        m_te.Init(PanelTE.Handle, m_kernel.GetObjTextFont)

        m_path_RSS = m_kernel.WebPath
        m_path_link = m_kernel.WebPath

        Dim xmlfiles() As String
        ' Every file in the web folder ending in "_rss.xml" counts as a feed; subfolders are not
        ' searched.
        xmlfiles = Directory.GetFiles(m_kernel.WebPath, "*_rss.xml")
        NbRSS = UBound(xmlfiles)
        Me.ComboRSS.Items.Clear()
        Me.ComboRSS.BeginUpdate()
        For Each rssname As String In xmlfiles

            Dim f1 As New FileInfo(rssname)
            ' Removes the suffix, so "news_rss.xml" is listed as "news".
            Dim feedname As String = Mid(f1.Name, 1, f1.Name.Length - "_rss.xml".Length)

            Me.ComboRSS.Items.Add(feedname)
        Next
        Me.ComboRSS.EndUpdate()
        ' Selecting the current feed raises ComboRSS_SelectedIndexChanged, which loads the file.
        ' m_blnInitDone is still False at this point, so that load does not mark the feed
        ' modified.
        Me.ComboRSS.SelectedItem = m_rss.m_RSSName
        ' The item buttons and channel panel need at least one feed file. Timer1_Tick later keys
        ' the same controls to whether a feed name is set.
        If Me.ComboRSS.Items.Count > 0 Then
            Me.ButAddArticle.Enabled = True
            Me.ButDeleteArticle.Enabled = True
            Me.PanelRSS.Enabled = True
        Else
            Me.ButAddArticle.Enabled = False
            Me.ButDeleteArticle.Enabled = False
            Me.PanelRSS.Enabled = False
        End If
        ' Hooks the window of PanelTE so that SC_PanelTE_CallBackProc sees its messages first.
        ' Finish releases the hook.
        SC_PanelTE = New SubClass(PanelTE.Handle)

        LMWebCreatorKernelRes11.VBHelpers.LMInitControls(Me.Controls)

    End Sub

    ''' <summary>
    ''' Runs once. Further calls return at once until Reset clears the flag.
    ''' </summary>
    Public Sub Init()
        If m_blnInitDone Then Exit Sub

        m_objwrp.GetKernel(m_kernel)
        FillRSSTab()

        ' Set last, so that a load triggered by FillRSSTab does not mark the feed modified.
        m_blnInitDone = True
    End Sub

    ''' <summary>
    ''' Switches the control to another object and feed name, then repeats Init with change tracking
    ''' off.
    ''' </summary>
    Public Sub Reset(ByVal objmanage As OBJRSS, ByVal obj As LMHypKernelWrp11.CLMObject)
        m_blnInitDone = False
        m_rss = objmanage
        m_objwrp = obj
        Init()
    End Sub

    Private Sub FillRSSTab()
        ' Selecting the object's feed loads it; a name that is not in the list clears the tab.
        Me.ComboRSS.SelectedIndex = Me.ComboRSS.Items.IndexOf(m_rss.m_RSSName)
    End Sub

    ''' <summary>
    ''' Stops the timer first so no tick touches the controls during shutdown. It then saves,
    ''' unhooks the panel, and moves focus off the editor panel before m_te is closed.
    ''' </summary>
    Public Sub Finish()
        Timer1.Stop()
        ' Saves only when a feed is named and its file path is known.
        If m_rss.m_RSSName <> "" And m_filename <> "" Then
            SaveFiles()
        End If

        SC_PanelTE.ReleaseHandle()

        TreeView1.Focus()
        m_te.Close()
    End Sub

    ''' <summary>
    ''' Writes the item back as soon as focus leaves the title box, so the tree label follows the
    ''' new title.
    ''' </summary>
    Private Sub tbItemTitle_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbItemTitle.Validating
        UpdateCurrentNode()
    End Sub

    Private Sub tbRSSTTL_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbRSSTTL.Validating
        Try
            ' CInt throws on empty or non-numeric text, which opens the Retry/Cancel box. Cancel
            ' undoes the last edit in the box; Retry cancels validation so focus stays in it.
            Dim test As Integer = CInt(tbRSSTTL.Text)
        Catch ex As Exception
            Dim res As Integer
            res = MsgBox(m_ResMan.GetString("RES_BADTTL"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_ResMan.GetString("RES_ERROR"))
            If res = MsgBoxResult.Cancel Then
                tbRSSTTL.Undo()
            Else
                e.Cancel = True
            End If
        End Try
    End Sub

    Private Sub tbRSSLink_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbRSSLink.Validating
        Dim res As Integer
        ' The channel link must be non-empty and start with "http". The same Retry/Cancel choice
        ' as for the TTL applies.
        If tbRSSLink.Text = "" Then
            res = MsgBox(m_ResMan.GetString("RES_ERROREMPTY"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_ResMan.GetString("RES_ERROR"))
            If res = MsgBoxResult.Cancel Then
                tbRSSLink.Undo()
            Else
                e.Cancel = True
            End If
        ElseIf Not tbRSSLink.Text.StartsWith("http") Then
            res = MsgBox(m_ResMan.GetString("RES_BADLINK"), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, m_ResMan.GetString("RES_ERROR"))
            If res = MsgBoxResult.Cancel Then
                tbRSSLink.Undo()
            Else
                e.Cancel = True
            End If
        ElseIf Mid(tbRSSLink.Text, tbRSSLink.Text.Length) <> "/" Then
            tbRSSLink.Text &= "/"
        End If
    End Sub

    ''' <summary>
    ''' Each channel box marks the feed modified through these handlers, but only after Init,
    ''' because the setter drops earlier writes.
    ''' </summary>
    Private Sub tbRSSTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSTitle.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSLink_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSLink.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSDescription.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSImageURL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSImageURL.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSLanguage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSLanguage.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSCategory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSCategory.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSTTL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSTTL.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSCopyright_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSCopyright.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSEmailEditor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSEmailEditor.TextChanged
        m_modified = True
    End Sub

    Private Sub tbRSSEmailWebMaster_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRSSEmailWebMaster.TextChanged
        m_modified = True
    End Sub

    ''' <summary>
    ''' Puts the chosen picture into the feed file's folder and stores it as "./name".
    ''' </summary>
    Private Sub ButRSSImageURL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButRSSImageURL.Click
        Dim filename As String
        Dim newfile As String


        Dim ofile As New LMWebCreatorKernelRes11.ClassOpenFile
        ofile.m_kernel = m_kernel
        ' A current "./" value is turned into a full path under WebPath, so the picker can start
        ' from it.
        If tbRSSImageURL.Text.StartsWith("./") Then filename = m_kernel.WebPath & Mid(tbRSSImageURL.Text, 3)

        filename = ofile.GetImageFile(Me, filename, False)
        If filename = "" Then Exit Sub

        Dim dfile As New FileInfo(filename)

        Dim safename As String = dfile.Name
        ' The copy gets an FTP-safe form of the original file name.
        safename = PathUtilities.ValidateNameForFTP("", safename)
        Dim feedfile As New FileInfo(m_filename)
        newfile = Path.Combine(feedfile.DirectoryName, safename)

        ' The paths are compared without case. When the chosen file already is the target, nothing
        ' is copied or converted.
        If filename.ToLower <> newfile.ToLower Then
            If dfile.Extension.ToLower = ".gif" Or dfile.Extension.ToLower = ".jpg" Then
                ' GIF and JPEG files are copied as they are; CopyTo with True overwrites a file of
                ' the same name.
                dfile.CopyTo(newfile, True)
            Else
                Dim bp As New Bitmap(filename)
                ' Other formats are re-encoded as JPEG and the extension is replaced, so
                ' "logo.png" becomes "logo.jpg".
                newfile = Path.ChangeExtension(newfile, "jpg")
                bp.Save(newfile, Imaging.ImageFormat.Jpeg)
                bp.Dispose()
            End If
        End If

        ' Re-read from newfile because conversion may have changed the extension.
        dfile = New FileInfo(newfile)

        ' Stored in relative form; BuildNewRSSString joins it to the channel link.
        tbRSSImageURL.Text = "./" & dfile.Name
        m_modified = True


    End Sub

    ''' <summary>
    ''' Lets the user pick a page under the feed's folder and stores it as a "./" link relative to
    ''' that folder.
    ''' </summary>
    Private Sub ButItemLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButItemLink.Click

        Dim filter As String = "(*.htm,*.html,*.asp,*.php)|*.htm;*.html;*.asp;*.php|(*.*)|*.*"

        Dim filename As String
        Dim FileDialog1 As New OpenFileDialog
        FileDialog1.InitialDirectory = m_path_link
        FileDialog1.RestoreDirectory = True
        FileDialog1.AddExtension = True
        FileDialog1.CheckFileExists = True
        FileDialog1.CheckPathExists = True
        FileDialog1.Filter = filter
        FileDialog1.Multiselect = False
        FileDialog1.ShowReadOnly = False
        FileDialog1.ValidateNames = True
        FileDialog1.ShowDialog(Me.Parent)

        filename = FileDialog1.FileName
        FileDialog1.Dispose()
        ' A cancelled dialog leaves FileName empty.
        If filename = "" Then Exit Sub

        Dim pagefile As New FileInfo(filename)
        ' Remembered even when the page is then rejected, so the next dialog opens in that folder.
        m_path_link = pagefile.DirectoryName
        Dim feedfile As New FileInfo(m_filename)
        Dim prefixpos As Integer
        ' The page must sit under the feed file's folder. InStr returns 1 only when that folder is
        ' a prefix of the page's folder; the separators appended keep out a sibling folder whose
        ' name merely starts with the same letters.
        prefixpos = InStr(pagefile.DirectoryName & Path.DirectorySeparatorChar, feedfile.DirectoryName & Path.DirectorySeparatorChar)
        If prefixpos <> 1 Then
            MsgBox(m_ResMan.GetString("RES_BADLINKPATH"), MsgBoxStyle.OkOnly)
        Else
            ' Mid starts just after the folder and its separator, leaving the path below the feed
            ' folder. With backslashes turned into slashes, "sub\page.htm" below it becomes
            ' "./sub/page.htm".
            Dim tempstr As String = Mid(filename, feedfile.DirectoryName.Length + 2)
            tbItemLink.Text = "./" & tempstr.Replace("\", "/")
            m_modified = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen media file into the feed file's folder under an FTP-safe name and stores
    ''' it as "./name". SaveRSS later turns this into the enclosure's url, length and type.
    ''' </summary>
    Private Sub ButItemEnclosure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButItemEnclosure.Click

        Dim filename As String
        Dim newfile As String
        Dim ofile As New LMWebCreatorKernelRes11.ClassOpenFile
        ofile.m_kernel = m_kernel

        ' A current "./" value is given to the picker as a full path under WebPath.
        If tbItemEnclosure.Text.StartsWith("./") Then filename = m_kernel.WebPath & Mid(tbItemEnclosure.Text, 3)

        filename = ofile.GetPodcastFile(Me, filename, False)
        If filename = "" Then Exit Sub

        Dim dfile As New FileInfo(filename)
        Dim safename As String = dfile.Name
        safename = PathUtilities.ValidateNameForFTP("", safename)

        Dim feedfile As New FileInfo(m_filename)
        newfile = feedfile.DirectoryName & "\" & safename

        ' The paths are compared without case. A file that is already in place is not copied onto
        ' itself; CopyTo otherwise overwrites.
        If filename.ToLower <> newfile.ToLower Then
            dfile.CopyTo(newfile, True)
        End If

        dfile = New FileInfo(newfile)
        tbItemEnclosure.Text = "./" & dfile.Name
        m_modified = True


    End Sub

    Private Sub ButBold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButBold.Click
        m_te.ToggleBold()
    End Sub

    Private Sub ButItalic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButItalic.Click
        m_te.ToggleItalic()
    End Sub

    Private Sub ButUnderline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButUnderline.Click
        m_te.ToggleUnderline()
    End Sub

    ''' <summary>
    ''' Edits the link on the text selected in m_te through FormLink. Timer1_Tick enables this
    ''' button only while m_te reports a selection.
    ''' </summary>
    Private Sub ButLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButLink.Click
        Dim frmlink As FormLink = New FormLink(Me)
        frmlink.tbLink.Text = m_te.GetLink()
        If frmlink.tbLink.Text <> "" Then
            ' The first and last characters of the value from GetLink are dropped before it is
            ' shown. SetLink below gets the new value wrapped in double quotes, so the dialog only
            ' ever shows and takes the bare address.
            frmlink.tbLink.Text = Mid(frmlink.tbLink.Text, 2, frmlink.tbLink.Text.Length - 2)
        End If
        ' The dialog is owned by the first open form of the application.
        Dim frm As Form = Application.OpenForms.Item(0)
        If frmlink.ShowDialog(frm) = DialogResult.Cancel Then
            frmlink.Dispose()
            Exit Sub
        End If
        Dim str As String = frmlink.tbLink.Text
        str = str.Trim
        ' An empty entry is passed to SetLink as an empty string, without quotes.
        If str <> "" Then
            str = """" + str + """"
        End If
        m_te.SetLink(str)
        frmlink.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the previous item's boxes back first, while m_currenttreenode still points to it, and
    ''' only then switches to the new node.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        UpdateCurrentNode()

        If TreeView1.SelectedNode Is Nothing Then
            Me.PanelItem.Enabled = False
            Me.PanelTE.Enabled = False
            PanelTE.Visible = False
            Exit Sub
        Else
            Me.PanelItem.Enabled = True
            Me.PanelTE.Enabled = True
            PanelTE.Visible = True
        End If
        m_currenttreenode = TreeView1.SelectedNode
        ' The Tag is the item's element in m_xmld, so edits made through it change the document
        ' directly.
        Dim objArticle As XmlNode = TreeView1.SelectedNode.Tag

        If objArticle Is Nothing Then Exit Sub

        tbItemTitle.Text = objArticle.SelectSingleNode("title").InnerText

        m_te.Text = objArticle.SelectSingleNode("description").InnerText

        tbItemLink.Text = objArticle.SelectSingleNode("link").InnerText
        Me.tbItemEnclosure.Text = objArticle.SelectSingleNode("enclosure").InnerText

        ' The stored RFC 1123 UTC text parses to local time, so the boxes show the local date and
        ' hour. Parse throws on text it cannot read.
        Dim dt2 As DateTime = DateTime.Parse(objArticle.SelectSingleNode("pubDate").InnerText)
        tbItemYear.Text = dt2.Year.ToString
        tbItemMonth.Text = dt2.Month.ToString
        tbItemDay.Text = dt2.Day.ToString
        ' Hour and minute are padded to two digits; year, month and day are not.
        tbItemHour.Text = Format(dt2.Hour, "00")
        tbItemMin.Text = Format(dt2.Minute, "00")


    End Sub

    ''' <summary>
    ''' Replaces a child with a new empty element of the same name. The new element goes to the end
    ''' of the item, which is harmless because SaveRSS writes the children in its own fixed order.
    ''' The child must exist, which LoadRSS and ButAddArticle ensure.
    ''' </summary>
    Private Sub ClearXMLNode(ByVal node As XmlNode, ByVal field As String)
        node.RemoveChild(node.SelectSingleNode(field))
        Dim emptyelement As XmlElement = node.OwnerDocument.CreateElement(field)
        node.AppendChild(emptyelement)
    End Sub

    ''' <summary>
    ''' Copies the item boxes and m_te back into the XML element of m_currenttreenode and refreshes
    ''' the node's label. It does nothing when no node is current.
    ''' </summary>
    Private Sub UpdateCurrentNode()
        If m_currenttreenode Is Nothing Then Exit Sub
        Dim sval As String
        Dim node As XmlNode = m_currenttreenode.Tag
        sval = tbItemTitle.Text
        ' A box that differs from the stored text marks the feed modified. This is the only way
        ' item edits count, since the item boxes have no TextChanged handlers.
        If sval <> node.SelectSingleNode("title").InnerText Then
            m_modified = True
        End If
        If sval <> "" Then
            ' Non-empty values are stored as CDATA, so markup in the text is kept literally; empty
            ' ones become an empty element.
            node.SelectSingleNode("title").InnerXml = "<![CDATA[" & sval & "]]>"
        Else
            ClearXMLNode(node, "title")
        End If
        sval = m_te.Text
        If sval <> node.SelectSingleNode("description").InnerText Then
            m_modified = True
        End If
        If sval <> "" Then
            node.SelectSingleNode("description").InnerXml = "<![CDATA[" & sval & "]]>"
        Else
            ClearXMLNode(node, "description")
        End If
        sval = tbItemLink.Text
        If sval <> node.SelectSingleNode("link").InnerText Then
            m_modified = True
        End If
        If sval <> "" Then
            node.SelectSingleNode("link").InnerXml = "<![CDATA[" & sval & "]]>"
        Else
            ClearXMLNode(node, "link")
        End If

        sval = tbItemEnclosure.Text
        If sval <> node.SelectSingleNode("enclosure").InnerText Then
            m_modified = True
        End If
        If sval <> "" Then
            node.SelectSingleNode("enclosure").InnerXml = "<![CDATA[" & sval & "]]>"
        Else
            ClearXMLNode(node, "enclosure")
        End If



        ' All five date boxes must hold integers that make a real date; otherwise the item keeps
        ' its stored date.
        Dim dt1 As DateTime
        Try
            dt1 = New DateTime(CInt(tbItemYear.Text), CInt(tbItemMonth.Text), CInt(tbItemDay.Text), CInt(tbItemHour.Text), CInt(tbItemMin.Text), 0)
        Catch ex As Exception
            dt1 = DateTime.Parse(node.SelectSingleNode("pubDate").InnerText)
        End Try

        ' Stored as RFC 1123 text in UTC (the "r" format). Box values are taken as local time and
        ' converted.
        node.SelectSingleNode("pubDate").InnerText = dt1.ToUniversalTime.ToString("r")

        ' Day and month padded to two digits and the year to four: day 5, month 3 gives "05-03-"
        ' followed by the year.
        Dim strdate As String = Format(dt1.Day, "00") & "-" & Format(dt1.Month, "00") & "-" & Format(dt1.Year, "0000")

        ' Keeps the "dd-mm-yyyy - title" form that InsertNodeInTreeView parses. The node is not
        ' moved when its date changes.
        m_currenttreenode.Text = strdate & " - " & tbItemTitle.Text


    End Sub

    ''' <summary>
    ''' Adds an item dated now at the top of both the document and the tree, and selects it.
    ''' </summary>
    Private Sub ButAddArticle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButAddArticle.Click
        UpdateCurrentNode()

        ' CleanArticle clears m_currenttreenode before emptying the boxes. Without that, selecting
        ' the new node below would write blank fields into the previous item.
        CleanArticle()

        m_currenttreenode = Nothing
        Dim newentrytitle As String = LabelNewItem.Text
        Dim dttmp As DateTime = DateTime.Now
        Dim strdate As String = Format(dttmp.Day, "00") & "-" & Format(dttmp.Month, "00") & "-" & Format(dttmp.Year, "0000")
        ' With no feed document yet, a new one is started from the channel boxes.
        If m_xmld Is Nothing Then
            m_xmld = New XmlDocument
            m_xmld.LoadXml(BuildNewRSSString())
        End If
        Dim elementnode As XmlElement = m_xmld.CreateElement("item")
        ' Prepended so the newest item comes first in the document, matching its place at index 0
        ' of the tree.
        m_xmld.GetElementsByTagName("channel")(0).PrependChild(elementnode)

        Dim childelement As XmlElement = m_xmld.CreateElement("title")
        childelement.InnerXml = "<![CDATA[" & newentrytitle & "]]>"
        elementnode.AppendChild(childelement)

        childelement = m_xmld.CreateElement("link")
        elementnode.AppendChild(childelement)

        childelement = m_xmld.CreateElement("description")
        elementnode.AppendChild(childelement)

        childelement = m_xmld.CreateElement("enclosure")
        elementnode.AppendChild(childelement)


        childelement = m_xmld.CreateElement("pubDate")
        ' Same RFC 1123 UTC form as UpdateCurrentNode writes, while the tree label uses the local
        ' date.
        childelement.InnerText = DateTime.UtcNow.ToString("R")
        elementnode.AppendChild(childelement)

        Dim treenode As New TreeNode
        treenode.Text = strdate & " - " & newentrytitle
        treenode.Tag = elementnode
        TreeView1.Nodes.Insert(0, treenode)


        ' Raises AfterSelect, which fills the boxes from the new item and makes it current.
        TreeView1.SelectedNode = treenode
        m_modified = True
    End Sub

    ''' <summary>
    ''' Removes only the tree node. Its element stays in m_xmld, but SaveRSS writes items from the
    ''' tree, so the item is gone from the file after the next save.
    ''' </summary>
    Private Sub ButDeleteArticle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButDeleteArticle.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        TreeView1.Nodes.Remove(TreeView1.SelectedNode)
        m_modified = True
    End Sub

    Private Sub LoadRSS(ByVal filename As String)
        m_xmld = New XmlDocument

        Dim tgt As String
        ' FileInfo throws on a malformed path. Loading then stops before m_filename or any box
        ' changes.
        Try
            Dim fi As FileInfo = New FileInfo(filename)
        Catch ex As Exception
            Exit Sub
        End Try

        ' Set before parsing so the file buttons are enabled; the Catch clears it again if loading
        ' fails.
        m_filename = filename
        Dim fis As FileInfo = New FileInfo(filename)
        m_path_RSS = fis.DirectoryName
        m_path_link = fis.DirectoryName

        ' Old items and fields are cleared before the new values go in; change tracking is reset
        ' again after loading.
        CleanAll()
        m_modified = False
        Try
            m_xmld.Load(m_filename)

            Dim nodelist As XmlNodeList
            Dim childelement As XmlElement
            Dim node As XmlNode
            nodelist = m_xmld.GetElementsByTagName("channel")
            tbRSSTitle.Text = nodelist(0).SelectSingleNode("title").InnerText
            tbRSSLink.Text = nodelist(0).SelectSingleNode("link").InnerText
            tbRSSDescription.Text = nodelist(0).SelectSingleNode("description").InnerText
            tbRSSLanguage.Text = nodelist(0).SelectSingleNode("language").InnerText
            tbRSSCategory.Text = nodelist(0).SelectSingleNode("category").InnerText
            tbRSSTTL.Text = nodelist(0).SelectSingleNode("ttl").InnerText
            tbRSSCopyright.Text = nodelist(0).SelectSingleNode("copyright").InnerText
            Me.tbRSSEmailEditor.Text = nodelist(0).SelectSingleNode("managingEditor").InnerText
            tbRSSEmailWebMaster.Text = nodelist(0).SelectSingleNode("webMaster").InnerText

            ' BuildNewRSSString always writes every channel child, including an empty <image />.
            ' A file without them, or with an item whose pubDate does not parse, throws into the
            ' Catch below, which shows the error, stops loading the remaining items and clears
            ' m_filename, so that the partly loaded feed is never saved over the file.
            nodelist = nodelist(0).SelectNodes("image")
            node = nodelist(0).SelectSingleNode("url")
            If Not node Is Nothing Then
                tbRSSImageURL.Text = node.InnerText
                tgt = tbRSSImageURL.Text
                If tgt.StartsWith(tbRSSLink.Text) Then
                    ' The channel link ends in "/" (tbRSSLink_Validating adds it), and Mid starts
                    ' at that last character. So the link followed by "img.jpg" becomes
                    ' "./img.jpg". BuildNewRSSString and SaveRSS undo this by appending the text
                    ' after "./" to the link.
                    tbRSSImageURL.Text = "." & Mid(tgt, tbRSSLink.Text.Length)
                End If
            End If


            nodelist = m_xmld.GetElementsByTagName("item")


            ' Missing children are added as empty elements, so the editor and SaveRSS can read
            ' every field without a null check.
            For Each node In nodelist
                If node.SelectSingleNode("title") Is Nothing Then
                    childelement = m_xmld.CreateElement("title")
                    node.AppendChild(childelement)
                End If
                If node.SelectSingleNode("description") Is Nothing Then
                    childelement = m_xmld.CreateElement("description")
                    node.AppendChild(childelement)
                End If
                If node.SelectSingleNode("link") Is Nothing Then
                    childelement = m_xmld.CreateElement("link")
                    node.AppendChild(childelement)
                End If
                If node.SelectSingleNode("enclosure") Is Nothing Then
                    childelement = m_xmld.CreateElement("enclosure")
                    node.AppendChild(childelement)
                End If
                If node.SelectSingleNode("pubDate") Is Nothing Then
                    childelement = m_xmld.CreateElement("pubDate")
                    node.AppendChild(childelement)
                End If

                Dim mytitle As String = node.SelectSingleNode("title").InnerText
                Dim strdate As String
                Dim pubDate As String = node.SelectSingleNode("pubDate").InnerText
                Dim dt2 As DateTime = DateTime.Parse(pubDate)
                ' The label starts with "dd-mm-yyyy", which InsertNodeInTreeView parses to order
                ' the tree.
                strdate = Format(dt2.Day, "00") & "-" & Format(dt2.Month, "00") & "-" & Format(dt2.Year, "0000")

                tgt = node.SelectSingleNode("link").InnerText
                If tgt <> "" Then
                    ' A link that lies under the channel link is shown in "./" form, in the same
                    ' way as the image URL above.
                    If tgt.StartsWith(tbRSSLink.Text) Then
                        node.SelectSingleNode("link").InnerText = "." & Mid(tgt, tbRSSLink.Text.Length)
                    End If
                End If
                Dim enclosurenode As XmlNode = node.SelectSingleNode("enclosure")
                ' The file keeps the enclosure address in the url attribute, but the editor reads
                ' the element text. So the address is copied into the text, in "./" form when it
                ' lies under the channel link.
                Dim attributenode As XmlAttribute = enclosurenode.Attributes.GetNamedItem("url")

                If Not attributenode Is Nothing Then
                    tgt = attributenode.InnerText
                    If tgt.StartsWith(tbRSSLink.Text) Then
                        node.SelectSingleNode("enclosure").InnerText = "." & Mid(tgt, tbRSSLink.Text.Length)
                    Else
                        node.SelectSingleNode("enclosure").InnerText = tgt
                    End If
                End If

                Dim description As String = strdate & " - " & mytitle
                Dim treenode As New TreeNode(description)
                treenode.Tag = node
                ' Placed by date, newest first, not in file order.
                InsertNodeInTreeView(TreeView1, treenode)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
            m_filename = ""
        End Try
        ' Filling the boxes above raised TextChanged; the feed is unmodified as loaded.
        m_modified = False

    End Sub

    ''' <summary>
    ''' Writes the open feed back to m_filename.
    ''' </summary>
    Private Sub SaveFiles()
        'Save rss file; there is none after a failed load or a cancelled New.
        If m_filename = "" Then Exit Sub
        ' The open item's boxes are written back before the tree is serialised.
        UpdateCurrentNode()

        ' Cleared before the write, so unsaved changes are no longer offered for saving.
        m_modified = False
        SaveRSS()
    End Sub

    ''' <summary>
    ''' Returns an RSS 2.0 document with the channel fields from the boxes and no items. Every
    ''' channel child is written, empty ones as self-closing elements. Text fields go in CDATA,
    ''' except language and ttl, which are inserted as they stand.
    ''' </summary>
    Function BuildNewRSSString() As String
        Dim strnewrss As String

        strnewrss = "<?xml version=""1.0"" encoding=""utf-8"" ?>" & _
                    "<rss version=""2.0"">" & _
                    "<channel>"
        If tbRSSTitle.Text <> "" Then
            strnewrss &= "<title><![CDATA[" & tbRSSTitle.Text & "]]></title>"
        Else
            strnewrss &= "<title />"
        End If
        If tbRSSLink.Text <> "" Then
            strnewrss &= "<link><![CDATA[" & tbRSSLink.Text & "]]></link>"
        Else
            strnewrss &= "<link />"
        End If
        If tbRSSDescription.Text <> "" Then
            strnewrss &= "<description><![CDATA[" & tbRSSDescription.Text & "]]></description>"
        Else
            strnewrss &= "<description />"
        End If

        If tbRSSLanguage.Text <> "" Then
            strnewrss &= "<language>" & tbRSSLanguage.Text & "</language>"
        Else
            strnewrss &= "<language />"
        End If
        If tbRSSCategory.Text <> "" Then
            strnewrss &= "<category><![CDATA[" & tbRSSCategory.Text & "]]></category>"
        Else
            strnewrss &= "<category />"
        End If
        If tbRSSTTL.Text <> "" Then
            strnewrss &= "<ttl>" & tbRSSTTL.Text & "</ttl>"
        Else
            strnewrss &= "<ttl />"
        End If
        If tbRSSCopyright.Text <> "" Then
            strnewrss &= "<copyright><![CDATA[" & tbRSSCopyright.Text & "]]></copyright>"
        Else
            strnewrss &= "<copyright />"
        End If
        If tbRSSEmailEditor.Text <> "" Then
            strnewrss &= "<managingEditor><![CDATA[" & tbRSSEmailEditor.Text & "]]></managingEditor>"
        Else
            strnewrss &= "<managingEditor />"
        End If
        If tbRSSEmailWebMaster.Text <> "" Then
            strnewrss &= "<webMaster><![CDATA[" & tbRSSEmailWebMaster.Text & "]]></webMaster>"
        Else
            strnewrss &= "<webMaster />"
        End If
        If tbRSSImageURL.Text <> "" Then
            strnewrss &= "<image>"
            If tbRSSImageURL.Text.StartsWith("http") Then
                strnewrss &= "<url><![CDATA[" & tbRSSImageURL.Text & "]]></url>"
            Else
                ' A "./" image path loses its first two characters and is appended to the channel
                ' link; "./img.jpg" becomes the link followed by "img.jpg".
                strnewrss &= "<url><![CDATA[" & tbRSSLink.Text & Mid(tbRSSImageURL.Text, 3) & "]]></url>"
            End If
            ' The image block repeats the channel title, link and description when they are not
            ' empty.
            If tbRSSTitle.Text <> "" Then
                strnewrss &= "<title><![CDATA[" & tbRSSTitle.Text & "]]></title>"
            End If
            If tbRSSLink.Text <> "" Then
                strnewrss &= "<link><![CDATA[" & tbRSSLink.Text & "]]></link>"
            End If
            If tbRSSDescription.Text <> "" Then
                strnewrss &= "<description><![CDATA[" & tbRSSDescription.Text & "]]></description>"
            End If
            strnewrss &= "</image>"
        Else
            strnewrss &= "<image />"
        End If

        strnewrss &= "</channel></rss>"

        Return strnewrss

    End Function

    ''' <summary>
    ''' Rebuilds the whole file: the channel comes from BuildNewRSSString, then one item per tree
    ''' node is built from its Tag, with "./" paths resolved against the channel link.
    ''' </summary>
    Private Sub SaveRSS()

        Dim strtmp As String
        Dim enclosurefile As FileInfo
        Dim xmldtmp As XmlDocument = New XmlDocument
        Dim strnewrss As String = BuildNewRSSString()
        xmldtmp.LoadXml(strnewrss)
        Dim elementtmp As XmlElement
        Dim elementnodes As XmlNodeList = xmldtmp.GetElementsByTagName("channel")
        Dim treen As TreeNode
        Dim nodetmp As XmlNode
        Dim itemnode As XmlElement

        ' Items are written in tree order, which is newest date first for loaded feeds, with added
        ' items on top.
        For Each treen In TreeView1.Nodes
            nodetmp = treen.Tag
            If nodetmp Is Nothing Then Exit Sub

            itemnode = xmldtmp.CreateElement("item")

            'Title
            elementtmp = xmldtmp.CreateElement("title")

            strtmp = nodetmp.SelectSingleNode("title").InnerText
            If strtmp <> "" Then
                elementtmp.InnerXml = "<![CDATA[" & strtmp & "]]>"
            End If
            itemnode.AppendChild(elementtmp)
            'Description
            elementtmp = xmldtmp.CreateElement("description")
            strtmp = nodetmp.SelectSingleNode("description").InnerText
            If strtmp <> "" Then
                elementtmp.InnerXml = "<![CDATA[" & strtmp & "]]>"
            End If
            itemnode.AppendChild(elementtmp)
            'Link
            elementtmp = xmldtmp.CreateElement("link")
            strtmp = nodetmp.SelectSingleNode("link").InnerText
            If strtmp <> "" Then
                If strtmp.StartsWith("http") Then
                    elementtmp.InnerXml = "<![CDATA[" & strtmp & "]]>"
                Else
                    ' A relative link loses its "./" prefix and is appended to the channel link.
                    elementtmp.InnerXml = "<![CDATA[" & tbRSSLink.Text & Mid(strtmp, 3) & "]]>"
                End If
            End If
            itemnode.AppendChild(elementtmp)
            'enclosure
            strtmp = nodetmp.SelectSingleNode("enclosure").InnerText
            If strtmp <> "" Then

                Dim filename As String

                ' For "./" enclosures the length is the size of the local file under m_path_RSS.
                ' Absolute addresses, and files that are not there, get 0.
                Dim enclosurelength As Integer = 0
                ' InStr returns 1 only when the value starts with "./".
                If InStr(strtmp, "./") = 1 Then
                    filename = tbRSSLink.Text & Mid(strtmp, 3)
                    enclosurefile = New FileInfo(m_path_RSS & "\" & Mid(strtmp, 3))
                    If enclosurefile.Exists Then enclosurelength = enclosurefile.Length
                Else
                    filename = strtmp
                End If

                ' The text from the last dot gives the type: ".mp3" maps to "audio/mp3", and any
                ' other extension to "video/" plus the extension, so ".mp4" gives "video/mp4".
                Dim pospoint As Integer = InStrRev(filename, ".")

                Dim type As String = Mid(filename, pospoint)

                elementtmp = xmldtmp.CreateElement("enclosure")

                Dim urlattribute As XmlAttribute = xmldtmp.CreateAttribute("url")
                urlattribute.InnerText = filename
                elementtmp.Attributes.Append(urlattribute)

                Dim lengthattribute As XmlAttribute = xmldtmp.CreateAttribute("length")
                lengthattribute.InnerText = enclosurelength.ToString
                elementtmp.Attributes.Append(lengthattribute)

                Dim typeattribute As XmlAttribute = xmldtmp.CreateAttribute("type")
                If type.ToLower = ".mp3" Then
                    typeattribute.InnerText = "audio/mp3"
                Else
                    typeattribute.InnerText = "video/" & Mid(type, 2)
                End If
                elementtmp.Attributes.Append(typeattribute)


                itemnode.AppendChild(elementtmp)
            End If
            'PubDate
            elementtmp = xmldtmp.CreateElement("pubDate")
            strtmp = nodetmp.SelectSingleNode("pubDate").InnerText
            If strtmp <> "" Then
                elementtmp.InnerText = strtmp
            End If
            itemnode.AppendChild(elementtmp)

            ' Appended after the channel fields, so the items follow the channel elements in the
            ' saved file.
            elementnodes(0).AppendChild(itemnode)

        Next

        ' Overwrites the feed file with the rebuilt document.
        xmldtmp.Save(m_filename)

        xmldtmp = Nothing

    End Sub

    ''' <summary>
    ''' Empties the tree and the item boxes and puts the default channel values back. m_modified is
    ''' reset because these assignments raise TextChanged.
    ''' </summary>
    Private Sub CleanAll()
        TreeView1.Nodes.Clear()
        CleanArticle()
        CleanRSS()
        m_modified = False
    End Sub

    ''' <summary>
    ''' Clears m_currenttreenode first, so no later UpdateCurrentNode writes these empty boxes into
    ''' an item.
    ''' </summary>
    Private Sub CleanArticle()
        m_currenttreenode = Nothing
        tbItemTitle.Text = ""
        tbItemLink.Text = ""
        tbItemEnclosure.Text = ""
        tbItemYear.Text = ""
        tbItemMonth.Text = ""
        tbItemDay.Text = ""
        tbItemHour.Text = ""
        tbItemMin.Text = ""
        m_te.Text = ""
    End Sub

    ''' <summary>
    ''' Defaults for a new feed. ButNew_Click writes them unchanged into the new file through
    ''' BuildNewRSSString.
    ''' </summary>
    Private Sub CleanRSS()
        tbRSSTitle.Text = ""
        tbRSSLink.Text = m_ResMan.GetString("RES_YOURWEBSITE")
        tbRSSDescription.Text = ""
        tbRSSImageURL.Text = ""
        tbRSSLanguage.Text = "en-us"
        tbRSSCategory.Text = ""
        tbRSSTTL.Text = "1140"
        tbRSSCopyright.Text = ""
        tbRSSEmailEditor.Text = ""
        tbRSSEmailWebMaster.Text = ""
    End Sub

    ''' <summary>
    ''' Keeps the tree in descending date order, using the "dd-mm-yyyy" prefix of each node's text.
    ''' Any label without that prefix makes CInt throw.
    ''' </summary>
    Private Sub InsertNodeInTreeView(ByRef treeview As TreeView, ByVal nodetoinsert As TreeNode)

        Dim Day2insert As Integer = CInt(Mid(nodetoinsert.Text, 1, 2))
        Dim Month2insert As Integer = CInt(Mid(nodetoinsert.Text, 4, 2))
        Dim Year2insert As Integer = CInt(Mid(nodetoinsert.Text, 7, 4))

        Dim currentday As Integer
        Dim currentmonth As Integer
        Dim currentyear As Integer
        Dim currentindex As Integer = 0
        For Each currentnode As TreeNode In treeview.Nodes
            currentday = CInt(Mid(currentnode.Text, 1, 2))
            currentmonth = CInt(Mid(currentnode.Text, 4, 2))
            currentyear = CInt(Mid(currentnode.Text, 7, 4))

            ' Each date becomes one integer key. Month 12, day 31 adds only 1231 to year times
            ' 10000, less than the 10000 that one more year adds, so keys order by year, then
            ' month, then day.
            If Year2insert * 10000 + Month2insert * 100 + Day2insert > currentyear * 10000 + currentmonth * 100 + currentday Then
                ' The new node goes before the first node with an earlier date. Nodes with the
                ' same date stay ahead of it, so same-day items keep their load order.
                treeview.Nodes.Insert(currentindex, nodetoinsert)
                Exit Sub
            End If
            currentindex += 1
        Next
        ' No earlier node was found, so the node is appended at the end; this also covers an empty
        ' tree.
        treeview.Nodes.Add(nodetoinsert)
    End Sub

    ''' <summary>
    ''' Polls the editor selection, the feed name and the feed file count, since none of them raises
    ''' an event here.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.ButLink.Enabled = m_te.IsTextSelect

        ' The item buttons and channel panel are enabled only while a feed name is set.
        If Me.m_rss.m_RSSName <> "" Then
            Me.ButAddArticle.Enabled = True
            Me.ButDeleteArticle.Enabled = True
            Me.PanelRSS.Enabled = True
        Else
            Me.ButAddArticle.Enabled = False
            Me.ButDeleteArticle.Enabled = False
            Me.PanelRSS.Enabled = False
        End If

        Dim xmlfiles() As String
        xmlfiles = Directory.GetFiles(m_kernel.WebPath, "*_rss.xml")

        ' Only the number of feed files is compared, so the list is rebuilt when feeds are added
        ' or removed between ticks. This is also how a feed created by ButNew enters the list.
        If NbRSS = UBound(xmlfiles) Then Exit Sub

        NbRSS = UBound(xmlfiles)

        Me.ComboRSS.Items.Clear()
        Me.ComboRSS.BeginUpdate()
        For Each rssname As String In xmlfiles

            Dim f1 As New FileInfo(rssname)
            Dim feedname As String = Mid(f1.Name, 1, f1.Name.Length - "_rss.xml".Length)

            Me.ComboRSS.Items.Add(feedname)
        Next
        Me.ComboRSS.EndUpdate()
        ' Puts the current feed back as the selection in the rebuilt list.
        Me.ComboRSS.SelectedItem = m_rss.m_RSSName

    End Sub

    ''' <summary>
    ''' Offers to save the open feed, then loads the newly chosen one.
    ''' </summary>
    Private Sub ComboRSS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboRSS.SelectedIndexChanged

        Dim value As Integer

        UpdateCurrentNode()
        ' Yes saves the old feed to its own file first. No drops the edits. Cancel returns before
        ' the name changes, leaving the open feed in place.
        If m_modified Then

            value = MsgBox(m_ResMan.GetString("RES_NOTSAVE"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, m_ResMan.GetString("RES_WARNING"))

            If value = MsgBoxResult.Cancel Then Exit Sub

            If value = MsgBoxResult.Yes Then SaveFiles()

        End If

        ' SelectedItem is Nothing when no feed is selected. VB compares Nothing as equal to "", so
        ' the load below is then skipped.
        m_rss.m_RSSName = Me.ComboRSS.SelectedItem
        CleanAll()

        If m_rss.m_RSSName <> "" Then

            ' WebPath is joined without a separator, as everywhere in this class.
            LoadRSS(m_kernel.WebPath & m_rss.m_RSSName & "_rss.xml")

        End If

    End Sub

    ''' <summary>
    ''' Offers to save, asks for a name, and then either opens an existing feed of that name or
    ''' creates its file.
    ''' </summary>
    Private Sub ButNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButNew.Click
        Dim value As Integer
        UpdateCurrentNode()
        If m_modified Then

            value = MsgBox(m_ResMan.GetString("RES_NOTSAVE"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, m_ResMan.GetString("RES_WARNING"))

            If value = MsgBoxResult.Cancel Then Exit Sub

            If value = MsgBoxResult.Yes Then SaveFiles()

        End If

        CleanAll()
        ' With no file path, the file buttons stay disabled if the name dialog is cancelled.
        m_filename = ""
        m_modified = False

        Dim formrss As New FormRSSName(Me)
        If formrss.ShowDialog = DialogResult.Cancel Then
            formrss.Dispose()
            Exit Sub
        End If

        m_rss.m_RSSName = formrss.txtRSSName.Text
        m_filename = m_kernel.WebPath & m_rss.m_RSSName & "_rss.xml"
        formrss.Dispose()
        ' A feed that already has this name is opened, not overwritten: choosing it in the list
        ' loads it, and one that is chosen already is loaded again.
        If File.Exists(m_filename) Then
            If Me.ComboRSS.SelectedItem = m_rss.m_RSSName Then
                LoadRSS(m_filename)
            Else
                Me.ComboRSS.SelectedItem = m_rss.m_RSSName
            End If
            Exit Sub
        End If

        ' Creates the file at once from the default channel values that CleanAll put in the boxes,
        ' so the feed exists on disk before any item is added.
        m_xmld = New XmlDocument
        m_xmld.LoadXml(BuildNewRSSString())
        m_xmld.Save(m_filename)

    End Sub


#Region "TE"

    ''' <summary>
    ''' Creates a page from the library, saves it, and sets the current item's link to its "./"
    ''' path.
    ''' </summary>
    Private Sub ButNewPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButNewPage.Click
        Dim newfilename As String
        Dim u As New LMWebCreatorKernelRes11.Util

        Dim ext As String
        If Not u.GetNewPageFromLibrairie(Me, newfilename, ext) Then Exit Sub

        Dim otherkernel As LMHypKernelWrp11.CLMKernel = m_kernel.GetTempKernel(newfilename)
        Dim OtherPage As LMHypPageWRP11.CLMPage
        otherkernel.GetObjectFromName(otherkernel.GetPageObjectName, OtherPage)
        OtherPage.SetWebExtension(ext)

        ' The page is saved through its own temporary kernel, apart from the document that
        ' m_kernel holds.
        Context.DocumentContext.SavePage(otherkernel)

        newfilename = PathUtilities.FileToRelatifPath(m_kernel.ScnPath, newfilename)

        ' Drops the first two characters and the last four. A relative path of 12 characters keeps
        ' characters 3 to 8, and ext is appended below.
        newfilename = Mid(newfilename, 3, newfilename.Length - 6)
        newfilename = newfilename.Replace("\", "/")
        newfilename &= ext
        newfilename = PathUtilities.ValidateNameForFTP("", newfilename)


        ' No m_modified here: UpdateCurrentNode sees the new link and marks the feed modified when
        ' it writes the item back.
        tbItemLink.Text = "./" & newfilename

        u = Nothing

    End Sub

    ''' <summary>
    ''' Filters messages for PanelTE's window before the default window procedure sees them.
    ''' </summary>
    Private Sub SC_PanelTE_CallBackProc(ByRef m As System.Windows.Forms.Message) Handles SC_PanelTE.CallBackProc
        Select Case m.Msg
            ' This one message is answered with a fixed result and is not passed on to the default
            ' procedure.
            Case &H87
                m.Result = New IntPtr(4)
                Exit Sub
            Case Else
        End Select

        '  handle any messages that are not de-activation here. 
        SC_PanelTE.CallDefWndProc(m)

    End Sub
#End Region

    ''' <summary>
    ''' Declared WithEvents so SC_PanelTE_CallBackProc handles its event. It is created in New and
    ''' released in Finish.
    ''' </summary>
    Private WithEvents SC_PanelTE As SubClass

    'Window Subclass which raises the CallBackProc event for handling Windows Messages
    Public Class SubClass
        Inherits NativeWindow
        ''' <summary>
        ''' Raised with the message ByRef, so a handler can set m.Result before returning.
        ''' </summary>
        Public Event CallBackProc(ByRef m As Message)

        Public Sub New(ByVal handle As IntPtr)
            MyBase.New()
            ' Attaches to an existing window, so the control that owns that window keeps ownership
            ' of it.
            Me.AssignHandle(handle)
        End Sub

        ' Catch any messages in the message queue
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            ' No message reaches the default procedure unless a handler calls CallDefWndProc.
            RaiseEvent CallBackProc(m)
        End Sub

        ' Call default window procedure
        Public Sub CallDefWndProc(ByRef m As Message)
            ' Passes the message on to the window's original procedure.
            MyBase.WndProc(m)
        End Sub
    End Class


    ''' <summary>
    ''' Text that is neither absolute (starting with "http") nor already in "./" form gets "./" in
    ''' front, so "page.htm" becomes "./page.htm". SaveRSS can then strip exactly two characters
    ''' before joining the rest to the channel link.
    ''' </summary>
    Private Sub tbItemLink_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tbItemLink.Validating
        Dim tgt As String
        tgt = tbItemLink.Text

        If tgt <> "" And Not tgt.StartsWith("http") And Not tgt.StartsWith("./") Then
            tbItemLink.Text = "./" & tgt
        End If
    End Sub

    ''' <summary>
    ''' Same rule as for the item link. SaveRSS measures a "./" enclosure as a local file under the
    ''' feed folder.
    ''' </summary>
    Private Sub tbItemEnclosure_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tbItemEnclosure.Validating
        Dim tgt As String
        tgt = tbItemEnclosure.Text

        If tgt <> "" And Not tgt.StartsWith("http") And Not tgt.StartsWith("./") Then
            tbItemEnclosure.Text = "./" & tgt
        End If
    End Sub

    ''' <summary>
    ''' Same rule. BuildNewRSSString resolves a "./" image against the channel link.
    ''' </summary>
    Private Sub tbRSSImageURL_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tbRSSImageURL.Validating
        Dim tgt As String
        tgt = tbRSSImageURL.Text

        If tgt <> "" And Not tgt.StartsWith("http") And Not tgt.StartsWith("./") Then
            tbRSSImageURL.Text = "./" & tgt
        End If
    End Sub

End Class
