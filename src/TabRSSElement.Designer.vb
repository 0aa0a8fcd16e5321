<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabRSSElement
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabRSSElement))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabRSS = New System.Windows.Forms.TabPage
        Me.PanelRSS = New System.Windows.Forms.Panel
        Me.ButRSSImageURL = New System.Windows.Forms.Button
        Me.ImageUtilList = New System.Windows.Forms.ImageList(Me.components)
        Me.tbRSSLanguage = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tbRSSImageURL = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbRSSDescription = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.tbRSSLink = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbRSSTitle = New System.Windows.Forms.TextBox
        Me.tbRSSEmailWebMaster = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.tbRSSEmailEditor = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.tbRSSCopyright = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.tbRSSTTL = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.tbRSSCategory = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ButNew = New System.Windows.Forms.Button
        Me.ComboRSS = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabEntries = New System.Windows.Forms.TabPage
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ButDeleteArticle = New System.Windows.Forms.Button
        Me.ButAddArticle = New System.Windows.Forms.Button
        Me.PanelItem = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButNewPage = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PanelTE = New System.Windows.Forms.Panel
        Me.LabelNewItem = New System.Windows.Forms.Label
        Me.ButItemLink = New System.Windows.Forms.Button
        Me.tbItemMin = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbItemHour = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.tbItemDay = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.tbItemMonth = New System.Windows.Forms.TextBox
        Me.tbItemYear = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.tbItemEnclosure = New System.Windows.Forms.TextBox
        Me.ButLink = New System.Windows.Forms.Button
        Me.ImageIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ButUnderline = New System.Windows.Forms.Button
        Me.ButItalic = New System.Windows.Forms.Button
        Me.ButBold = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbItemTitle = New System.Windows.Forms.TextBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.tbItemLink = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ButItemEnclosure = New System.Windows.Forms.Button
        Me.LabelThumbnail = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabRSS.SuspendLayout()
        Me.PanelRSS.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabEntries.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelItem.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.PanelTE.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = Nothing
        Me.TabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.BackgroundImage = Nothing
        Me.TabControl1.Controls.Add(Me.TabRSS)
        Me.TabControl1.Controls.Add(Me.TabEntries)
        Me.TabControl1.Font = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.ToolTip1.SetToolTip(Me.TabControl1, resources.GetString("TabControl1.ToolTip"))
        '
        'TabRSS
        '
        Me.TabRSS.AccessibleDescription = Nothing
        Me.TabRSS.AccessibleName = Nothing
        resources.ApplyResources(Me.TabRSS, "TabRSS")
        Me.TabRSS.BackgroundImage = Nothing
        Me.TabRSS.Controls.Add(Me.PanelRSS)
        Me.TabRSS.Controls.Add(Me.Panel4)
        Me.TabRSS.Font = Nothing
        Me.TabRSS.Name = "TabRSS"
        Me.ToolTip1.SetToolTip(Me.TabRSS, resources.GetString("TabRSS.ToolTip"))
        Me.TabRSS.UseVisualStyleBackColor = True
        '
        'PanelRSS
        '
        Me.PanelRSS.AccessibleDescription = Nothing
        Me.PanelRSS.AccessibleName = Nothing
        resources.ApplyResources(Me.PanelRSS, "PanelRSS")
        Me.PanelRSS.BackgroundImage = Nothing
        Me.PanelRSS.Controls.Add(Me.ButRSSImageURL)
        Me.PanelRSS.Controls.Add(Me.tbRSSLanguage)
        Me.PanelRSS.Controls.Add(Me.Label12)
        Me.PanelRSS.Controls.Add(Me.tbRSSImageURL)
        Me.PanelRSS.Controls.Add(Me.Label11)
        Me.PanelRSS.Controls.Add(Me.tbRSSDescription)
        Me.PanelRSS.Controls.Add(Me.Label14)
        Me.PanelRSS.Controls.Add(Me.Label15)
        Me.PanelRSS.Controls.Add(Me.tbRSSLink)
        Me.PanelRSS.Controls.Add(Me.Label16)
        Me.PanelRSS.Controls.Add(Me.tbRSSTitle)
        Me.PanelRSS.Controls.Add(Me.tbRSSEmailWebMaster)
        Me.PanelRSS.Controls.Add(Me.Label17)
        Me.PanelRSS.Controls.Add(Me.Label22)
        Me.PanelRSS.Controls.Add(Me.tbRSSEmailEditor)
        Me.PanelRSS.Controls.Add(Me.Label27)
        Me.PanelRSS.Controls.Add(Me.tbRSSCopyright)
        Me.PanelRSS.Controls.Add(Me.Label28)
        Me.PanelRSS.Controls.Add(Me.tbRSSTTL)
        Me.PanelRSS.Controls.Add(Me.Label29)
        Me.PanelRSS.Controls.Add(Me.tbRSSCategory)
        Me.PanelRSS.Controls.Add(Me.Label30)
        Me.PanelRSS.Controls.Add(Me.Label31)
        Me.PanelRSS.Controls.Add(Me.GroupBox1)
        Me.PanelRSS.Controls.Add(Me.GroupBox3)
        Me.PanelRSS.Font = Nothing
        Me.PanelRSS.Name = "PanelRSS"
        Me.ToolTip1.SetToolTip(Me.PanelRSS, resources.GetString("PanelRSS.ToolTip"))
        '
        'ButRSSImageURL
        '
        Me.ButRSSImageURL.AccessibleDescription = Nothing
        Me.ButRSSImageURL.AccessibleName = Nothing
        resources.ApplyResources(Me.ButRSSImageURL, "ButRSSImageURL")
        Me.ButRSSImageURL.BackgroundImage = Nothing
        Me.ButRSSImageURL.Font = Nothing
        Me.ButRSSImageURL.ForeColor = System.Drawing.SystemColors.Control
        Me.ButRSSImageURL.ImageList = Me.ImageUtilList
        Me.ButRSSImageURL.Name = "ButRSSImageURL"
        Me.ToolTip1.SetToolTip(Me.ButRSSImageURL, resources.GetString("ButRSSImageURL.ToolTip"))
        '
        'ImageUtilList
        '
        Me.ImageUtilList.ImageStream = CType(resources.GetObject("ImageUtilList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageUtilList.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageUtilList.Images.SetKeyName(0, "")
        Me.ImageUtilList.Images.SetKeyName(1, "")
        Me.ImageUtilList.Images.SetKeyName(2, "")
        Me.ImageUtilList.Images.SetKeyName(3, "")
        Me.ImageUtilList.Images.SetKeyName(4, "")
        Me.ImageUtilList.Images.SetKeyName(5, "")
        Me.ImageUtilList.Images.SetKeyName(6, "")
        Me.ImageUtilList.Images.SetKeyName(7, "")
        Me.ImageUtilList.Images.SetKeyName(8, "")
        Me.ImageUtilList.Images.SetKeyName(9, "")
        Me.ImageUtilList.Images.SetKeyName(10, "")
        '
        'tbRSSLanguage
        '
        Me.tbRSSLanguage.AccessibleDescription = Nothing
        Me.tbRSSLanguage.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSLanguage, "tbRSSLanguage")
        Me.tbRSSLanguage.BackgroundImage = Nothing
        Me.tbRSSLanguage.Font = Nothing
        Me.tbRSSLanguage.Name = "tbRSSLanguage"
        Me.ToolTip1.SetToolTip(Me.tbRSSLanguage, resources.GetString("tbRSSLanguage.ToolTip"))
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Font = Nothing
        Me.Label12.Name = "Label12"
        Me.ToolTip1.SetToolTip(Me.Label12, resources.GetString("Label12.ToolTip"))
        '
        'tbRSSImageURL
        '
        Me.tbRSSImageURL.AccessibleDescription = Nothing
        Me.tbRSSImageURL.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSImageURL, "tbRSSImageURL")
        Me.tbRSSImageURL.BackgroundImage = Nothing
        Me.tbRSSImageURL.Font = Nothing
        Me.tbRSSImageURL.Name = "tbRSSImageURL"
        Me.ToolTip1.SetToolTip(Me.tbRSSImageURL, resources.GetString("tbRSSImageURL.ToolTip"))
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Font = Nothing
        Me.Label11.Name = "Label11"
        Me.ToolTip1.SetToolTip(Me.Label11, resources.GetString("Label11.ToolTip"))
        '
        'tbRSSDescription
        '
        Me.tbRSSDescription.AccessibleDescription = Nothing
        Me.tbRSSDescription.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSDescription, "tbRSSDescription")
        Me.tbRSSDescription.BackgroundImage = Nothing
        Me.tbRSSDescription.Font = Nothing
        Me.tbRSSDescription.Name = "tbRSSDescription"
        Me.ToolTip1.SetToolTip(Me.tbRSSDescription, resources.GetString("tbRSSDescription.ToolTip"))
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Font = Nothing
        Me.Label14.Name = "Label14"
        Me.ToolTip1.SetToolTip(Me.Label14, resources.GetString("Label14.ToolTip"))
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Font = Nothing
        Me.Label15.Name = "Label15"
        Me.ToolTip1.SetToolTip(Me.Label15, resources.GetString("Label15.ToolTip"))
        '
        'tbRSSLink
        '
        Me.tbRSSLink.AccessibleDescription = Nothing
        Me.tbRSSLink.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSLink, "tbRSSLink")
        Me.tbRSSLink.BackgroundImage = Nothing
        Me.tbRSSLink.Font = Nothing
        Me.tbRSSLink.Name = "tbRSSLink"
        Me.ToolTip1.SetToolTip(Me.tbRSSLink, resources.GetString("tbRSSLink.ToolTip"))
        '
        'Label16
        '
        Me.Label16.AccessibleDescription = Nothing
        Me.Label16.AccessibleName = Nothing
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Font = Nothing
        Me.Label16.Name = "Label16"
        Me.ToolTip1.SetToolTip(Me.Label16, resources.GetString("Label16.ToolTip"))
        '
        'tbRSSTitle
        '
        Me.tbRSSTitle.AccessibleDescription = Nothing
        Me.tbRSSTitle.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSTitle, "tbRSSTitle")
        Me.tbRSSTitle.BackgroundImage = Nothing
        Me.tbRSSTitle.Font = Nothing
        Me.tbRSSTitle.Name = "tbRSSTitle"
        Me.ToolTip1.SetToolTip(Me.tbRSSTitle, resources.GetString("tbRSSTitle.ToolTip"))
        '
        'tbRSSEmailWebMaster
        '
        Me.tbRSSEmailWebMaster.AccessibleDescription = Nothing
        Me.tbRSSEmailWebMaster.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSEmailWebMaster, "tbRSSEmailWebMaster")
        Me.tbRSSEmailWebMaster.BackgroundImage = Nothing
        Me.tbRSSEmailWebMaster.Font = Nothing
        Me.tbRSSEmailWebMaster.Name = "tbRSSEmailWebMaster"
        Me.ToolTip1.SetToolTip(Me.tbRSSEmailWebMaster, resources.GetString("tbRSSEmailWebMaster.ToolTip"))
        '
        'Label17
        '
        Me.Label17.AccessibleDescription = Nothing
        Me.Label17.AccessibleName = Nothing
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Font = Nothing
        Me.Label17.Name = "Label17"
        Me.ToolTip1.SetToolTip(Me.Label17, resources.GetString("Label17.ToolTip"))
        '
        'Label22
        '
        Me.Label22.AccessibleDescription = Nothing
        Me.Label22.AccessibleName = Nothing
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Font = Nothing
        Me.Label22.Name = "Label22"
        Me.ToolTip1.SetToolTip(Me.Label22, resources.GetString("Label22.ToolTip"))
        '
        'tbRSSEmailEditor
        '
        Me.tbRSSEmailEditor.AccessibleDescription = Nothing
        Me.tbRSSEmailEditor.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSEmailEditor, "tbRSSEmailEditor")
        Me.tbRSSEmailEditor.BackgroundImage = Nothing
        Me.tbRSSEmailEditor.Font = Nothing
        Me.tbRSSEmailEditor.Name = "tbRSSEmailEditor"
        Me.ToolTip1.SetToolTip(Me.tbRSSEmailEditor, resources.GetString("tbRSSEmailEditor.ToolTip"))
        '
        'Label27
        '
        Me.Label27.AccessibleDescription = Nothing
        Me.Label27.AccessibleName = Nothing
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Font = Nothing
        Me.Label27.Name = "Label27"
        Me.ToolTip1.SetToolTip(Me.Label27, resources.GetString("Label27.ToolTip"))
        '
        'tbRSSCopyright
        '
        Me.tbRSSCopyright.AccessibleDescription = Nothing
        Me.tbRSSCopyright.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSCopyright, "tbRSSCopyright")
        Me.tbRSSCopyright.BackgroundImage = Nothing
        Me.tbRSSCopyright.Font = Nothing
        Me.tbRSSCopyright.Name = "tbRSSCopyright"
        Me.ToolTip1.SetToolTip(Me.tbRSSCopyright, resources.GetString("tbRSSCopyright.ToolTip"))
        '
        'Label28
        '
        Me.Label28.AccessibleDescription = Nothing
        Me.Label28.AccessibleName = Nothing
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Font = Nothing
        Me.Label28.Name = "Label28"
        Me.ToolTip1.SetToolTip(Me.Label28, resources.GetString("Label28.ToolTip"))
        '
        'tbRSSTTL
        '
        Me.tbRSSTTL.AccessibleDescription = Nothing
        Me.tbRSSTTL.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSTTL, "tbRSSTTL")
        Me.tbRSSTTL.BackgroundImage = Nothing
        Me.tbRSSTTL.Font = Nothing
        Me.tbRSSTTL.Name = "tbRSSTTL"
        Me.ToolTip1.SetToolTip(Me.tbRSSTTL, resources.GetString("tbRSSTTL.ToolTip"))
        '
        'Label29
        '
        Me.Label29.AccessibleDescription = Nothing
        Me.Label29.AccessibleName = Nothing
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Font = Nothing
        Me.Label29.Name = "Label29"
        Me.ToolTip1.SetToolTip(Me.Label29, resources.GetString("Label29.ToolTip"))
        '
        'tbRSSCategory
        '
        Me.tbRSSCategory.AccessibleDescription = Nothing
        Me.tbRSSCategory.AccessibleName = Nothing
        resources.ApplyResources(Me.tbRSSCategory, "tbRSSCategory")
        Me.tbRSSCategory.BackgroundImage = Nothing
        Me.tbRSSCategory.Font = Nothing
        Me.tbRSSCategory.Name = "tbRSSCategory"
        Me.ToolTip1.SetToolTip(Me.tbRSSCategory, resources.GetString("tbRSSCategory.ToolTip"))
        '
        'Label30
        '
        Me.Label30.AccessibleDescription = Nothing
        Me.Label30.AccessibleName = Nothing
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Font = Nothing
        Me.Label30.Name = "Label30"
        Me.ToolTip1.SetToolTip(Me.Label30, resources.GetString("Label30.ToolTip"))
        '
        'Label31
        '
        Me.Label31.AccessibleDescription = Nothing
        Me.Label31.AccessibleName = Nothing
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Font = Nothing
        Me.Label31.Name = "Label31"
        Me.ToolTip1.SetToolTip(Me.Label31, resources.GetString("Label31.ToolTip"))
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'Panel4
        '
        Me.Panel4.AccessibleDescription = Nothing
        Me.Panel4.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackgroundImage = Nothing
        Me.Panel4.Controls.Add(Me.ButNew)
        Me.Panel4.Controls.Add(Me.ComboRSS)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Font = Nothing
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'ButNew
        '
        Me.ButNew.AccessibleDescription = Nothing
        Me.ButNew.AccessibleName = Nothing
        resources.ApplyResources(Me.ButNew, "ButNew")
        Me.ButNew.BackgroundImage = Nothing
        Me.ButNew.Font = Nothing
        Me.ButNew.Name = "ButNew"
        Me.ToolTip1.SetToolTip(Me.ButNew, resources.GetString("ButNew.ToolTip"))
        '
        'ComboRSS
        '
        Me.ComboRSS.AccessibleDescription = Nothing
        Me.ComboRSS.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboRSS, "ComboRSS")
        Me.ComboRSS.BackgroundImage = Nothing
        Me.ComboRSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRSS.Font = Nothing
        Me.ComboRSS.Name = "ComboRSS"
        Me.ToolTip1.SetToolTip(Me.ComboRSS, resources.GetString("ComboRSS.ToolTip"))
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Font = Nothing
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'TabEntries
        '
        Me.TabEntries.AccessibleDescription = Nothing
        Me.TabEntries.AccessibleName = Nothing
        resources.ApplyResources(Me.TabEntries, "TabEntries")
        Me.TabEntries.BackgroundImage = Nothing
        Me.TabEntries.Controls.Add(Me.TreeView1)
        Me.TabEntries.Controls.Add(Me.Panel5)
        Me.TabEntries.Controls.Add(Me.PanelItem)
        Me.TabEntries.Font = Nothing
        Me.TabEntries.Name = "TabEntries"
        Me.ToolTip1.SetToolTip(Me.TabEntries, resources.GetString("TabEntries.ToolTip"))
        Me.TabEntries.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.AccessibleDescription = Nothing
        Me.TreeView1.AccessibleName = Nothing
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.BackgroundImage = Nothing
        Me.TreeView1.Font = Nothing
        Me.TreeView1.ItemHeight = 16
        Me.TreeView1.Name = "TreeView1"
        Me.ToolTip1.SetToolTip(Me.TreeView1, resources.GetString("TreeView1.ToolTip"))
        '
        'Panel5
        '
        Me.Panel5.AccessibleDescription = Nothing
        Me.Panel5.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BackgroundImage = Nothing
        Me.Panel5.Controls.Add(Me.ButDeleteArticle)
        Me.Panel5.Controls.Add(Me.ButAddArticle)
        Me.Panel5.Font = Nothing
        Me.Panel5.Name = "Panel5"
        Me.ToolTip1.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'ButDeleteArticle
        '
        Me.ButDeleteArticle.AccessibleDescription = Nothing
        Me.ButDeleteArticle.AccessibleName = Nothing
        resources.ApplyResources(Me.ButDeleteArticle, "ButDeleteArticle")
        Me.ButDeleteArticle.BackgroundImage = Nothing
        Me.ButDeleteArticle.Font = Nothing
        Me.ButDeleteArticle.ForeColor = System.Drawing.SystemColors.Control
        Me.ButDeleteArticle.ImageList = Me.ImageUtilList
        Me.ButDeleteArticle.Name = "ButDeleteArticle"
        Me.ToolTip1.SetToolTip(Me.ButDeleteArticle, resources.GetString("ButDeleteArticle.ToolTip"))
        '
        'ButAddArticle
        '
        Me.ButAddArticle.AccessibleDescription = Nothing
        Me.ButAddArticle.AccessibleName = Nothing
        resources.ApplyResources(Me.ButAddArticle, "ButAddArticle")
        Me.ButAddArticle.BackgroundImage = Nothing
        Me.ButAddArticle.Font = Nothing
        Me.ButAddArticle.ForeColor = System.Drawing.SystemColors.Control
        Me.ButAddArticle.ImageList = Me.ImageUtilList
        Me.ButAddArticle.Name = "ButAddArticle"
        Me.ToolTip1.SetToolTip(Me.ButAddArticle, resources.GetString("ButAddArticle.ToolTip"))
        '
        'PanelItem
        '
        Me.PanelItem.AccessibleDescription = Nothing
        Me.PanelItem.AccessibleName = Nothing
        resources.ApplyResources(Me.PanelItem, "PanelItem")
        Me.PanelItem.BackgroundImage = Nothing
        Me.PanelItem.Controls.Add(Me.Label10)
        Me.PanelItem.Controls.Add(Me.Label1)
        Me.PanelItem.Controls.Add(Me.ButNewPage)
        Me.PanelItem.Controls.Add(Me.Panel6)
        Me.PanelItem.Controls.Add(Me.ButItemLink)
        Me.PanelItem.Controls.Add(Me.tbItemMin)
        Me.PanelItem.Controls.Add(Me.Label24)
        Me.PanelItem.Controls.Add(Me.tbItemHour)
        Me.PanelItem.Controls.Add(Me.Label25)
        Me.PanelItem.Controls.Add(Me.tbItemDay)
        Me.PanelItem.Controls.Add(Me.Label23)
        Me.PanelItem.Controls.Add(Me.tbItemMonth)
        Me.PanelItem.Controls.Add(Me.tbItemYear)
        Me.PanelItem.Controls.Add(Me.Label8)
        Me.PanelItem.Controls.Add(Me.Label21)
        Me.PanelItem.Controls.Add(Me.tbItemEnclosure)
        Me.PanelItem.Controls.Add(Me.ButLink)
        Me.PanelItem.Controls.Add(Me.ButUnderline)
        Me.PanelItem.Controls.Add(Me.ButItalic)
        Me.PanelItem.Controls.Add(Me.ButBold)
        Me.PanelItem.Controls.Add(Me.Label19)
        Me.PanelItem.Controls.Add(Me.Label20)
        Me.PanelItem.Controls.Add(Me.tbItemTitle)
        Me.PanelItem.Controls.Add(Me.GroupBox12)
        Me.PanelItem.Controls.Add(Me.tbItemLink)
        Me.PanelItem.Controls.Add(Me.Label18)
        Me.PanelItem.Controls.Add(Me.Label13)
        Me.PanelItem.Controls.Add(Me.ButItemEnclosure)
        Me.PanelItem.Controls.Add(Me.LabelThumbnail)
        Me.PanelItem.Font = Nothing
        Me.PanelItem.Name = "PanelItem"
        Me.ToolTip1.SetToolTip(Me.PanelItem, resources.GetString("PanelItem.ToolTip"))
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Font = Nothing
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'ButNewPage
        '
        Me.ButNewPage.AccessibleDescription = Nothing
        Me.ButNewPage.AccessibleName = Nothing
        resources.ApplyResources(Me.ButNewPage, "ButNewPage")
        Me.ButNewPage.BackgroundImage = Nothing
        Me.ButNewPage.Font = Nothing
        Me.ButNewPage.ForeColor = System.Drawing.SystemColors.Control
        Me.ButNewPage.ImageList = Me.ImageUtilList
        Me.ButNewPage.Name = "ButNewPage"
        Me.ToolTip1.SetToolTip(Me.ButNewPage, resources.GetString("ButNewPage.ToolTip"))
        '
        'Panel6
        '
        Me.Panel6.AccessibleDescription = Nothing
        Me.Panel6.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.BackgroundImage = Nothing
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.PanelTE)
        Me.Panel6.Font = Nothing
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Panel6, resources.GetString("Panel6.ToolTip"))
        '
        'PanelTE
        '
        Me.PanelTE.AccessibleDescription = Nothing
        Me.PanelTE.AccessibleName = Nothing
        resources.ApplyResources(Me.PanelTE, "PanelTE")
        Me.PanelTE.BackgroundImage = Nothing
        Me.PanelTE.Controls.Add(Me.LabelNewItem)
        Me.PanelTE.Font = Nothing
        Me.PanelTE.Name = "PanelTE"
        Me.PanelTE.TabStop = True
        Me.ToolTip1.SetToolTip(Me.PanelTE, resources.GetString("PanelTE.ToolTip"))
        '
        'LabelNewItem
        '
        Me.LabelNewItem.AccessibleDescription = Nothing
        Me.LabelNewItem.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelNewItem, "LabelNewItem")
        Me.LabelNewItem.Font = Nothing
        Me.LabelNewItem.Name = "LabelNewItem"
        Me.ToolTip1.SetToolTip(Me.LabelNewItem, resources.GetString("LabelNewItem.ToolTip"))
        '
        'ButItemLink
        '
        Me.ButItemLink.AccessibleDescription = Nothing
        Me.ButItemLink.AccessibleName = Nothing
        resources.ApplyResources(Me.ButItemLink, "ButItemLink")
        Me.ButItemLink.BackgroundImage = Nothing
        Me.ButItemLink.Font = Nothing
        Me.ButItemLink.ForeColor = System.Drawing.SystemColors.Control
        Me.ButItemLink.ImageList = Me.ImageUtilList
        Me.ButItemLink.Name = "ButItemLink"
        Me.ToolTip1.SetToolTip(Me.ButItemLink, resources.GetString("ButItemLink.ToolTip"))
        '
        'tbItemMin
        '
        Me.tbItemMin.AccessibleDescription = Nothing
        Me.tbItemMin.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemMin, "tbItemMin")
        Me.tbItemMin.BackgroundImage = Nothing
        Me.tbItemMin.Font = Nothing
        Me.tbItemMin.Name = "tbItemMin"
        Me.ToolTip1.SetToolTip(Me.tbItemMin, resources.GetString("tbItemMin.ToolTip"))
        '
        'Label24
        '
        Me.Label24.AccessibleDescription = Nothing
        Me.Label24.AccessibleName = Nothing
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Font = Nothing
        Me.Label24.Name = "Label24"
        Me.ToolTip1.SetToolTip(Me.Label24, resources.GetString("Label24.ToolTip"))
        '
        'tbItemHour
        '
        Me.tbItemHour.AccessibleDescription = Nothing
        Me.tbItemHour.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemHour, "tbItemHour")
        Me.tbItemHour.BackgroundImage = Nothing
        Me.tbItemHour.Font = Nothing
        Me.tbItemHour.Name = "tbItemHour"
        Me.ToolTip1.SetToolTip(Me.tbItemHour, resources.GetString("tbItemHour.ToolTip"))
        '
        'Label25
        '
        Me.Label25.AccessibleDescription = Nothing
        Me.Label25.AccessibleName = Nothing
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Font = Nothing
        Me.Label25.Name = "Label25"
        Me.ToolTip1.SetToolTip(Me.Label25, resources.GetString("Label25.ToolTip"))
        '
        'tbItemDay
        '
        Me.tbItemDay.AccessibleDescription = Nothing
        Me.tbItemDay.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemDay, "tbItemDay")
        Me.tbItemDay.BackgroundImage = Nothing
        Me.tbItemDay.Font = Nothing
        Me.tbItemDay.Name = "tbItemDay"
        Me.ToolTip1.SetToolTip(Me.tbItemDay, resources.GetString("tbItemDay.ToolTip"))
        '
        'Label23
        '
        Me.Label23.AccessibleDescription = Nothing
        Me.Label23.AccessibleName = Nothing
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Font = Nothing
        Me.Label23.Name = "Label23"
        Me.ToolTip1.SetToolTip(Me.Label23, resources.GetString("Label23.ToolTip"))
        '
        'tbItemMonth
        '
        Me.tbItemMonth.AccessibleDescription = Nothing
        Me.tbItemMonth.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemMonth, "tbItemMonth")
        Me.tbItemMonth.BackgroundImage = Nothing
        Me.tbItemMonth.Font = Nothing
        Me.tbItemMonth.Name = "tbItemMonth"
        Me.ToolTip1.SetToolTip(Me.tbItemMonth, resources.GetString("tbItemMonth.ToolTip"))
        '
        'tbItemYear
        '
        Me.tbItemYear.AccessibleDescription = Nothing
        Me.tbItemYear.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemYear, "tbItemYear")
        Me.tbItemYear.BackgroundImage = Nothing
        Me.tbItemYear.Font = Nothing
        Me.tbItemYear.Name = "tbItemYear"
        Me.ToolTip1.SetToolTip(Me.tbItemYear, resources.GetString("tbItemYear.ToolTip"))
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Font = Nothing
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'Label21
        '
        Me.Label21.AccessibleDescription = Nothing
        Me.Label21.AccessibleName = Nothing
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Font = Nothing
        Me.Label21.Name = "Label21"
        Me.ToolTip1.SetToolTip(Me.Label21, resources.GetString("Label21.ToolTip"))
        '
        'tbItemEnclosure
        '
        Me.tbItemEnclosure.AccessibleDescription = Nothing
        Me.tbItemEnclosure.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemEnclosure, "tbItemEnclosure")
        Me.tbItemEnclosure.BackgroundImage = Nothing
        Me.tbItemEnclosure.Font = Nothing
        Me.tbItemEnclosure.Name = "tbItemEnclosure"
        Me.ToolTip1.SetToolTip(Me.tbItemEnclosure, resources.GetString("tbItemEnclosure.ToolTip"))
        '
        'ButLink
        '
        Me.ButLink.AccessibleDescription = Nothing
        Me.ButLink.AccessibleName = Nothing
        resources.ApplyResources(Me.ButLink, "ButLink")
        Me.ButLink.BackgroundImage = Nothing
        Me.ButLink.Font = Nothing
        Me.ButLink.ForeColor = System.Drawing.SystemColors.Control
        Me.ButLink.ImageList = Me.ImageIcons
        Me.ButLink.Name = "ButLink"
        Me.ToolTip1.SetToolTip(Me.ButLink, resources.GetString("ButLink.ToolTip"))
        '
        'ImageIcons
        '
        Me.ImageIcons.ImageStream = CType(resources.GetObject("ImageIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageIcons.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageIcons.Images.SetKeyName(0, "")
        Me.ImageIcons.Images.SetKeyName(1, "")
        Me.ImageIcons.Images.SetKeyName(2, "")
        Me.ImageIcons.Images.SetKeyName(3, "")
        Me.ImageIcons.Images.SetKeyName(4, "")
        Me.ImageIcons.Images.SetKeyName(5, "")
        Me.ImageIcons.Images.SetKeyName(6, "")
        Me.ImageIcons.Images.SetKeyName(7, "")
        Me.ImageIcons.Images.SetKeyName(8, "")
        Me.ImageIcons.Images.SetKeyName(9, "")
        Me.ImageIcons.Images.SetKeyName(10, "")
        Me.ImageIcons.Images.SetKeyName(11, "")
        Me.ImageIcons.Images.SetKeyName(12, "")
        Me.ImageIcons.Images.SetKeyName(13, "")
        Me.ImageIcons.Images.SetKeyName(14, "")
        Me.ImageIcons.Images.SetKeyName(15, "")
        Me.ImageIcons.Images.SetKeyName(16, "")
        Me.ImageIcons.Images.SetKeyName(17, "")
        Me.ImageIcons.Images.SetKeyName(18, "")
        Me.ImageIcons.Images.SetKeyName(19, "")
        Me.ImageIcons.Images.SetKeyName(20, "")
        Me.ImageIcons.Images.SetKeyName(21, "")
        Me.ImageIcons.Images.SetKeyName(22, "")
        Me.ImageIcons.Images.SetKeyName(23, "")
        Me.ImageIcons.Images.SetKeyName(24, "")
        Me.ImageIcons.Images.SetKeyName(25, "")
        '
        'ButUnderline
        '
        Me.ButUnderline.AccessibleDescription = Nothing
        Me.ButUnderline.AccessibleName = Nothing
        resources.ApplyResources(Me.ButUnderline, "ButUnderline")
        Me.ButUnderline.BackgroundImage = Nothing
        Me.ButUnderline.Font = Nothing
        Me.ButUnderline.ForeColor = System.Drawing.SystemColors.Control
        Me.ButUnderline.ImageList = Me.ImageIcons
        Me.ButUnderline.Name = "ButUnderline"
        Me.ToolTip1.SetToolTip(Me.ButUnderline, resources.GetString("ButUnderline.ToolTip"))
        '
        'ButItalic
        '
        Me.ButItalic.AccessibleDescription = Nothing
        Me.ButItalic.AccessibleName = Nothing
        resources.ApplyResources(Me.ButItalic, "ButItalic")
        Me.ButItalic.BackgroundImage = Nothing
        Me.ButItalic.Font = Nothing
        Me.ButItalic.ForeColor = System.Drawing.SystemColors.Control
        Me.ButItalic.ImageList = Me.ImageIcons
        Me.ButItalic.Name = "ButItalic"
        Me.ToolTip1.SetToolTip(Me.ButItalic, resources.GetString("ButItalic.ToolTip"))
        '
        'ButBold
        '
        Me.ButBold.AccessibleDescription = Nothing
        Me.ButBold.AccessibleName = Nothing
        resources.ApplyResources(Me.ButBold, "ButBold")
        Me.ButBold.BackgroundImage = Nothing
        Me.ButBold.Font = Nothing
        Me.ButBold.ForeColor = System.Drawing.SystemColors.Control
        Me.ButBold.ImageList = Me.ImageIcons
        Me.ButBold.Name = "ButBold"
        Me.ToolTip1.SetToolTip(Me.ButBold, resources.GetString("ButBold.ToolTip"))
        '
        'Label19
        '
        Me.Label19.AccessibleDescription = Nothing
        Me.Label19.AccessibleName = Nothing
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Font = Nothing
        Me.Label19.Name = "Label19"
        Me.ToolTip1.SetToolTip(Me.Label19, resources.GetString("Label19.ToolTip"))
        '
        'Label20
        '
        Me.Label20.AccessibleDescription = Nothing
        Me.Label20.AccessibleName = Nothing
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Font = Nothing
        Me.Label20.Name = "Label20"
        Me.ToolTip1.SetToolTip(Me.Label20, resources.GetString("Label20.ToolTip"))
        '
        'tbItemTitle
        '
        Me.tbItemTitle.AccessibleDescription = Nothing
        Me.tbItemTitle.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemTitle, "tbItemTitle")
        Me.tbItemTitle.BackgroundImage = Nothing
        Me.tbItemTitle.Font = Nothing
        Me.tbItemTitle.Name = "tbItemTitle"
        Me.ToolTip1.SetToolTip(Me.tbItemTitle, resources.GetString("tbItemTitle.ToolTip"))
        '
        'GroupBox12
        '
        Me.GroupBox12.AccessibleDescription = Nothing
        Me.GroupBox12.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.BackgroundImage = Nothing
        Me.GroupBox12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox12.Font = Nothing
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox12, resources.GetString("GroupBox12.ToolTip"))
        '
        'tbItemLink
        '
        Me.tbItemLink.AccessibleDescription = Nothing
        Me.tbItemLink.AccessibleName = Nothing
        resources.ApplyResources(Me.tbItemLink, "tbItemLink")
        Me.tbItemLink.BackgroundImage = Nothing
        Me.tbItemLink.Font = Nothing
        Me.tbItemLink.Name = "tbItemLink"
        Me.ToolTip1.SetToolTip(Me.tbItemLink, resources.GetString("tbItemLink.ToolTip"))
        '
        'Label18
        '
        Me.Label18.AccessibleDescription = Nothing
        Me.Label18.AccessibleName = Nothing
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Font = Nothing
        Me.Label18.Name = "Label18"
        Me.ToolTip1.SetToolTip(Me.Label18, resources.GetString("Label18.ToolTip"))
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Font = Nothing
        Me.Label13.Name = "Label13"
        Me.ToolTip1.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'ButItemEnclosure
        '
        Me.ButItemEnclosure.AccessibleDescription = Nothing
        Me.ButItemEnclosure.AccessibleName = Nothing
        resources.ApplyResources(Me.ButItemEnclosure, "ButItemEnclosure")
        Me.ButItemEnclosure.BackgroundImage = Nothing
        Me.ButItemEnclosure.Font = Nothing
        Me.ButItemEnclosure.ForeColor = System.Drawing.SystemColors.Control
        Me.ButItemEnclosure.ImageList = Me.ImageUtilList
        Me.ButItemEnclosure.Name = "ButItemEnclosure"
        Me.ToolTip1.SetToolTip(Me.ButItemEnclosure, resources.GetString("ButItemEnclosure.ToolTip"))
        '
        'LabelThumbnail
        '
        Me.LabelThumbnail.AccessibleDescription = Nothing
        Me.LabelThumbnail.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelThumbnail, "LabelThumbnail")
        Me.LabelThumbnail.Font = Nothing
        Me.LabelThumbnail.Name = "LabelThumbnail"
        Me.ToolTip1.SetToolTip(Me.LabelThumbnail, resources.GetString("LabelThumbnail.ToolTip"))
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TabRSSElement
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "TabRSSElement"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.TabControl1.ResumeLayout(False)
        Me.TabRSS.ResumeLayout(False)
        Me.PanelRSS.ResumeLayout(False)
        Me.PanelRSS.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabEntries.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.PanelItem.ResumeLayout(False)
        Me.PanelItem.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.PanelTE.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ImageUtilList As System.Windows.Forms.ImageList
    Friend WithEvents TabEntries As System.Windows.Forms.TabPage
    Friend WithEvents TabRSS As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageIcons As System.Windows.Forms.ImageList
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ButDeleteArticle As System.Windows.Forms.Button
    Friend WithEvents ButAddArticle As System.Windows.Forms.Button
    Friend WithEvents PanelItem As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PanelTE As System.Windows.Forms.Panel
    Friend WithEvents ButItemLink As System.Windows.Forms.Button
    Friend WithEvents LabelNewItem As System.Windows.Forms.Label
    Friend WithEvents tbItemMin As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tbItemHour As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tbItemDay As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbItemMonth As System.Windows.Forms.TextBox
    Friend WithEvents tbItemYear As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelThumbnail As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButLink As System.Windows.Forms.Button
    Friend WithEvents ButUnderline As System.Windows.Forms.Button
    Friend WithEvents ButItalic As System.Windows.Forms.Button
    Friend WithEvents ButBold As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbItemTitle As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents tbItemLink As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PanelRSS As System.Windows.Forms.Panel
    Friend WithEvents ButRSSImageURL As System.Windows.Forms.Button
    Friend WithEvents tbRSSLanguage As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbRSSImageURL As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbRSSDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tbRSSLink As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbRSSEmailWebMaster As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbRSSEmailEditor As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents tbRSSCopyright As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents tbRSSTTL As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tbRSSCategory As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ButNewPage As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ButNew As System.Windows.Forms.Button
    Friend WithEvents ComboRSS As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbItemEnclosure As System.Windows.Forms.TextBox
    Friend WithEvents ButItemEnclosure As System.Windows.Forms.Button
    Friend WithEvents tbRSSTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
