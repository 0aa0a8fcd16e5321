' Stand-in for the host program: one RSS object on one page of a site folder, with the plug-in's
' editor, a property grid and the object's drawing. Closing the window saves the page file and
' exports the page as index.html.
' Usage: RSSHost.exe webfolder [pagefolder]   (pagefolder defaults to webfolder)
Module Program
    Sub Main(ByVal args() As String)
        If args.Length = 0 Then
            Console.WriteLine("usage: RSSHost webfolder [pagefolder]")
            Return
        End If
        Dim pagefolder As String = If(args.Length > 1, args(1), args(0))
        Directory.CreateDirectory(args(0))
        Directory.CreateDirectory(pagefolder)
        Dim kernel As New CLMKernel(args(0), pagefolder)
        Dim pagefile As String = kernel.ScnPath & "index.scn"

        Dim rss As New OBJRSS
        Dim w, h As Integer
        rss.GetDefaultWH(w, h)
        rss.Init(New CLMObject(kernel, "RSS1", "LMRSS", w, h))
        If File.Exists(pagefile) Then rss.Load(New KernFileIO.KernFileIO(pagefile))

        Application.EnableVisualStyles()
        Dim form As New Form With {.Text = "RSSHost - " & kernel.WebPath, .Size = New Size(1100, 720)}
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        Dim tab As New TabPage("RSS")
        tabs.TabPages.Add(tab)
        Dim side As New Panel With {.Dock = DockStyle.Right, .Width = 260}
        Dim grid As New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = rss.GetPropertyClass()}
        Dim view As New Panel With {.Dock = DockStyle.Top, .Height = h + 20}
        AddHandler view.Paint, Sub(s, e) rss.Draw(e.Graphics, 10, 10, w, h)
        side.Controls.Add(grid)
        side.Controls.Add(view)
        form.Controls.Add(tabs)
        form.Controls.Add(side)
        rss.ShowTabElement(tab)

        AddHandler form.FormClosing,
            Sub(s, e)
                ' Mono validates the editor's fields before closing; a failed check cancels the close.
                If e.Cancel Then Return
                CType(CLMManageObject.m_tabelems("LMRSS"), TabRSSElement).Finish()
                rss.Save(New KernFileIO.KernFileIO(pagefile, True))
                Dim fio As New KernFileIO.KernFileIO(kernel.WebPath & "index.html", True)
                fio.WriteString("<!DOCTYPE html>")
                fio.WriteString("<html><head>")
                rss.ExportDHTMLOtherScriptPre(fio, 1, fio)
                fio.WriteString("<style>")
                rss.ExportCSSObject(fio, "#RSS1 {position:absolute;left:10px;top:10px;width:" & w & "px;height:" & h & "px;}", "", "RSS1", 1, True, 10, 10, w, h)
                fio.WriteString("</style>")
                fio.WriteString("</head><body>")
                rss.ExportHTMLLayoutObjectPre(fio, "", "", "", "RSS1", 0)
                fio.WriteString("<script>")
                rss.ExportToDHTML(fio, "RSS1", "'RSS1',10,10," & w & "," & h & ",1,1,0,0,0")
                fio.WriteString("</script>")
                fio.WriteString("</body></html>")
            End Sub
        Application.Run(form)
    End Sub
End Module
