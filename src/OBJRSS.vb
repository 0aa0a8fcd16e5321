' RSSPropertyClass and OBJRSS together make an RSS page object: OBJRSS holds the feed name,
' persists it, draws a placeholder and writes HTML, CSS and script on export, while
' RSSPropertyClass is the property object it hands to the designer. Init must run first, as it
' sets the kernel, the property object and both bitmaps that the draw and export methods use. On
' export the feed file is expected in the kernel's web path as the name followed by "_rss.xml",
' and the head link reads the channel link from that file to build its href.
Imports LMHypKernelWrp11
Imports KernFileIO
Imports System.IO
Imports System.Xml
Imports LMWebCreatorKernelRes11.VBHelpers
Imports KernelManageObject

Public Class RSSPropertyClass
    Inherits LMWebCreatorKernelRes11.ClassBasePropertiesObject


    Private m_rss As OBJRSS = Nothing
    ''' <summary>
    ''' manobjet is implicitly narrowed to OBJRSS, so passing any other CLMManageObject throws an
    ''' InvalidCastException.
    ''' </summary>
    Sub New(ByVal objet As LMHypKernelWrp11.CLMObject, ByVal manobjet As KernelManageObject.CLMManageObject)
        SetObjectBase(objet)
        m_rss = manobjet
    End Sub

    ''' <summary>
    ''' sitename is cleared first and only assigned once the link is found, so it stays empty on a
    ''' malformed path, a missing file, unparsable XML or a feed without channel and link. The last
    ''' two cases also show the exception text in a message box. Only the first channel element is
    ''' read.
    ''' </summary>
    Public Sub GetSiteName(ByVal xmlfilename As String, ByRef sitename As String)
        sitename = ""
        Dim XMLD As XmlDocument = New XmlDocument
        ' With no resolver, the loader does not fetch external DTDs or entities referenced by the
        ' file.
        XMLD.XmlResolver = Nothing
        Dim XMLNL As XmlNodeList
        Try
            Dim fi As New System.IO.FileInfo(xmlfilename)
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            If System.IO.File.Exists(xmlfilename) Then
                XMLD.Load(xmlfilename)
                XMLNL = XMLD.GetElementsByTagName("channel")
                sitename = XMLNL(0).SelectSingleNode("link").InnerText
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        XMLNL = Nothing
        XMLD = Nothing
    End Sub

#Region "PROPRIETES CACHE POUR EVITER QUE LE DESIGNER NE LES AFFICHE"
    ''' <summary>
    ''' These shadows carry Browsable(False) so the property grid hides them. Link and Event_Action
    ''' return Nothing and an empty string rather than the base values.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Maximize() As Boolean
        Get
            Return MyBase.Maximize
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Width() As Integer
        Get
            Return MyBase.Width
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property ToolTip() As String
        Get
            Return MyBase.ToolTip
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property RollOver() As String
        Get
            Return MyBase.RollOver
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Link() As LMWebCreatorKernelRes11.CLink
        Get
            Return Nothing
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Overloads ReadOnly Property Event_Action() As String
        Get
            Return ""
        End Get
    End Property
#End Region

End Class


Public Class OBJRSS
    Inherits CLMManageObject

    Dim m_kernel As CLMKernel
    Public m_netcomclass As RSSPropertyClass
    Public m_RSSName As String = ""
    Public m_bmpDraw As Bitmap
    Public m_bmpThumbnail As Bitmap
    ''' <summary>
    ''' Strings and both bitmaps come from the LMRSS.strings resources in the assembly of the
    ''' object's runtime type.
    ''' </summary>
    Dim m_ResMan As System.Resources.ResourceManager = New System.Resources.ResourceManager("LMRSS.strings", MyBase.GetType().Assembly)

    ''' <summary>
    ''' Besides loading the bitmaps, Init marks the object virtual. Magenta pixels become
    ''' transparent in the thumbnail only, not in the drawn image.
    ''' </summary>
    Public Overrides Sub Init(ByVal objet As Object)
        m_privateobjectwrp = objet
        m_objectwrp.GetKernel(m_kernel)

        m_netcomclass = New RSSPropertyClass(m_objectwrp, Me)
        m_bmpDraw = CType(m_ResMan.GetObject("ImageDraw"), System.Drawing.Bitmap)
        m_bmpThumbnail = CType(m_ResMan.GetObject("ImageThumbnail"), System.Drawing.Bitmap)
        m_bmpThumbnail.MakeTransparent(Color.Magenta)
        IsVirtual = True
    End Sub

    Public Overrides ReadOnly Property ObjectName() As String
        Get
            If m_objectwrp Is Nothing Then
                Return ""
            Else
                Return m_objectwrp.objectname
            End If
        End Get
    End Property
    Public ReadOnly Property m_objectwrp() As CLMObject
        Get
            Return m_privateobjectwrp
        End Get
    End Property

    ''' <summary>
    ''' Load and Save pair up: an empty name is written as the marker "NULL" and turned back into an
    ''' empty name on load, so a name actually equal to NULL also loads empty. Any read error makes
    ''' Load return False, while Save catches no errors.
    ''' </summary>
    Public Overrides Function Load(ByVal fio As KernFileIO.KernFileIO) As Boolean
        Try
            fio.LoadStringW(m_RSSName)
            If m_RSSName = "NULL" Then m_RSSName = ""
        Catch
            Return False
        End Try

        Return True
    End Function

    Public Overrides Function SetPageMarkerTag() As String
        Return "RSS {"
    End Function

    Public Overrides Function Save(ByVal fio As KernFileIO.KernFileIO) As Boolean
        Dim st As String = m_RSSName
        If st = "" Then st = "NULL"
        fio.WriteString(st)
        Return True
    End Function

    Public Overrides Sub Draw(ByVal graf As System.Drawing.Graphics, ByVal xi As Integer, ByVal yi As Integer, ByVal wi As Integer, ByVal hi As Integer)
        graf.FillRectangle(Brushes.LightGray, xi, yi, wi, hi)
        ' Centres the bitmap on the object's own w and h, not on wi and hi, and the Double result
        ' is rounded on conversion. For example, w 28 and a 15-pixel bitmap give 13/2 + 0.5 = 7.
        Dim ix As Integer = (m_objectwrp.w - m_bmpDraw.Width) / 2 + 0.5
        Dim iy As Integer = (m_objectwrp.h - m_bmpDraw.Height) / 2 + 0.5
        graf.DrawImage(m_bmpDraw, xi + ix, yi + iy)
    End Sub

    Public Overrides Sub DrawThumbnail(ByVal graf As Graphics, ByVal wi As Integer, ByVal hi As Integer)
        graf.DrawImage(m_bmpThumbnail, 0, 0, wi, hi)
    End Sub

    Public Overrides Function ExportDHTMLOtherScriptPre(ByVal fio As KernFileIO.KernFileIO, ByVal zindex As Integer, ByVal fiojs As KernFileIO.KernFileIO) As Boolean
        ' The href joins the feed's channel link with the file name, so with channel link S and
        ' name news it is S followed by news_rss.xml. If the site name cannot be read, the href is
        ' just the bare file name.
        Dim RssPath As String = m_kernel.WebPath & m_RSSName & "_rss.xml"
        Dim strSiteName As String = ""
        m_netcomclass.GetSiteName(RssPath, strSiteName)
        Dim strLink As String = strSiteName & m_RSSName & "_rss.xml"
        fio.WriteString("<link rel=""alternate"" type=""application/rss+xml"" title=""" & m_RSSName & """ href=""" & strLink & """>")
        Return True
    End Function

    Public Overrides Function ExportCSSObject(ByVal fio As KernFileIO.KernFileIO, ByVal strCSSObj As String, ByVal strCSSFrame As String, ByVal userid As String, ByVal zindex As Integer, ByVal visible As Boolean, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean
        ' The icon is written once, as lm_xml.png in the web path, from m_bmpDraw. A failed save
        ' is ignored and the CSS still points at that file.
        Dim strImg As String = m_kernel.WebPath & "lm_xml.png"
        If Not File.Exists(strImg) Then
            Try
                m_bmpDraw.Save(strImg)
            Catch ex As Exception
            End Try
        End If
        strImg = m_kernel.FileToRelatifPathWeb(strImg)

        ' With a frame, the background goes on the separate userid Inner rule, which matches the
        ' inner div written in ExportHTMLLayoutObjectPre. Without a frame, Replace adds the
        ' background before every closing brace, e.g. "#a {left:0px;}" becomes "#a
        ' {left:0px;background:url(...);background-repeat:no-repeat;}".
        If strCSSFrame.Length > 0 Then
            MyBase.ExportCSSObject(fio, strCSSObj, strCSSFrame, userid, zindex, visible, x, y, w, h)
            fio.WriteString("#" & userid & "Inner {width:" & w & "px;height:" & h & "px;background:url('" & strImg & "');background-repeat:no-repeat;}")
        Else
            strCSSObj = strCSSObj.Replace("}", "background:url('" & strImg & "');background-repeat:no-repeat;}")
            MyBase.ExportCSSObject(fio, strCSSObj, strCSSFrame, userid, zindex, visible, x, y, w, h)
        End If
        Return True
    End Function


    Public Overrides Function ExportHTMLLayoutObjectPre(ByVal fio As KernFileIO.KernFileIO, ByVal strFrameStart As String, ByVal strFrameEnd As String, ByVal alt As String, ByVal userid As String, ByRef tab As Integer) As Boolean

        Dim RssPath As String = m_kernel.WebPath & m_RSSName & "_rss.xml"
        RssPath = m_kernel.FileToRelatifPathWeb(RssPath)

        ' The whole box, framed or not, is wrapped in a link to the feed file relative to the web
        ' output, and tab is left unchanged.
        fio.WriteString("<a href=""" & RssPath & """>")
        If strFrameStart.Length > 0 Then
            fio.WriteString("<div id='" & userid & "'>")
            fio.WriteString("    " & strFrameStart)
            fio.WriteString("    <div id='" & userid & "Inner'></div>")
            fio.WriteString("  " & strFrameEnd)
            fio.WriteString("</div>")
        Else
            fio.WriteString("<div id='" & userid & "'></div>")
        End If
        fio.WriteString("</a>")
        Return True
    End Function

    Public Overrides Function ExportToDHTML(ByVal fio As KernFileIO.KernFileIO, ByVal userid As String, ByVal strBaseParam As String) As Boolean
        ' strBaseParam must hold at least ten comma-separated fields, or indexing throws. The
        ' first ten are passed on unchanged, with 1 appended as an eleventh LMDiv argument.
        Dim strarr() As String = LMSplitString(strBaseParam, ",")

        Dim strParams As String = strarr(0) & "," & strarr(1) & "," & strarr(2) & "," & strarr(3) & "," & strarr(4)
        strParams = strParams & "," & strarr(5) & "," & strarr(6) & "," & strarr(7) & "," & strarr(8) & "," & strarr(9) & ",1"
        fio.WriteString("LMObjects[objindex++] = LMDiv(" & strParams & ");")
        Return True
    End Function

    Public Overrides Function GetPresetName() As String
        Return "RSS"
    End Function
    Public Overrides Function GetPropertyClass() As Object
        Return m_netcomclass
    End Function
    Public Overrides Function GetInfo() As String
        Return m_RSSName
    End Function

    Public Overrides Sub ShowTabElement(ByVal tab As System.Windows.Forms.TabPage)
        Dim tabelem As TabRSSElement
        ' One TabRSSElement per dllname is kept in the shared m_tabelems dictionary. The first
        ' request builds and initialises it, later requests rebind it to this object with Reset,
        ' and either way it is then added to the given page.
        If CLMManageObject.m_tabelems.ContainsKey(m_objectwrp.dllname) = False Then
            tabelem = New TabRSSElement(Me, m_objectwrp)
            tabelem.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            tabelem.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
            tabelem.Init()
            CLMManageObject.m_tabelems.Add(m_objectwrp.dllname, tabelem)
        Else
            tabelem = CType(CLMManageObject.m_tabelems.Item(m_objectwrp.dllname), TabRSSElement)
            tabelem.Reset(Me, m_objectwrp)
        End If
        tab.Controls.Add(tabelem)
    End Sub

    Public Overrides Sub SetTabOptions(ByVal tab As Object)
        ' tab is late bound, so it must expose Init and Visible at run time.
        tab.Init(m_objectwrp, "RSS")
        tab.Visible = True
    End Sub

    Public Overrides Sub CopyFrom(ByVal obj As KernelManageObject.CLMManageObject)
        ' Only the name is copied, and obj must be an OBJRSS or the cast throws.
        Dim o As OBJRSS = CType(obj, OBJRSS)
        m_RSSName = o.m_RSSName
    End Sub

    Public Overrides Sub GetDefaultWH(ByRef w As Integer, ByRef h As Integer)
        w = 28
        h = 28
    End Sub
    Public Overrides Function WantDefaultMouseEvents() As Boolean
        Return False
    End Function

    Public Overrides Function WantDefaultControlBarActions() As Boolean
        Return True
    End Function

    Public Overrides Sub GetAnchorFlags(ByRef bMove As Boolean, ByRef bForceProportional As Boolean, ByRef bLeft As Boolean, ByRef bTop As Boolean, ByRef bRight As Boolean, ByRef bBottom As Boolean)
        ' The object can be moved but is anchored to no edge and is not forced to keep its
        ' proportions.
        bMove = True
        bForceProportional = False
        bLeft = False
        bTop = False
        bRight = False
        bBottom = False
    End Sub

    Public Overrides Sub SetTabPosition(ByVal tab As Object)
        tab.InitTP(m_objectwrp, False, False, False, False, False, False, False, False, True)
        tab.Visible = True
    End Sub

End Class
